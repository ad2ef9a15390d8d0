' Checks the document date of a calculation and keeps a grid of per-country MPC values in
' KalkulacijeS_Drzave, each keyed by calculation ID, row RB, article and country. Saving deletes
' and then reinserts the row for that key. Both saving and deleting reload the grid through
' UcitajMPC_DrugeDrzave. Clicking a grid row loads its country and price back into the editors.
' Changing the country fills the currency label and suggests a price from the selected calculation
' row. Most actions first ask modVI_Postavke whether KALK_TRG may be worked on this database for
' the cboMT selection. mFormLoaded, set when the form is shown, keeps load-time errors in
' PostaviValutu silent.
Imports System.Math
Imports System.Drawing.Color
Imports System.Data.SqlClient
Imports DevExpress.XtraEditors
Imports SmartOffice.MLString

Partial Public Class frmPrimkaKalkulacijaDev
    Inherits DevExpress.XtraEditors.XtraForm

    Dim mPostaviStavku As Boolean = False        'Ako vracam stanje stavki primke , ne zelim ih brisati iz baze
    ''' <summary>
    ''' Holds the result of the last locked-period check in dtpDatum_LostFocus; when True, that
    ''' handler has reset the date to Now.
    ''' </summary>
    Private LockPeriod As Boolean = False
    ''' <summary>
    ''' Stays False until the Shown event. PostaviValutu shows its error box only when this is True,
    ''' so failures raised while the form is still loading and binding are swallowed.
    ''' </summary>
    Dim mFormLoaded As Boolean = False
    ''' <summary>
    ''' Set by dtpDatum_LostFocus from PostojiInventura for the chosen date and cboMT value.
    ''' </summary>
    Private mPostojiInventura As Boolean = False

    ''' <summary>
    ''' Applies the colours from mod_style once the designer controls exist, then makes
    ''' MsgBoxLocalizer the active localizer for the editor library's built-in texts.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        Me.BackColor = mod_style.postavi_boje(Me)
        DevExpress.XtraEditors.Controls.Localizer.Active = New MsgBoxLocalizer()
    End Sub


