' Unlocks a closed trade calculation receipt, drives data entry for its quantity, price and
' supplier fields, fills the lookup lists when the form loads, and finds articles by barcode or
' through the article lookup form. Unlocking runs a fixed chain of database and user checks, and
' only after all of them pass does it call OtkljucajPrimkuKalkulaciju; the header and lines are
' then reloaded. The quantity stored in nudKolicina is always the entered quantity times the unit
' share, recalculated whenever either field loses focus. The shared LoadForme flag, set in the
' constructor, and nudSpremanje stop nudBroj_ValueChanged from reloading data while the form is
' built or saved.
Imports DevExpress.XtraEditors.Controls

Partial Public Class frmKalkulacijaTrg
    Inherits DevExpress.XtraEditors.XtraForm

    Private LockPeriod As Boolean = False
    Private mFormLoaded As Boolean = False
    Private mPostojiInventura As Boolean = False

    ''' <summary>
    ''' Each guard below shows its own message and leaves with nothing changed: document allowed on
    ''' this database, user permission, open fiscal day, receipt exists, receipt closed, not
    ''' cancelled, at most one later inventory, period not locked, and user confirmation.
    ''' </summary>
    Private Sub btnOtkljucaj_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnOtkljucaj.Click
        If Not modVI_Postavke.SmijeDOK_NaBazi(cboMT.SelectedValue, "KALK_TRG") Then
            Poruka(MLString.ml_string(3327, "DOKUMENT SE NE RADI NA OVOJ BAZI PODATAKA!"))
            System.Windows.Forms.Application.DoEvents()
            Exit Sub
        End If

        Try
            ' If the permission check fails, the method leaves without showing a message of its
            ' own.
            If Not DozvolaOK(266, gUserID, True) Then Exit Sub

            ' An empty result from ZBO_Z for the selected cost centre means no fiscal day is open.
            If ZBO_Z(cboMT.SelectedValue) = Nothing Then
                Poruka(MLString.ml_string(2954, "FISKALNI DAN NIJE OTVOREN !"))
                Exit Sub
            End If

            Dim mLockDatum As Long = 0
            Dim dt As DataTable
            Dim dtInventura As DataTable
            Dim dtLock As DataTable

            ' The closing date read here is the reference point for both the inventory check and
            ' the period lock check below.
            dt = SelectResult("Select Zakljuceno, Storno, DatumZaklj from KalkulacijeG where ID=" & nudIDPrimke.Value, , True)
            If dt.Rows.Count = 0 Then
                DevExpress.XtraEditors.XtraMessageBox.Show(MLString.ml_string(4310, "PRIMKA KALKULACIJA NE POSTOJI"), MLString.ml_string(4311, "OTKLJUČAVANJE PRIMKE KALKULACIJE"), MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
                Exit Sub
            End If

            If dt.Rows(0).Item("Zakljuceno") = False Then
                DevExpress.XtraEditors.XtraMessageBox.Show(MLString.ml_string(4312, "NE ZAKLJUČENU PRIMKU KALKULACIJU NE MOŽETE OTKLJUČATI"), MLString.ml_string(4311, "OTKLJUČAVANJE PRIMKE KALKULACIJE"), MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
                Exit Sub
            End If

            If dt.Rows(0).Item("Storno") = True Then
                DevExpress.XtraEditors.XtraMessageBox.Show(MLString.ml_string(4313, "STORNIRANU PRIMKU KALKULACIJU NE MOŽETE OTKLJUČATI"), MLString.ml_string(4311, "OTKLJUČAVANJE PRIMKE KALKULACIJE"), MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
                Exit Sub
            End If

            ' This finds closed, non-cancelled inventories with VrstaInventure 1 for the 'T'
            ' warehouse type of this cost centre that were closed at or after the receipt's
            ' closing date.
            dtInventura = SelectResult(" Select ID, DatumZaklj from InventuraG where MT=" & CLng(cboMT.SelectedValue) & " and VrstaSkladista='T' and VrstaInventure=1 and Zakljuceno=1 and Storno=0 " _
            & " and DatumZaklj >= '" & Format(dt.Rows(0).Item("DatumZaklj"), "yyyy-MM-dd HH:mm:ss") & "'", , True)
            ' Only two or more matching inventories block the unlock; zero or one lets it
            ' continue.
            If dtInventura.Rows.Count > 1 Then
                DevExpress.XtraEditors.XtraMessageBox.Show(MLString.ml_string(4136, "POSTOJI VIŠE OD JEDNA INVENTURA !") & vbCrLf & MLString.ml_string(4314, "PRIMKU KALKULACIJU JE NEMOGUĆE OTKLJUČATI"), MLString.ml_string(4311, "OTKLJUČAVANJE PRIMKE KALKULACIJE"), MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
                Exit Sub
            End If

            ' Rows come newest first, so row 0 holds the latest lock date for the cost centre.
            dtLock = SelectResult("Select LockDatum from Lock where MT=" & CLng(cboMT.SelectedValue) & " order by LockDatum DESC", , True)
            If dtLock.Rows.Count > 0 Then
                ' The test is >=, so a lock dated exactly at the receipt's closing moment also
                ' blocks it; with no lock rows the check is skipped.
                If dtLock.Rows(0).Item("LockDatum") >= dt.Rows(0).Item("DatumZaklj") Then
                    DevExpress.XtraEditors.XtraMessageBox.Show(MLString.ml_string(4315, "POSLOVNI PERIOD U KOJEM SE PRIMKA KALKULACIJA NALAZI JE ZAKLJUČAN") & vbCrLf & MLString.ml_string(4314, "PRIMKU KALKULACIJU JE NEMOGUĆE OTKLJUČATI"), MLString.ml_string(4311, "OTKLJUČAVANJE PRIMKE KALKULACIJE"), MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
                    Exit Sub
                End If
            End If

            ' *** OTKLJUCAVANJE PRIMKE KALKULACIJE ***
            If DevExpress.XtraEditors.XtraMessageBox.Show(MLString.ml_string(3310, "JESTE LI SIGURNI ?"), MLString.ml_string(3367, "OTKLJUČAVANJE DOKUMENTA"), MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
                Exit Sub
            End If

            ' The result only chooses which message appears; the display below is reloaded either
            ' way.
            If OtkljucajPrimkuKalkulaciju(CLng(nudIDPrimke.Value)) = True Then
                Poruka(MLString.ml_string(4316, "PRIMKA KALKULACIJA USPJEŠNO OTKLJUČANA"))
            Else
                Poruka(MLString.ml_string(4317, "PRIMKA KALKULACIJA NIJE USPJEŠNO OTKLJUČANA"))
            End If

            dt = Nothing
            dtInventura = Nothing
            dtLock = Nothing

            ' *** PRIKAZ NORMALNE PRIMKE KALKULACIJE ***
            PrikaziKalk()
            ' A "1" in the PrimkaKalkulacija setting shows the lines through PrikaziStavke2
            ' instead of PrikaziStavke.
            If GetSetting("Bratenex", "OM", "PrimkaKalkulacija", "0") = "1" Then
                PrikaziStavke2()
            Else
                PrikaziStavke()
            End If
            ' A fresh empty line is prepared and the cursor goes back to the barcode box, ready
            ' for the next article.
            NovaStavka()
            txtEAN.Select()

        Catch ex As Exception
            ' Any exception raised by the checks, the unlock or the reload ends here with one
            ' general message; the exception text is not shown.
            DevExpress.XtraEditors.XtraMessageBox.Show(MLString.ml_string(4318, "GREŠKA PRI OTKLJUČAVANJU PRIMKE KALKULACIJE"), MLString.ml_string(4319, "DOKUMENT PRIMKE KALKULACIJE"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub nudUnesenaKolicina_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudUnesenaKolicina.GotFocus
        ' Selecting the whole text means a typed value replaces the old one.
        nudUnesenaKolicina.Select(0, Len(nudUnesenaKolicina.Text))
    End Sub

    Private Sub nudUnesenaKolicina_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles nudUnesenaKolicina.KeyDown
        ' Enter behaves like Tab and moves focus to the next control in tab order.
        If e.KeyCode = Keys.Enter Then System.Windows.Forms.SendKeys.Send(vbTab)
    End Sub

    Private Sub nudUnesenaKolicina_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudUnesenaKolicina.LostFocus
        Izracunaj()
    End Sub

    Private Sub nudUdioJMJ_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudUdioJMJ.GotFocus
        nudUdioJMJ.Select(0, Len(nudUdioJMJ.Text))
    End Sub

    Private Sub nudUdioJMJ_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles nudUdioJMJ.KeyDown
        If e.KeyCode = Keys.Enter Then System.Windows.Forms.SendKeys.Send(vbTab)
    End Sub

    Private Sub nudUdioJMJ_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudUdioJMJ.LostFocus
        Izracunaj()
    End Sub

    ''' <summary>
    ''' Example: an entered quantity of 3 with a unit share of 12 gives nudKolicina = 36. A zero
    ''' share gives no result and sends focus back to the share field, and leaving that field again
    ''' calls this method again.
    ''' </summary>
    Private Sub Izracunaj()
        If nudUdioJMJ.Value = 0 Then
            Poruka(MLString.ml_string(4150, "UPIŠITE UDIO U JMJ"))
            nudUdioJMJ.Focus()
        Else
            nudKolicina.Value = nudUnesenaKolicina.Value * nudUdioJMJ.Value
        End If
    End Sub

    ''' <summary>
    ''' Example: an invoice price of 24 becomes 2 when the share is set to 12. A share of zero is
    ''' skipped so that there is never a division by zero.
    ''' </summary>
    Private Sub nudUdioJMJ_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudUdioJMJ.ValueChanged
        If nudUdioJMJ.Value <> 0 Then
            nudFakturna.Value = nudFakturna.Value / nudUdioJMJ.Value
        End If
    End Sub

    ''' <summary>
    ''' The check runs only when the selection is an Int64 ID, the document can still be closed
    ''' (btnZakljuci enabled), and a supplier is chosen; an inactive supplier is cleared back to 0
    ''' and focus returns to the box.
    ''' </summary>
    Private Sub cboDobavljac_Losfocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboDobavljac.LostFocus
        If TypeOf cboDobavljac.SelectedValue Is Int64 Then
            If btnZakljuci.Enabled And cboDobavljac.SelectedValue <> 0 Then
                If (ProvjeriPartnera(CLng(cboDobavljac.SelectedValue), True) = False) Then
                    DevExpress.XtraEditors.XtraMessageBox.Show(MLString.ml_string(4279, "Odabrani dobavljač nije aktivan!"), MLString.ml_string(4280, "Provjera dobavljača"), MessageBoxButtons.OK, Windows.Forms.MessageBoxIcon.Information)
                    cboDobavljac.SelectedValue = 0
                    cboDobavljac.Focus()
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Fills the three lists, picks the default cost centre, and sets the year and dates only when
    ''' a fiscal day is open.
    ''' </summary>
    Private Sub frmKalkulacijaTrg_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Only the cost centres linked to the user in MTOper; user 99999999 sees them all.
        cboMT.DataSource = SelectResult("Select mt.MT,NazivMT from MT inner join MTOper on mt.mt = mtoper.MT where MTOper.IDOper = " & gUserID & " or " & gUserID & " = 99999999 group by mt.mt, nazivmt order by NazivMT", Nothing, True)
        cboMT.DisplayMember = "NazivMT"
        cboMT.ValueMember = "MT"

        cboDobavljac.DataSource = SelectResult("Select ID,NazivTvrtke from Adresar WHERE Dobavljac=1 order by NazivTvrtke", Nothing, True)
        cboDobavljac.DisplayMember = "NazivTvrtke"
        cboDobavljac.ValueMember = "ID"

        ' The countries whose prices and rates PostaviValutu shows.
        cboDrzava.DataSource = SelectResult("Select ID,Drzava from Drzave order by ID", Nothing, True)
        cboDrzava.DisplayMember = "Drzava"
        cboDrzava.ValueMember = "ID"

        ' Val and CLng turn a missing or non-numeric setting into 0.
        cboMT.SelectedValue = CLng(Val(GetSetting("Bratenex", "OM", "DefMT", "0")))

        ' If no fiscal day is open, the method leaves here, and the year and dates keep the values
        ' the designer gave them.
        If ZBO_Z(cboMT.SelectedValue) = vbNullString Then
            Poruka(MLString.ml_string(2954, "FISKALNI DAN NIJE OTVOREN !"))
            Exit Sub
        End If

        ' The year comes from the fiscal day, the dates from the clock. Setting the year raises
        ' nudGodina_ValueChanged, which proposes the next document number.
        nudGodina.Value = ZBO_Datum(cboMT.SelectedValue).Year
        dtpDatum.Value = Date.Now
        dtpVrijediOd.Value = Date.Now
        ' The closing date starts at 1 January 1900, as on the receipt.
        dtpDatumZaklj.Value = Format(Convert.ToDateTime("1900-01-01 00:00:00.000"), "dd.MM.yyyy")
    End Sub

    Private Sub frmKalkulacijaTrg_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' The first Escape throws away a line in progress; a second Escape on an empty barcode box
        ' closes the form.
        If e.KeyCode = Keys.Escape Then
            If txtEAN.Text <> "" Then
                NovaStavka()
                txtEAN.Select()
            Else
                Me.Close()
            End If
        End If
    End Sub

    Private Sub btnOdustani_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOdustani.Click
        Me.Close()
    End Sub

    Private Sub nudBroj_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudBroj.GotFocus
        ' Selects the whole number so that typing replaces it.
        nudBroj.Select(0, Len(nudBroj.Text))
        ' Entering the number field also discards any line that was being entered.
        NovaStavka()
    End Sub

    Private Sub nudBroj_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles nudBroj.KeyDown
        If e.KeyCode = Keys.Enter Then SendKeys.Send(vbTab)
    End Sub

    ''' <summary>
    ''' Leaving the field loads the document for the current number, even if the number did not
    ''' change.
    ''' </summary>
    Private Sub nudBroj_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudBroj.LostFocus
        ' The header is loaded before its lines.
        PrikaziKalk()
        PrikaziStavke()
    End Sub

    Private Sub nudBroj_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudBroj.ValueChanged
        ' Skips reloading while a save changes the number (nudSpremanje) and while the form is being built.
        If nudSpremanje = True OrElse LoadForme = True Then Exit Sub
        PrikaziKalk()
        PrikaziStavke()
    End Sub

    Private Sub nudMPC_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudMPC.GotFocus
        nudMPC.Select(0, Len(nudMPC.Text))
    End Sub

    Private Sub nudMPC_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles nudMPC.KeyDown
        If e.KeyCode = Keys.Enter Then SendKeys.Send(vbTab)
    End Sub

    Private Sub txtEAN_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtEAN.GotFocus
        txtEAN.Select(0, Len(txtEAN.Text))
    End Sub

    ''' <summary>
    ''' Enter with a barcode loads that article; Enter on an empty box opens the article lookup.
    ''' </summary>
    Private Sub txtEAN_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtEAN.KeyDown
        ' Only the Enter key is handled; every other key is ignored.
        If e.KeyCode <> Keys.Enter Then Exit Sub
        lblNazivArtikla.Text = ""
        If txtEAN.Text <> "" Then
            Try
                ' The barcode goes in as a parameter, and the query needs myConnection to be open
                ' already.
                Dim cmdEAN As New SqlClient.SqlCommand("Select IDArtikla from EAN where EAN=@EAN", myConnection)
                cmdEAN.Parameters.AddWithValue("@EAN", txtEAN.Text)
                ' ExecuteScalar returns the first column of the first row, or Nothing when no row
                ' matches; if several rows share the barcode, the first returned is used.
                Dim oIDArtikla As Object = cmdEAN.ExecuteScalar()
                If oIDArtikla Is Nothing Then
                    Poruka(MLString.ml_string(3333, "NEPOSTOJEĆI ARTIKL !!!"))
                    Exit Sub
                End If
                nudIDArtikla.Value = oIDArtikla
                PostaviArtikl(nudIDArtikla.Value)
            Catch greska As Exception
                Poruka(MLString.ml_string(3334, "GREŠKA - ") & greska.Message)
            End Try
        Else
            ' Trade articles, limited to the chosen supplier when ArtikliDobavDok is "1".
            frmFindPLU.nud0.Value = 9
            ' These fields are given the same values that are passed as the first lookup arguments
            ' below.
            frmFindPLU.nud1.Value = 96
            frmFindPLU.nud2.Value = 999
            frmFindPLU.nud3.Value = 999
            frmFindPLU.nud4.Value = 999
            frmFindPLU.nud5.Value = 999
            If GetSetting("Bratenex", "OM", "ArtikliDobavDok", "0") = "1" Then
                nudIDArtikla.Value = frmFindPLU.FindPLU(9, 96, 999, cboDobavljac.SelectedValue, 999, 999, 999, 0, False, 999, Nothing)
            Else
                nudIDArtikla.Value = frmFindPLU.FindPLU(9, 96, 999, 0, 999, 999, 999, 0, False, 999, Nothing)
            End If
            ' A zero result, meaning no article was chosen, leaves the current line untouched.
            If nudIDArtikla.Value = 0 Then Exit Sub
            PostaviArtikl(nudIDArtikla.Value)
        End If
    End Sub

    Public Sub New()
        ' While LoadForme is True, ValueChanged events raised by the designer's initial values do
        ' not load any data.
        LoadForme = True
        InitializeComponent()
        LoadForme = False
        ' The form's background colour comes from postavi_boje.
        Me.BackColor = postavi_boje(Me)
        ' Add any initialization after the InitializeComponent() call.
        Localizer.Active = New MsgBoxLocalizer
    End Sub

End Class
