' Lets the user compare and synchronise data for a remote location picked in cboMT. Load fills
' that list, sets the date range from the location's last lock date, builds the columns of dtTmp
' and calls Postavi. A sync request writes status 2 through PostaviSyncStatus and starts Timer2.
' Timer2 polls SyncStatus and keeps the controls disabled until SO leaves 2. Closing the form
' always writes status 0.
Imports System.Data.OleDb
Imports DevExpress.XtraEditors

Partial Public Class frmSyncDB
    Inherits DevExpress.XtraEditors.XtraForm


    Private Sub btnOdustani_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOdustani.Click
        Me.Close()
    End Sub

    Private Sub frmSyncDB_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' This runs however the form closes, including through btnOdustani, even if no sync was
        ' ever started.
        PostaviSyncStatus(0, -1L)
    End Sub

    Private Sub frmSyncDB_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim colDokVrsta As DataColumn
        Dim colDokument As DataColumn
        Dim colIzvor As DataColumn
        Dim colOdrediste As DataColumn
        Dim colRazlika As DataColumn
        Dim ColKasa As DataColumn

        ' This must run first, so that cboMT.SelectedValue exists for ZadnjiLockDatum; with no
        ' locations it stays Nothing.
        UcitajMT()

        Dim dDummy As DateTime = DateSerial(2000, 1, 1)

        dDummy = ZadnjiLockDatum(cboMT.SelectedValue)

        ' DateSerial(2000, 1, 1) means "no lock date". Otherwise the range starts the day after
        ' the lock, at midnight, so a lock on the 15th gives a start on the 16th.
        If dDummy <> DateSerial(2000, 1, 1) Then
            dtpDatumOd.Value = Format(dDummy.AddDays(1), "yyyy-MM-dd 00:00:00")
        Else
            ' Without a lock, the range starts on the first day of the current month.
            dtpDatumOd.Value = DateSerial(Date.Now.Year, Date.Now.Month, 1)
        End If

        ' The range always ends on 31 December of the start date's year, so it never crosses a
        ' year.
        dtpDatumDo.Value = DateSerial(Year(dtpDatumOd.Value), 12, 31)

        ' These columns are added on every load, and Postavi is called only after they exist.
        colDokVrsta = New DataColumn("DokVrsta", GetType(System.Int32))
        colDokument = New DataColumn("Dokument", GetType(System.String))
        colIzvor = New DataColumn("Izvor", GetType(System.String))
        colOdrediste = New DataColumn("Odrediste", GetType(System.String))
        colRazlika = New DataColumn("Razlika", GetType(System.Int32))
        ColKasa = New DataColumn("Kasa", GetType(System.Int64))

        dtTmp.Columns.Add(colDokVrsta)
        dtTmp.Columns.Add(colDokument)
        dtTmp.Columns.Add(colIzvor)
        dtTmp.Columns.Add(colOdrediste)
        dtTmp.Columns.Add(colRazlika)
        dtTmp.Columns.Add(ColKasa)

        Postavi()

    End Sub

    Private Sub UcitajMT()

        Dim dtMT As DataTable = Nothing

        ' Distinct keeps a location with several remote connections to a single entry.
        dtMT = SelectResult("Select distinct uk.MT, MT.NazivMT from UdaljeneKonekcije uk inner join MT on mt.MT = uk.MT order by MT", Nothing, True)

        If dtMT.Rows.Count > 0 Then
            cboMT.DataSource = dtMT
            cboMT.ValueMember = "MT"
            cboMT.DisplayMember = "NazivMT"
        Else
            XtraMessageBox.Show(MLString.ml_string(5724, "NEMA DEFINIRANIH UDALJENIH LOKACIJA"), MLString.ml_string(5725, "USPOREDBA I SYNC"), MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub

    ''' <summary>
    ''' Asks SmartComm to synchronise the selected location: SyncStatus.SO=2 is the
    ''' synchronisation request (see PostaviSyncStatus). Timer2 then waits for SmartComm to
    ''' report it done.
    ''' </summary>
    Private Sub btnSync_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSync.Click
        If cboMT.Items.Count = 0 Then Exit Sub
        If XtraMessageBox.Show(ml_string(3583, "JESTE LI SIGURNI !"), ml_string(5725, "USPOREDBA I SYNC"), MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then Exit Sub
        ' Controls are disabled before the status write to block a second request. If the write
        ' fails, they are restored and Postavi refreshes the form.
        DisableBtn()
        If PostaviSyncStatus(2, cboMT.SelectedValue) = False Then
            EnableBtn()
            Postavi()
            Exit Sub
        End If
        Timer2.Start()
    End Sub

    ''' <summary>
    ''' Once a second while a synchronisation runs: SmartComm sets SO to 3 when it has finished
    ''' (PostaviSyncStatus resets 1 and 3 back to 0), and the buttons come back.
    ''' </summary>
    Private Sub Timer2_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer2.Tick
        Dim cmdStatus As New SqlClient.SqlCommand("Select SO from SyncStatus where MT=@MT and IDLic=@IDLic", myConnection)
        cmdStatus.Parameters.AddWithValue("@MT", CLng(cboMT.SelectedValue))
        cmdStatus.Parameters.AddWithValue("@IDLic", IDlicence)
        Dim oSO As Object = cmdStatus.ExecuteScalar()
        ' No row, or any value other than 2, ends the wait. The message below is shown whatever
        ' the final value is.
        If oSO IsNot Nothing AndAlso CInt(oSO) = 2 Then Exit Sub
        ' The timer stops before the modal message box, so later ticks cannot open more boxes.
        Timer2.Stop()
        EnableBtn()
        Postavi()
        XtraMessageBox.Show(ml_string(5725, "USPOREDBA I SYNC"), ml_string(5742, "PROVJERA STATUSA"), MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

    ''' <summary>
    ''' Shows the SmartComm and SO state of every location from SyncStatus.
    ''' </summary>
    Private Sub btnSmartComm_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSmartComm.Click
        ' Unlike the query in Timer2, this one lists every row without filtering on IDLic.
        frmSmartCommStatus.dgv.DataSource = SelectResult("Select MT, SmartComm, SO from SyncStatus order by MT", Nothing, True)
        frmSmartCommStatus.ShowDialog()
    End Sub

    ''' <summary>
    ''' btnOdustani is disabled too, so the form cannot be closed through it during a sync. Keep
    ''' this list in step with EnableBtn.
    ''' </summary>
    Private Sub DisableBtn()
        Me.cboMT.Enabled = False
        Me.dtpDatumOd.Enabled = False
        Me.dtpDatumDo.Enabled = False
        Me.btnOdustani.Enabled = False
        Me.btnSmartComm.Enabled = False
        Me.btnUsporedi.Enabled = False
        Me.btnSync.Enabled = False
        Me.btnLock.Enabled = False
    End Sub

    Private Sub EnableBtn()
        Me.cboMT.Enabled = True
        Me.dtpDatumOd.Enabled = True
        Me.dtpDatumDo.Enabled = True
        Me.btnOdustani.Enabled = True
        Me.btnSmartComm.Enabled = True
        Me.btnUsporedi.Enabled = True
        Me.btnSync.Enabled = True
        Me.btnLock.Enabled = True
    End Sub

End Class