#Region "Moje i sys funkcije"

    Private Sub nudIznosRacuna_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudIznosRacuna.ValueChanged

    End Sub

    Private Sub nudTrosak_Valuta_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudTrosak_Valuta.ValueChanged

    End Sub

    Private Sub nudTrosak_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudTrosak.ValueChanged

    End Sub

    Private Sub nudNCValuta_ValueChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudNCValuta.ValueChanged

    End Sub

    Private Sub nudMarzaP_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudMarzaP.ValueChanged

    End Sub

    Private Sub nudMPC_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudMPC.ValueChanged

    End Sub


    ''' <summary>
    ''' Skips all checks while btnZakljuci is disabled. Otherwise the checks run in this order: the
    ''' year mismatch, the locked period, permission for this database, and a closed inventory. Only
    ''' the year mismatch warns and lets the handler continue.
    ''' </summary>
    Private Sub dtpDatum_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpDatum.LostFocus
        If btnZakljuci.Enabled = False Then Exit Sub

        ' Example: a date of 31.12.2023 with nudGodina at 2024 only shows the notice; the date is
        ' kept and the later checks still run.
        If Year(dtpDatum.Value) <> nudGodina.Value Then
            XtraMessageBox.Show(ml_string(3331, "UPISANI DATUM NE ODGOVARA UPISANOJ GODINI!"), ml_string(3332, "NAPOMENA"), MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
        'Provjera zaključanog perioda
        LockPeriod = modSmartOffice.PostojiLock(dtpDatum.Value, cboMT.SelectedValue)
        If LockPeriod = True Then
            XtraMessageBox.Show(ml_string(3574, "Datum je u zaključanom periodu"), ml_string(3575, "Provjera zaključanog perioda"), MessageBoxButtons.OK, MessageBoxIcon.Information)
            ' Resetting the date to Now and refocusing the picker makes the user choose again; the
            ' next loss of focus reruns every check.
            dtpDatum.Value = Now
            dtpDatum.Focus()
            Exit Sub
        End If

        If modVI_Postavke.SmijeDOK_NaBazi(cboMT.SelectedValue, "KALK_TRG") = False Then
            modSmartOffice.Poruka(ml_string(3327, "DOKUMENT SE NE RADI NA OVOJ BAZI PODATAKA!"))
            Application.DoEvents()
            Exit Sub
        End If

        ' Enabled before the inventory check, so the button stays enabled even when that check
        ' then resets the date.
        btnUpdateGlave.Enabled = True
        mPostojiInventura = PostojiInventura(dtpDatum.Value, cboMT.SelectedValue, "T")
        If mPostojiInventura = True Then
            XtraMessageBox.Show(ml_string(4265, "Datum  zaključenja dokumenta ne može biti prije već zaključene inventure!"), ml_string(4168, "Provjera da li postoji zaključena inventura"), MessageBoxButtons.OK, MessageBoxIcon.Information)
            dtpDatum.Value = Now
            dtpDatum.Focus()
            Exit Sub
        Else

        End If

    End Sub

#End Region


#Region "MPC-Strane valute"

    Private Sub btnSpremi2_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnSpremi2.Click
        ' Spremi MPC
        Dim cmdSQL As SqlCommand
        Dim Izraz As String
        If modVI_Postavke.SmijeDOK_NaBazi(cboMT.SelectedValue, "KALK_TRG") = False Then
            modSmartOffice.Poruka(ml_string(3327, "DOKUMENT SE NE RADI NA OVOJ BAZI PODATAKA!"))
            Application.DoEvents()
            Exit Sub
        End If
        If nudIDArtikla.Value = 0 Or nudIDKalk.Value = 0 Then
            modSmartOffice.Poruka(ml_string(3342, "ODABERITE ARTIKL"))
            Application.DoEvents()
            Exit Sub
        End If
        Izraz = ""
        ' The command is built once and reused for both statements below.
        cmdSQL = New SqlCommand("", myConnection)
        Try
            ' A zero MPC is rejected before anything is deleted, so an existing price is never
            ' removed by an empty entry.
            If nudMPC2.Value = 0 Then
                modSmartOffice.Poruka(ml_string(3821, "KRIVI UNOS"))
                Application.DoEvents()
                nudMPC2.Focus()
                nudMPC2.Select(0, 10)
                Exit Sub
            End If

            ' Delete-then-insert on the full key means saving the same country twice replaces its
            ' price instead of adding a second row. The four parameters added here stay on the
            ' command, so the INSERT only needs @MPC added.
            Izraz = "Delete from KalkulacijeS_Drzave where IDArtikla=@IDArtikla and RB=@RB and IDDrzave=@IDDrzave and ID=@ID"
            cmdSQL.CommandText = Izraz
            cmdSQL.Parameters.AddWithValue("@IDArtikla", nudIDArtikla.Value)
            cmdSQL.Parameters.AddWithValue("@RB", nudRB.Value)
            cmdSQL.Parameters.AddWithValue("@IDDrzave", cboDrzava.SelectedValue)
            cmdSQL.Parameters.AddWithValue("@ID", nudIDKalk.Value)
            cmdSQL.ExecuteNonQuery()
            Izraz = "INSERT INTO KalkulacijeS_Drzave (ID,RB,IDArtikla,IDDrzave,MPC) " & _
                    "Values (@ID,@RB,@IDArtikla,@IDDrzave,@MPC)"

            cmdSQL.CommandText = Izraz
            cmdSQL.Parameters.AddWithValue("@MPC", nudMPC2.Value)
            cmdSQL.ExecuteNonQuery()
            ' Reloading also resets nudMPC2. Hiding btnBrisi2 returns the editors to new-entry
            ' mode until a grid row is clicked again.
            UcitajMPC_DrugeDrzave()
            nudMPC2.Value = 0
            btnBrisi2.Visible = False
        Catch ex As Exception
            XtraMessageBox.Show(ml_string(5369, "GREŠKA PRI SPREMANJU MPC-a ZA DRUGE DRŽAVE") & vbCrLf & vbCrLf & ex.Message, ml_string(4292, "DEVIZNA KALKULACIJA"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub


    ''' <summary>
    ''' Loads the countries that have a price for the current calculation, row and article, joined
    ''' with Drzave for the country name. The price column is aliased as MPC2. With no matching
    ''' rows, the grid is bound to an empty table.
    ''' </summary>
    Private Sub UcitajMPC_DrugeDrzave()
        'Ako imamo uvjet po drzavi 
        'onda ucitaj drzave koje su unesene i njihove MPC
        Dim dtb As DataTable = Nothing
        Try
            dtb = SelectResult(" Select KalkulacijeS_Drzave.IDDrzave,Drzave.Drzava,KalkulacijeS_Drzave.MPC as MPC2" & _
                                " from KalkulacijeS_Drzave" & _
                               " inner join Drzave on KalkulacijeS_Drzave.IDDrzave=Drzave.ID" & _
                               " where KalkulacijeS_Drzave.ID = " & nudIDKalk.Value & " and KalkulacijeS_Drzave.RB = " & nudRB.Value & _
                               " and KalkulacijeS_Drzave.IDArtikla = " & nudIDArtikla.Value, Nothing, True)

            dgvMPCDrzave.DataSource = dtb
            dgvMPCDrzave.ClearSelection()
            nudMPC2.Value = 0


        Catch ex As Exception
            XtraMessageBox.Show(ml_string(4291, "GREŠKA PRI UČITAVANJU MPC-a DRUGIH DRŽAVA") & vbCrLf & vbCrLf & ex.Message, ml_string(4292, "DEVIZNA KALKULACIJA"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub


    ''' <summary>
    ''' Reads the country from the first selected grid row, not from e.RowIndex, then fetches that
    ''' row's stored price.
    ''' </summary>
    Private Sub dgvMPCDrzave_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvMPCDrzave.CellClick
        If dgvMPCDrzave.Rows.Count = 0 Then Exit Sub
        Dim dtb As DataTable = Nothing
        Try
            dtb = SelectResult(" Select * from KalkulacijeS_Drzave" & _
                                   " where ID=" & nudIDKalk.Value & " and IDArtikla=" & nudIDArtikla.Value & " and RB=" & nudRB.Value & " and IDDrzave=" & dgvMPCDrzave.SelectedRows(0).Cells("IDDrzave").Value, Nothing, True)
            If dtb.Rows.Count > 0 Then
                ' Sets the country first because changing cboDrzava can run PostaviValutu, which
                ' overwrites nudMPC2 with a computed value. Setting the stored MPC afterwards
                ' makes the saved price win.
                cboDrzava.SelectedValue = dtb.Rows(0).Item("IDDrzave")
                nudMPC2.Value = dtb.Rows(0).Item("MPC")
                btnBrisi2.Visible = True
            End If
        Catch ex As Exception
            XtraMessageBox.Show(ml_string(4291, "GREŠKA PRI UČITAVANJU MPC-a DRUGIH DRŽAVA") & vbCrLf & vbCrLf & ex.Message, ml_string(4292, "DEVIZNA KALKULACIJA"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    Private Sub dgvMPCDrzave_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvMPCDrzave.CellContentClick

    End Sub

    ''' <summary>
    ''' Clears the selection after every rebinding, so no row appears chosen until the user clicks
    ''' one.
    ''' </summary>
    Private Sub dgvMPCDrzave_DataBindingComplete(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewBindingCompleteEventArgs) Handles dgvMPCDrzave.DataBindingComplete
        dgvMPCDrzave.ClearSelection()
    End Sub

    ''' <summary>
    ''' Deletes the price for the country currently in cboDrzava. CellClick sets that country from
    ''' the clicked row before this button becomes visible. The user must confirm with Yes first.
    ''' </summary>
    Private Sub btnBrisi2_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnBrisi2.Click
        Dim cmdSQL As SqlCommand
        Dim sSQL As String
        If modVI_Postavke.SmijeDOK_NaBazi(cboMT.SelectedValue, "KALK_TRG") = False Then
            modSmartOffice.Poruka(ml_string(3327, "DOKUMENT SE NE RADI NA OVOJ BAZI PODATAKA!"))
            Application.DoEvents()
            Exit Sub
        End If
        If XtraMessageBox.Show(ml_string(3310, "JESTE LI SIGURNI ?"), ml_string(3412, "BRISANJE"), MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then Exit Sub

        sSQL = ""
        cmdSQL = New SqlCommand("", myConnection)
        Try


            sSQL = "Delete from KalkulacijeS_Drzave where IDArtikla=@IDArtikla and RB=@RB and IDDrzave=@IDDrzave and ID=@ID"
            cmdSQL.CommandText = sSQL
            cmdSQL.Parameters.AddWithValue("@IDArtikla", nudIDArtikla.Value)
            cmdSQL.Parameters.AddWithValue("@RB", nudRB.Value)
            cmdSQL.Parameters.AddWithValue("@IDDrzave", cboDrzava.SelectedValue)
            cmdSQL.Parameters.AddWithValue("@ID", nudIDKalk.Value)
            cmdSQL.ExecuteNonQuery()

            UcitajMPC_DrugeDrzave()
            nudMPC2.Value = 0
            btnBrisi2.Visible = False
        Catch ex As Exception
            XtraMessageBox.Show(ml_string(5370, "GREŠKA PRI BRISANJU MPC-a ZA DRUGE DRŽAVE") & vbCrLf & vbCrLf & ex.Message, ml_string(4292, "DEVIZNA KALKULACIJA"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    Private Sub nudMPC2_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudMPC2.GotFocus

        ' Selecting the whole text on focus lets a typed value replace the old one instead of
        ' being appended to it.
        nudMPC2.Select(0, Len(nudMPC2.Text))

    End Sub

    Private Sub nudMPC2_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles nudMPC2.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Enter moves focus on like Tab, so data entry can go from field to field with the
            ' Enter key.
            SendKeys.Send("{TAB}")
        End If
    End Sub

    Private Sub nudMPC2_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudMPC2.LostFocus

    End Sub

    Private Sub nudMPC2_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudMPC2.ValueChanged

    End Sub

    Private Sub cboDrzava_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboDrzava.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send("{TAB}")
        End If
    End Sub

    Private Sub cboDrzava_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboDrzava.SelectedIndexChanged
        If dgvPrimkaKalk.SelectedRows Is Nothing Then Exit Sub


        ' If no calculation row is selected, PostaviValutu fails on SelectedRows(0) and its
        ' handler sets nudMPC2 to 0.
        PostaviValutu()
    End Sub

    ''' <summary>
    ''' Shows the currency (Moneta) of the chosen country. It suggests a price by dividing the
    ''' selected calculation row's MPC by that country's rate for this calculation. Example: an MPC
    ''' of 100 with a tecaj of 7.5 gives about 13.33. With no rate row the suggestion is 0. If the
    ''' country has no Drzave row, lblValuta keeps its previous text.
    ''' </summary>
    Private Sub PostaviValutu()
        Dim dtb As DataTable = Nothing
        Dim dtbtecaj As DataTable = Nothing
        Try
            dtb = SelectResult("Select Moneta from Drzave where ID=" & cboDrzava.SelectedValue, Nothing, True)
            If dtb.Rows.Count > 0 Then
                lblValuta.Text = dtb.Rows(0).Item("Moneta")
            End If
            dtbtecaj = SelectResult("Select * from KalkulacijeG_Tecaj where id = " & nudIDKalk.Value & " and IDDRZAVE=" & cboDrzava.SelectedValue, Nothing, True)
            If dtbtecaj.Rows.Count > 0 Then
                nudMPC2.Value = dgvPrimkaKalk.SelectedRows(0).Cells("MPC").Value / dtbtecaj.Rows(0).Item("tecaj")
            Else
                nudMPC2.Value = 0
            End If
        Catch ex As Exception
            ' Any failure also clears the suggestion, so a stale price from another country is not
            ' left behind.
            nudMPC2.Value = 0
            If mFormLoaded Then XtraMessageBox.Show(ml_string(4291, "GREŠKA PRI UČITAVANJU MPC-a DRUGIH DRŽAVA") & vbCrLf & vbCrLf & ex.Message, ml_string(4292, "DEVIZNA KALKULACIJA"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try


    End Sub
#End Region

#Region "Elementi forme"


    Private Sub cboMT_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboMT.SelectedIndexChanged

    End Sub

    Private Sub nudRbtValuta_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudRbtValuta.ValueChanged

    End Sub


#End Region

#Region "Dugmad i timer"


    Private Sub btnInfo_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnInfo.Click
        If modVI_Postavke.SmijeDOK_NaBazi(cboMT.SelectedValue, "KALK_TRG") = False Then
            modSmartOffice.Poruka(ml_string(3327, "DOKUMENT SE NE RADI NA OVOJ BAZI PODATAKA!"))
            Application.DoEvents()
            Exit Sub
        End If
        ' Opens the document info for this calculation ID under the "PrimkeG" name.
        INFOdokumenta("PrimkeG", nudIDKalk.Value)
    End Sub

    Private Sub btnTecajDrzave_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnTecajDrzave.Click
        If modVI_Postavke.SmijeDOK_NaBazi(cboMT.SelectedValue, "KALK_TRG") = False Then
            modSmartOffice.Poruka(ml_string(3327, "DOKUMENT SE NE RADI NA OVOJ BAZI PODATAKA!"))
            Application.DoEvents()
            Exit Sub
        End If
        'Tecaj po drzavi racuna
        If nudIDKalk.Value <> 0 Then
            Dim frm As New frmPrimkaKalkulacijaDev_Tecaj(nudIDKalk.Value)
            frm.ShowDialog()
            frm.Dispose()
        End If

    End Sub

    Private Sub frmPrimkaKalkulacijaDev_Shown(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Shown
        ' From this point on, errors in PostaviValutu are shown to the user.
        mFormLoaded = True
    End Sub

    Private Sub dtpDatum_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpDatum.ValueChanged

    End Sub


#End Region

End Class
