' Lets the user enter, save, close, reverse, reopen and print packaging documents, each made of
' one header row in AmbalazaG and item rows in AmbalazaS that share the header's ID. A document is
' chosen by cost center (cboMT), year and number. Leaving or changing the number runs
' PrikaziDokument, which loads the header and sets which buttons are enabled, and then
' PrikaziStavke, which fills the grid and proposes the next item number. An article is picked by
' EAN or by a search dialog, and PostaviArtikl fills its name, unit and prices. btnSpremi_Click
' then writes the item, and the header too for a new document, reloads both and clears the entry
' fields through NovaStavka. Numeric editors such as nudID, nudRB, nudIDArtikla, nudIDPartnera and
' nudGridIndex carry state between the handlers, with nudID = 0 meaning the header is not yet in
' the database.
Imports System.Data.SqlClient
Imports System.ComponentModel
Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports CrystalDecisions.CrystalReports.Engine

Public Class frmAmbalaza2

    ''' <summary>
    ''' Holds whether the relevant date falls in a locked period. PrikaziDokument sets it from the
    ''' loaded header's date and dtpDatum_Validating sets it from the entered date. While it is
    ''' True, PrikaziDokument disables every editing button, whether or not the document is closed.
    ''' </summary>
    Private LockPeriod As Boolean = False

    Public Sub New()
        InitializeComponent()
        ' The form's background colour comes from the shared style helper.
        Me.BackColor = mod_style.postavi_boje(Me)
        ' Localizer.Active is a static DevExpress setting, so assigning it here affects DevExpress
        ' editors in every form, not only this one.
        DevExpress.XtraEditors.Controls.Localizer.Active = New MsgBoxLocalizer()
    End Sub

    ''' <summary>
    ''' Escape works in two steps. While an EAN is typed, it drops the item being entered, reloads
    ''' the grid and returns to the EAN box. Only when the EAN box is empty does it close the form.
    ''' </summary>
    Private Sub frmAmbalaza2_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            If txtEAN.Text <> "" Then
                NovaStavka()
                PrikaziStavke()
                txtEAN.Select()
            ElseIf txtEAN.Text = "" Then
                Me.Close()
            End If
        End If
    End Sub

    Private Sub frmAmbalaza2_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load

        ' Cost centers are loaded sorted by name. The combo shows NazivMT and returns the MT key
        ' through SelectedValue, which every query in this form uses.
        cboMT.DataSource = SelectResult("Select MT,NazivMT from MT order by NazivMT", Nothing, True)
        cboMT.DisplayMember = "NazivMT"
        cboMT.ValueMember = "MT"
        ' The default cost center comes from a stored user setting. Val turns stored text into a
        ' number, so a missing or non-numeric value gives 0.
        cboMT.SelectedValue = CLng(Val(GetSetting("Bratenex", "OM", "DefMT", "0")))

        nudIDPartnera.Value = 0
        txtPartner.Clear()
        ' With the setting at "0", a closed fiscal day stops Load here. The form still opens, but
        ' the year, dates and stock labels below are not set up.
        If GetSetting("Bratenex", "OM", "Lorraren", "0") = "0" Then
            If ZBO_Z(cboMT.SelectedValue) = Nothing Then
                Poruka(ml_string(2954, "FISKALNI DAN NIJE OTVOREN !"))
                Exit Sub
            End If
        End If

        ' The year comes from the fiscal day's date for the cost center, not from today. Setting
        ' it fires nudGodina_ValueChanged, which proposes the next number; mFormLoaded is still
        ' False, so no year warning appears during load.
        nudGodina.Value = Year(ZBO_Datum(cboMT.SelectedValue))
        dtpDatum.Value = Date.Now
        ' The closing date starts at 01.01.1900. The formatted text is converted back to a date
        ' when assigned to the picker.
        dtpDatumZaklj.Value = Format(Convert.ToDateTime("1900-01-01 00:00:00.000"), "dd.MM.yyyy")
        ' The same setting also decides whether PrikaziStavku and PostaviArtikl look up the
        ' article's current stock.
        If GetSetting("Bratenex", "OM", "TrenutnaZalihaDok", "0") = "1" Then
            lblZalihaTXT.Visible = True
            lblZaliha.Visible = True
        Else
            lblZalihaTXT.Visible = False
            lblZaliha.Visible = False
        End If
        ' -1 tells PrikaziStavke not to reselect a row; it then clears the current cell and
        ' scrolls to the last row.
        nudGridIndex.Value = -1
    End Sub

    Private Sub btnOdustani_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOdustani.Click
        Me.Close()
    End Sub

    Private Sub cboMT_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboMT.GotFocus
        ' Selecting the whole text on focus lets the next keystroke replace the value. The other
        ' GotFocus handlers below do the same.
        cboMT.Select(0, Len(cboMT.Text))
    End Sub

    Private Sub cboMT_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboMT.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Enter is turned into Tab so the user moves field to field with Enter. Several
            ' KeyDown handlers below repeat this.
            SendKeys.Send(vbTab)
        End If
    End Sub

    Private Sub cboMT_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboMT.LostFocus
        ' The database check only warns here. Focus still leaves the combo, so each saving,
        ' deleting or closing action repeats the check itself.
        If (SmijeDOK_NaBazi(cboMT.SelectedValue, "IZLAZ") = False) Then
            Poruka(ml_string(3327, "DOKUMENT SE NE RADI NA OVOJ BAZI PODATAKA!"))
            Exit Sub
        Else
        End If
    End Sub

    Private Sub nudGodina_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudGodina.GotFocus
        nudGodina.Select(0, Len(nudGodina.Text))
        ' Entering the year clears the item entry fields, so an item half typed for one document
        ' is not saved into another.
        NovaStavka()
    End Sub

    Private Sub nudGodina_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles nudGodina.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send(vbTab)
        End If
    End Sub

    Private Sub nudGodina_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudGodina.LostFocus
        ' Leaving the year proposes the next free number again, replacing whatever number was in
        ' nudBroj.
        PrikaziBrojDok()
    End Sub

    Private mFormLoaded As Boolean = False
    Private Sub nudGodina_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudGodina.ValueChanged
        ' The number is proposed before the loaded check, so this also runs while Load sets the
        ' year.
        PrikaziBrojDok()

        ' mFormLoaded becomes True only in the Shown handler, so the prompts below are skipped
        ' during Load.
        If mFormLoaded = False Then Exit Sub
        ' A year other than the current one needs confirmation. Answering No only returns focus to
        ' the year field; the chosen value is kept.
        If nudGodina.Value <> Year(Date.Now) Then
            If DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(3328, "Odabrana godina različita je od trenutne !!! ") & vbLf & ml_string(3329, "Želite li nastaviti ?"), ml_string(3330, "OPREZ"), System.Windows.Forms.MessageBoxButtons.YesNo, System.Windows.Forms.MessageBoxIcon.Exclamation) = System.Windows.Forms.DialogResult.No Then
                nudGodina.Select()
                Exit Sub
            End If
        End If
        ' A date outside the chosen year gets only a notice; nothing is changed or blocked.
        If Year(dtpDatum.Value) <> nudGodina.Value Then
            XtraMessageBox.Show(ml_string(3331, "UPISANI DATUM NE ODGOVARA UPISANOJ GODINI!"), ml_string(3332, "NAPOMENA"), MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub

    Private Sub nudBroj_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudBroj.GotFocus
        nudBroj.Select(0, Len(nudBroj.Text))
        ' As with the year, entering the number clears the item entry fields.
        NovaStavka()
    End Sub

    Private Sub nudBroj_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles nudBroj.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send(vbTab)
        End If
    End Sub

    Private Sub nudBroj_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudBroj.LostFocus
        ' Leaving the number loads the header for MT, year and number, then its items. A number
        ' with no header leaves the form ready for a new document.
        PrikaziDokument()
        PrikaziStavke()
    End Sub

    Private Sub nudBroj_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudBroj.ValueChanged
        ' While nudSpremanje is False, each change of number reloads the header and grid, the same
        ' as leaving the field.
        If nudSpremanje = False Then
            PrikaziDokument()
            PrikaziStavke()
        End If
    End Sub

    ''' <summary>
    ''' Despite their names, this handler and the next are bound to the header note box txtNapomena.
    ''' </summary>
    Private Sub txtDokument_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNapomena.GotFocus
        txtNapomena.Select(0, Len(txtNapomena.Text))
    End Sub

    Private Sub txtDokument_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNapomena.LostFocus
    End Sub

    Private Sub txtEAN_GotFocus(sender As System.Object, e As System.EventArgs) Handles txtEAN.GotFocus
        txtEAN.SelectAll()
    End Sub

    ''' <summary>
    ''' Enter in the EAN box looks up the typed code. With the box empty, it opens the article
    ''' search dialog instead.
    ''' </summary>
    Private Sub txtEAN_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles txtEAN.KeyDown
        If e.KeyCode = Keys.Enter Then
            Dim DT As System.Data.DataTable
            lblNazivArtikla.Text = ""

            If txtEAN.Text <> "" Then
                Try
                    ' Doubling single quotes keeps the typed code inside one SQL string literal.
                    DT = SelectResult("Select * from EAN where EAN='" & Replace(txtEAN.Text, "'", "''") & "'", Nothing, True)
                    If DT.Rows.Count = 0 Then
                        DT = Nothing
                        Poruka(ml_string(3333, "NEPOSTOJEĆI ARTIKL !!!"))
                        Exit Sub
                    Else
                        ' If several EAN rows carry the same code, the article of the first row
                        ' returned is used.
                        nudIDArtikla.Value = DT.Rows(0)("IDArtikla")
                        PostaviArtikl(nudIDArtikla.Value)
                    End If
                Catch ex As Exception
                    Poruka(ml_string(3334, "GREŠKA - ") & ex.Message)
                End Try
                ' The lookup path always ends here, so the search dialog below opens only for an
                ' empty EAN.
                Exit Sub
            End If

            ' The search form's fields are preset before FindPLU is called, using the same values
            ' that are passed as arguments.
            frmFindPLU.nud0.Value = 9
            frmFindPLU.nud1.Value = 96
            frmFindPLU.nud2.Value = 999
            frmFindPLU.nud3.Value = 999
            frmFindPLU.nud4.Value = 999
            frmFindPLU.nud5.Value = 999

            ' FindPLU's result is taken as the article ID. 0 is treated as no selection and stops
            ' before PostaviArtikl.
            nudIDArtikla.Value = frmFindPLU.FindPLU(9, 96, 999, 0, 999, 999, 999, 0, False, 999, Nothing)

            If nudIDArtikla.Value = 0 Then Exit Sub

            PostaviArtikl(nudIDArtikla.Value)

        End If

    End Sub


    Private Sub txtEAN_LostFocus(sender As System.Object, e As System.EventArgs) Handles txtEAN.LostFocus

    End Sub

    Private Sub dtpDatum_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dtpDatum.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send(vbTab)
        End If
    End Sub

    Private Sub dtpDatum_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpDatum.LostFocus
        ' This is the same year check as in nudGodina_ValueChanged, and it is also informational
        ' only.
        If Year(dtpDatum.Value) <> nudGodina.Value Then
            XtraMessageBox.Show(ml_string(3331, "UPISANI DATUM NE ODGOVARA UPISANOJ GODINI!"), ml_string(3332, "NAPOMENA"), MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub

    ''' <summary>
    ''' Returns the highest stored document number for the selected cost center and year;
    ''' PrikaziBrojDok adds 1. For example, with numbers 1 to 7 stored it returns 7, and 8 is
    ''' proposed.
    ''' </summary>
    Private Function ZadnjaAmb() As Long
        Try
            ' The highest number is taken per MT and year. It is DBNull when none exists, so the
            ' first document of a year gets 1. On any error the error is passed on to the
            ' caller, so no number is proposed.
            Dim DT As System.Data.DataTable = SelectResult("Select Max(Broj) as Br from AmbalazaG where MT=" & cboMT.SelectedValue & " And Godina = " & nudGodina.Value, Nothing, True)
            If IsDBNull(DT.Rows(0)("Br")) Then
                ZadnjaAmb = 0
            Else
                ZadnjaAmb = DT.Rows(0)("Br")
            End If
            DT = Nothing
        Catch ex As Exception
            Throw
        End Try
    End Function

    ''' <summary>
    ''' Copies the selected grid row back from AmbalazaS into the entry fields. Because nudRB then
    ''' matches an existing item, the next save takes the UPDATE branch of btnSpremi_Click. Any
    ''' error is ignored, so the fields may stay partly filled.
    ''' </summary>
    Private Sub PrikaziStavku()
        Try
            Dim DT As System.Data.DataTable = Nothing
            ' The row is matched on document ID, article and item number, all taken from the first
            ' selected grid row. dgv_Click does not call this on an empty grid.
            DT = SelectResult(" Select BrStavke,IDArtikla,JMJ,EAN,NazivArtikla,KolicinaUlaz,KolicinaIzlaz,NC,MPC,Napomena from AmbalazaS where ID=" & nudID.Value & " and IDArtikla=" & dgv.SelectedRows(0).Cells("IDArtikla").Value & " and BrStavke=" & dgv.SelectedRows(0).Cells("BrStavke").Value, Nothing, True)
            ' nudRB is set to the stored item number, so a save changes this row instead of adding
            ' a new one.
            nudRB.Value = DT.Rows(0)("BrStavke")
            txtEAN.Text = DT.Rows(0)("EAN")
            lblNazivArtikla.Text = DT.Rows(0)("NazivArtikla")
            nudKolicinaUlaz.Value = DT.Rows(0)("KolicinaUlaz")
            nudKolicinaIzlaz.Value = DT.Rows(0)("KolicinaIzlaz")

            ' Restoring the article ID lets the save's check for a chosen article pass while an
            ' existing row is edited.
            nudIDArtikla.Value = DT.Rows(0)("IDArtikla")
            nudNC.Value = DT.Rows(0)("NC")
            nudMPC.Value = DT.Rows(0)("MPC")
            txtNapomenaS.Text = DT.Rows(0)("Napomena")
            txtJMJ.Text = DT.Rows(0)("JMJ")

            If GetSetting("Bratenex", "OM", "TrenutnaZalihaDok", "0") = "1" Then
                Dim ZalihaArt As Decimal = 0
                ' The time 23:59:59 puts the stock cutoff at the end of the document's date.
                ZalihaArt = modSmartOffice.ZalihaArtikla(cboMT.SelectedValue, Format(dtpDatum.Value, "yyyy-MM-dd 23:59:59"), nudIDArtikla.Value)
                lblZaliha.Text = ZalihaArt
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Loads the header for MT, year and number. When it is found, the header fields are filled and
    ''' the buttons are enabled by the Zakljuceno, Storno and lock state. When it is not found, the
    ''' form is reset for a new document with nudID 0. On an error, nudID becomes 0, every editing
    ''' button is disabled and the error is shown.
    ''' </summary>
    Private Sub PrikaziDokument()
        Try
            Dim DT As New System.Data.DataTable
            DT = SelectResult("Select * from AmbalazaG where MT=" & cboMT.SelectedValue & " and Godina=" & nudGodina.Value & " and Broj=" & nudBroj.Value, Nothing, True)
            If DT.Rows.Count > 0 Then
                ' The partner ID is set first. PostaviPartnera is then called without the search
                ' flag, so it only reads the name for that ID.
                nudIDPartnera.Value = DT.Rows(0)("IDPartnera")
                PostaviPartnera()
                dtpDatum.Value = DT.Rows(0)("Datum")
                dtpDatumZaklj.Value = DT.Rows(0)("DatumZaklj")
                nudGodina.Value = DT.Rows(0)("Godina")
                ' nudID is the key that the item grid, printing, deleting, closing and reopening
                ' all use.
                nudID.Value = DT.Rows(0)("ID")
                txtNapomena.Text = DT.Rows(0)("Napomena")
                ' The lock is judged by the stored document date, not by the date shown before
                ' loading.
                LockPeriod = modSmartOffice.PostojiLock(DT.Rows(0)("Datum"), cboMT.SelectedValue)
                ' A closed document cannot be edited. The delete button's text becomes the storno
                ' label, and btnBriši_Click chooses its action by comparing that text.
                If DT.Rows(0)("Zakljuceno") = True Then
                    btnUpdateGlave.Enabled = False
                    btnSpremi.Enabled = False
                    btnZakljuci.Enabled = False
                    btnBriši.Text = ml_string(3335, "STORNO")
                    ' A document that is already reversed cannot be reversed again, so the button
                    ' is disabled as well.
                    If DT.Rows(0)("Storno") = True Then
                        btnBriši.Enabled = False
                        lblStatusDok.Text = ml_string(3336, "DOKUMENT STORNIRAN !")
                    Else
                        lblStatusDok.Text = ml_string(3337, "DOKUMENT ZAKLJUČEN !")
                        btnBriši.Enabled = True
                    End If
                Else
                    btnSpremi.Enabled = True
                    lblStatusDok.Text = ml_string(92, "DOKUMENT NIJE ZAKLJUČEN !")
                    btnZakljuci.Enabled = True
                    btnBriši.Text = ml_string(296, "Briši")
                    btnBriši.Enabled = True
                    btnUpdateGlave.Enabled = True
                End If
                ' A locked period overrides the state set above: even an open document gets every
                ' editing button disabled, and the status text gains the locked-period suffix.
                If LockPeriod = True Then
                    btnUpdateGlave.Enabled = False
                    btnSpremi.Enabled = False
                    lblStatusDok.Text = lblStatusDok.Text & ml_string(3338, " PERIOD JE ZAKLJUČAN !")
                    btnZakljuci.Enabled = False
                    btnBriši.Text = ml_string(296, "Briši")
                    btnBriši.Enabled = False
                End If
                lblStatusDok.Visible = True
            Else
                ' No header exists for this number. The button states are set for a new document,
                ' and the header fields are reset while nudBroj keeps its value.
                lblStatusDok.Visible = False
                nudID.Value = 0
                btnSpremi.Enabled = True
                lblStatusDok.Text = ""
                btnZakljuci.Enabled = True
                btnBriši.Text = ml_string(296, "Briši")
                btnBriši.Enabled = True
                btnUpdateGlave.Enabled = True
                dtpDatum.Value = Date.Now
                dtpDatumZaklj.Value = Format(Convert.ToDateTime("1900-01-01 00:00:00.000"), "dd.MM.yyyy")
                txtNapomena.Clear()
                nudIDPartnera.Value = 0
                txtPartner.Clear()
            End If
            DT = Nothing
        Catch ex As Exception
            ' Clearing nudID on failure means later actions and the item grid do not work on a
            ' document that failed to load.
            nudID.Value = 0
            btnSpremi.Enabled = False
            btnZakljuci.Enabled = False
            btnBriši.Enabled = False
            btnUpdateGlave.Enabled = False
            Poruka(ml_string(3334, "GREŠKA - ") & ex.Message)
        End Try
    End Sub

    Private Sub btnIspis_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnIspis.Click
        Try
            ' poruka_radim is called with False before the report is built and with True
            ' afterwards, on success and on failure. A failure in this first call is ignored.
            poruka_radim(False, "", "")
        Catch ex As Exception

        End Try
        Try
            ' The report's data is the current document's items in item order. With nudID at 0 the
            ' data set is empty.
            Dim DT As System.Data.DataTable = SelectResult(" Select ID,BrStavke,IDArtikla,JMJ,EAN,NazivArtikla,KolicinaUlaz,KolicinaIzlaz, NC,MPC from AmbalazaS where ID=" & nudID.Value & " order by BrStavke", Nothing, True)
            Dim rpt As New rptAmbalaza
            rpt.SetDataSource(DT)
            frmCR.CrystalReportViewer1.ReportSource = rpt

            ' Every caption on the report is passed as a parameter through ml_string, so the
            ' printout follows the program's language setting.
            rpt.SetParameterValue("mMT", ml_string(55, "Mjesto troška:"))
            rpt.SetParameterValue("mPartner", ml_string(95, "Partner:"))
            rpt.SetParameterValue("mNapomena", ml_string(93, "Napomena:"))
            rpt.SetParameterValue("mBrojDokumenta", ml_string(2434, "Broj dokumenta:"))
            rpt.SetParameterValue("mDatum", ml_string(96, "Datum:"))
            rpt.SetParameterValue("mDatumZakljucenja", ml_string(880, "Datum zaključenja:"))

            rpt.SetParameterValue("mSveukupno", ml_string(6363, "SVEUKUPNO:"))
            rpt.SetParameterValue("mSaldo", ml_string(6364, "SALDO:"))
            rpt.SetParameterValue("mDokumentIspisao", ml_string(6365, "Dokument ispisao:"))
            rpt.SetParameterValue("mPotpisPartnera", ml_string(6366, "Potpis partnera:"))

            rpt.SetParameterValue("mRB", ml_string(57, "RB"))
            rpt.SetParameterValue("mNazivArtikla", ml_string(120, "Naziv artikla"))
            rpt.SetParameterValue("mJMJ", ml_string(114, "JMJ"))
            rpt.SetParameterValue("mKolicinaUlaz", ml_string(115, "Količina ulaz"))
            rpt.SetParameterValue("mKolicinaIzlaz", ml_string(116, "Količina izlaz"))
            rpt.SetParameterValue("mMPC", ml_string(118, "MPC"))

            rpt.SetParameterValue("mIznosUlaza", ml_string(6367, "Iznos ulaza"))
            rpt.SetParameterValue("mIznosIzlaza", ml_string(6368, "Iznos izlaza:"))

            ' Company name, address and contact data come from module-level variables outside this
            ' form.
            rpt.SetParameterValue("NazivKorisnika", mNazivKorisnika)
            rpt.SetParameterValue("AdresaKorisnika", mAdresaKorisnika)

            rpt.SetParameterValue("Tel", mTelefon)
            rpt.SetParameterValue("Fax", mFax)
            rpt.SetParameterValue("Ziro", mZiro)
            rpt.SetParameterValue("MB", mOIB)

            rpt.SetParameterValue("mTel", ml_string(89, "Telefon:"))
            rpt.SetParameterValue("mFax", ml_string(23, "Fax:"))
            rpt.SetParameterValue("mZiro", ml_string(1298, "Žiro račun:"))
            rpt.SetParameterValue("mMB", "OIB:")


            ' The info line joins the application's version (major.minor.build), the computer
            ' name, the Windows user and the current time.
            rpt.SetParameterValue("rptInfo", ml_string(3339, " SmartOffice Ver:") & My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor & "." & My.Application.Info.Version.Build & ", " & My.Computer.Name & ", " & My.User.Name & ", " & Format(Date.Now, "dd.MM.yyyy HH:mm:ss"))

            rpt.SetParameterValue("MT", cboMT.Text)
            rpt.SetParameterValue("Datum", dtpDatum.Value)
            rpt.SetParameterValue("DatumZaklj", dtpDatumZaklj.Value)
            ' The number is printed as the number and the year joined by " / ".
            rpt.SetParameterValue("Broj", nudBroj.Value.ToString() & " / " & nudGodina.Value.ToString())
            rpt.SetParameterValue("Partner", txtPartner.Text)
            rpt.SetParameterValue("NazivDokumenta", ml_string(3340, "DOKUMENT AMBALAŽE"))
            rpt.SetParameterValue("Napomena", txtNapomena.Text)
            ' The status label is printed as shown, including any locked-period suffix.
            rpt.SetParameterValue("StatusDokumenta", lblStatusDok.Text)
            rpt.SetParameterValue("Operater", gUserName)
            ' The report opens in the shared report form, maximized.
            frmCR.WindowState = FormWindowState.Maximized
            frmCR.Show()
            poruka_radim(True, "", "")

        Catch ex As Exception
            poruka_radim(True, "", "")
            Poruka(ml_string(3334, "GREŠKA - ") & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Saves one item. For a new document (nudID = 0) it also creates the header, and both inserts
    ''' run in one transaction. For an existing document it inserts or updates the single row whose
    ''' item number is nudRB.
    ''' </summary>
    Private Sub btnSpremi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSpremi.Click

        If (SmijeDOK_NaBazi(cboMT.SelectedValue, "IZLAZ") = False) Then
            Poruka(ml_string(3327, "DOKUMENT SE NE RADI NA OVOJ BAZI PODATAKA!"))
            Exit Sub
        End If

        ' A partner is required. Focus goes back to the partner box and its text is cleared.
        If nudIDPartnera.Value = 0 Then
            Poruka(ml_string(3341, "ODABERITE PARTNERA"))
            txtPartner.Focus()
            txtPartner.Clear()
            Exit Sub
        End If

        If nudIDArtikla.Value = 0 Then
            Poruka(ml_string(3342, "ODABERITE ARTIKL"))
            txtEAN.Focus()
            Exit Sub
        End If

        ' A retail price of 0 blocks saving, while quantities of 0 are accepted.
        If nudMPC.Value = 0 Then
            Poruka(ml_string(3343, "MPC NE MOŽE BITI NULA"))
            txtEAN.Focus()
            Exit Sub
        End If

        ' A new document and a change to an existing one are checked against different permission
        ' numbers.
        If nudID.Value = 0 Then
            If (DozvolaOK(353, gUserID, True) = False) Then Exit Sub
        Else
            If (DozvolaOK(354, gUserID, True) = False) Then Exit Sub
        End If

        ' The fiscal day check runs only while the Lorraren setting is "0". The same rule is used
        ' in Load, delete, close and unlock.
        If GetSetting("Bratenex", "OM", "Lorraren", "0") = "0" Then
            If ZBO_Z(cboMT.SelectedValue) = Nothing Then
                Poruka(ml_string(2954, "FISKALNI DAN NIJE OTVOREN !"))
                Exit Sub
            End If
        End If

        ' The command starts with empty text; its text is set before each execution.
        Dim cmdText As String
        cmdText = ""
        Dim cmd As New System.Data.SqlClient.SqlCommand(cmdText, myConnection)

        Dim DT As New System.Data.DataTable
        Dim ID As Long

        Try
            If nudID.Value = 0 Then
                ' Proposing the number changes nudBroj, whose ValueChanged handler can run
                ' PrikaziDokument. Its not-found branch clears partner, note and date, so these
                ' are copied here and put back after the call.
                Dim mIDPartnera As Decimal = nudIDPartnera.Value
                Dim mPartner As String = txtPartner.Text
                Dim mNapomena As String = txtNapomena.Text
                Dim mDatum As Date = dtpDatum.Value
                ' The number is always recomputed as the highest stored number plus 1 at save
                ' time, so any number typed for a new document is replaced.
                PrikaziBrojDok()
                nudIDPartnera.Value = mIDPartnera
                txtPartner.Text = mPartner
                txtNapomena.Text = mNapomena
                dtpDatum.Value = mDatum
                ' The ID is built as text: 5-digit cost center, digits 3-4 of the year, "0", then
                ' a 10-digit number. For example, MT 12, a year ending in 31 and number 8 give
                ' "000123100000000008", which becomes the Long 123100000000008.
                Dim A As String = cboMT.SelectedValue.ToString().PadLeft(5, "0")
                Dim B As String = Mid(nudGodina.Value, 3, 2).PadLeft(2, "0")
                Dim C As String = "0"
                Dim D As String = (nudBroj.Value).ToString.PadLeft(10, "0")
                ID = A & B & C & D
                ' The header date is the picker's date with the current time of day.
                cmdText = "INSERT INTO AmbalazaG (ID, MT, Godina, Broj, Datum, IDPartnera, Napomena, Zakljuceno, Storno) " &
                " VALUES (" & ID & "," & cboMT.SelectedValue & "," & nudGodina.Value & "," & nudBroj.Value & ",'" & Format(dtpDatum.Value, "yyyy-MM-dd ") &
                Format(Date.Now, "HH:mm:ss") & "'," & nudIDPartnera.Value & ",'" & Replace(txtNapomena.Text, "'", "''") & "',0,0)"

                ' Header and first item share this transaction, which is committed only after both
                ' inserts. A failure in either rolls both back.
                Dim Trans_GLAVA As System.Data.SqlClient.SqlTransaction
                Trans_GLAVA = myConnection.BeginTransaction()
                cmd.Transaction = Trans_GLAVA

                cmd.CommandText = cmdText
                cmd.ExecuteNonQuery()
                ' nudID is set before the item insert because the item row uses it as its key.
                nudID.Value = ID

                ' Decimal values are turned into text with the current culture, and commas are
                ' replaced by dots so SQL reads them as numbers.
                cmdText = "INSERT INTO AmbalazaS (ID, BrStavke, IDArtikla,JMJ,EAN,NazivArtikla,KolicinaUlaz,KolicinaIzlaz,NC,MPC,Napomena) VALUES (" &
                nudID.Value & "," & nudRB.Value & "," & nudIDArtikla.Value & ",'" & Replace(txtJMJ.Text, "'", "''") & "','" & Replace(txtEAN.Text, "'", "''") & "','" & Replace(lblNazivArtikla.Text, "'", "''") & "'," &
                Replace(nudKolicinaUlaz.Value, ",", ".") & "," & Replace(nudKolicinaIzlaz.Value, ",", ".") & "," & Replace(nudNC.Value, ",", ".") & "," & Replace(nudMPC.Value, ",", ".") & ",'" & Replace(txtNapomenaS.Text, "'", "''") & "')"
                cmd.CommandText = cmdText
                cmd.ExecuteNonQuery()
                ' The new item's row index is the current row count. For example, with 3 rows
                ' shown the new row is index 3, which PrikaziStavke then selects.
                nudGridIndex.Value = dgv.Rows.Count
            Else
                ' For an existing document, whether a row with this item number exists decides
                ' between insert and update.
                DT = SelectResult("Select * from AmbalazaS where ID=" & nudID.Value & " and BrStavke=" & nudRB.Value, Nothing, True)
                If DT.Rows.Count = 0 Then
                    cmdText = "INSERT INTO AmbalazaS (ID, BrStavke, IDArtikla,JMJ,EAN,NazivArtikla,KolicinaUlaz,KolicinaIzlaz,NC,MPC,Napomena) VALUES (" &
                    nudID.Value & "," & nudRB.Value & "," & nudIDArtikla.Value & ",'" & Replace(txtJMJ.Text, "'", "''") & "','" & Replace(txtEAN.Text, "'", "''") & "','" & Replace(lblNazivArtikla.Text, "'", "''") & "'," &
                    Replace(nudKolicinaUlaz.Value, ",", ".") & "," & Replace(nudKolicinaIzlaz.Value, ",", ".") & "," & Replace(nudNC.Value, ",", ".") & "," & Replace(nudMPC.Value, ",", ".") & ",'" & Replace(txtNapomenaS.Text, "'", "''") & "')"
                    nudGridIndex.Value = dgv.Rows.Count
                Else
                    ' An update changes only quantities, note, retail price and EAN. Article,
                    ' name, unit and NC keep the values first saved.
                    cmdText = "UPDATE AmbalazaS SET KolicinaUlaz = " & Replace(nudKolicinaUlaz.Value, ",", ".") & ",KolicinaIzlaz = " & Replace(nudKolicinaIzlaz.Value, ",", ".") & ",Napomena = '" & Replace(txtNapomenaS.Text, "'", "''") & "',MPC = " & Replace(nudMPC.Value, ",", ".") & ",EAN ='" & Replace(txtEAN.Text, "'", "''") & "' " &
                    "WHERE ID = " & nudID.Value & " AND BrStavke = " & nudRB.Value
                End If
                Dim Trans_GLAVA As System.Data.SqlClient.SqlTransaction
                Trans_GLAVA = myConnection.BeginTransaction()
                cmd.Transaction = Trans_GLAVA

                cmd.CommandText = cmdText
                cmd.ExecuteNonQuery()
            End If
            ' cmd.Transaction was set in whichever branch ran, so this one commit covers both
            ' paths.
            cmd.Transaction.Commit()
            ' After saving, the header and grid are reloaded, the entry fields are cleared and
            ' focus returns to the EAN for the next item.
            PrikaziDokument()
            PrikaziStavke()
            NovaStavka()
            txtEAN.Select()
        Catch ex As Exception
            ' The transaction is rolled back only if one was started; a failure before
            ' BeginTransaction leaves it as Nothing.
            If cmd.Transaction IsNot Nothing Then cmd.Transaction.Rollback()
            ' ID is set only on the new-document path, so only a failed new header resets nudID to
            ' 0.
            If ID <> 0 Then nudID.Value = 0
            DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(3344, "GREŠKA PRI SPREMANJU !") & vbNewLine & ex.Message, ml_string(3345, "SPREMANJE AMBALAŽE"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Clears the article, quantities, prices and item note, and re-enables the fields that
    ''' dgv_Click disabled. nudRB is left alone, so the next save uses the item number PrikaziStavke
    ''' proposed.
    ''' </summary>
    Private Sub NovaStavka()
        nudIDArtikla.Value = 0
        nudKolicinaUlaz.Value = 0
        nudKolicinaIzlaz.Value = 0
        nudMPC.Value = 0
        nudNC.Value = 0
        lblNazivArtikla.Text = Nothing
        txtEAN.Text = Nothing
        txtEAN.Enabled = True
        txtJMJ.Text = Nothing
        txtJMJ.Enabled = True
        txtNapomenaS.Text = Nothing
        txtNapomenaS.Enabled = True
    End Sub

    ''' <summary>
    ''' Fills the entry fields for the article in nudIDArtikla: name with its code, main EAN, unit
    ''' name, and the last NC and MPC for the cost center up to the document date. A missing price
    ''' record shows a notice and returns focus to the EAN box.
    ''' </summary>
    Private Sub PostaviArtikl(ByVal ID As Long)
        Dim DT As System.Data.DataTable
        Try
            DT = SelectResult("Select * From Artikli where ID=" & nudIDArtikla.Value, Nothing, True)
            ' The code is appended in parentheses only when Sifra is not empty, for example "Name
            ' ( 123 )".
            lblNazivArtikla.Text = DT.Rows(0)("Naziv") & IIf(Len(DT.Rows(0)("Sifra")) > 0, " ( " & DT.Rows(0)("Sifra") & " )", "")


            ' The EAN marked GlavniEAN is preferred; if none is marked, the first EAN row is used.
            ' With no EAN rows, the box keeps what was typed.
            Dim GlavniEAN As Boolean = False
            Dim DT1 As System.Data.DataTable = SelectResult("Select * from EAN where IDArtikla=" & nudIDArtikla.Value, Nothing, True)
            If DT1.Rows.Count > 0 Then
                Dim I As Integer
                For I = 0 To DT1.Rows.Count - 1
                    If DT1.Rows(I)("GlavniEAN") = True Then
                        txtEAN.Text = DT1.Rows(I)("EAN")
                        GlavniEAN = True
                        Exit For
                    Else
                        GlavniEAN = False
                    End If
                Next
                If GlavniEAN = False Then
                    txtEAN.Text = DT1.Rows(0)("EAN")
                End If
            End If
            DT1 = Nothing

            ' The unit name is found through the article's JMJ key. With no match, the unit box is
            ' cleared.
            Dim DT2 As System.Data.DataTable = SelectResult(" Select JMJ.NazivJMJ from JMJ where JMJ.IDJMJ in (Select Artikli.JMJ from Artikli where ID=" & nudIDArtikla.Value & ")", Nothing, True)
            If DT2.Rows.Count > 0 Then
                txtJMJ.Text = DT2.Rows(0)("NazivJMJ")
            Else
                txtJMJ.Clear()
            End If


            Dim NC As Decimal = 0
            Dim ZalihaArt As Decimal = 0
            Dim MPC As Decimal = 0


            ' ZadnjaMpcTRG returns the last price row as of the end of the document date. A result
            ' of Nothing only puts focus back on the EAN box, without a message.
            DT = ZadnjaMpcTRG(cboMT.SelectedValue, Format(dtpDatum.Value, "yyyy-MM-dd 23:59:59"), nudIDArtikla.Value)
            If Not IsNothing(DT) Then
                If DT.Rows.Count = 0 Then
                    DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(3346, "ZA ARTIKL NE POSTOJI KALKULACIJA !"), ml_string(3347, "PAŽNJA!"), MessageBoxButtons.OK, MessageBoxIcon.Information)
                    txtEAN.Select(0, Len(txtEAN.Text))
                    txtEAN.Focus()
                    Exit Sub
                End If
                ' Or evaluates both sides, and a null in either price column counts as no price
                ' record.
                If IsDBNull(DT.Rows(0)("NC")) Or IsDBNull(DT.Rows(0)("MPC")) Then
                    DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(3346, "ZA ARTIKL NE POSTOJI KALKULACIJA !"), ml_string(3348, "POVRAT"), MessageBoxButtons.OK, MessageBoxIcon.Information)
                    txtEAN.Select(0, Len(txtEAN.Text))
                    txtEAN.Focus()
                    Exit Sub
                End If

                NC = DT.Rows(0)("NC")
                MPC = DT.Rows(0)("MPC")
                nudNC.Value = NC
                nudMPC.Value = MPC
                ' After the prices are filled, Tab moves focus on to the next field.
                System.Windows.Forms.SendKeys.Send(vbTab)
            Else
                txtEAN.Select(0, Len(txtEAN.Text))
                txtEAN.Focus()
                Exit Sub
            End If

            If GetSetting("Bratenex", "OM", "TrenutnaZalihaDok", "0") = "1" Then
                ' Stock is looked up only when the stock labels are enabled by the setting checked
                ' in Load.
                ZalihaArt = modSmartOffice.ZalihaArtikla(cboMT.SelectedValue, Format(dtpDatum.Value, "yyyy-MM-dd 23:59:59"), nudIDArtikla.Value)
                lblZaliha.Text = ZalihaArt
            End If
            DT = Nothing
        Catch ex As Exception
            Poruka(ml_string(3334, "GREŠKA - ") & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Opens the article search with the same arguments as the empty-EAN path in txtEAN_KeyDown.
    ''' </summary>
    Private Sub btnFindArtikl_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        nudIDArtikla.Value = frmFindPLU.FindPLU(9, 96, 999, 0, 999, 999, 999, 0, False, 999, Nothing)

        If nudIDArtikla.Value = 0 Then Exit Sub

        PostaviArtikl(nudIDArtikla.Value)
    End Sub

    ''' <summary>
    ''' Has two actions, chosen by the button text that PrikaziDokument sets: delete for an open
    ''' document, storno for a closed one.
    ''' </summary>
    Private Sub btnBriši_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBriši.Click
        If (SmijeDOK_NaBazi(cboMT.SelectedValue, "IZLAZ") = False) Then
            Poruka(ml_string(3327, "DOKUMENT SE NE RADI NA OVOJ BAZI PODATAKA!"))
            Exit Sub
        End If

        If GetSetting("Bratenex", "OM", "Lorraren", "0") = "0" Then
            If ZBO_Z(cboMT.SelectedValue) = Nothing Then
                Poruka(ml_string(2954, "FISKALNI DAN NIJE OTVOREN !"))
                Exit Sub
            End If
        End If

        ' Delete path, used for open documents.
        If btnBriši.Text = ml_string(296, "Briši") Then
            If (DozvolaOK(354, gUserID, True) = False) Then Exit Sub
            If XtraMessageBox.Show(ml_string(3349, "Jeste li sigurni ?"), ml_string(3350, "Brisanje dokumenta"), MessageBoxButtons.YesNo, System.Windows.Forms.MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.No Then
                Exit Sub
            End If
            Dim cmdText As String
            cmdText = ""
            Dim cmd As New System.Data.SqlClient.SqlCommand("", myConnection)
            Try
                ' Items are deleted before the header, and each statement runs as its own command.
                cmd.CommandText = "Delete FROM AmbalazaS WHERE ID=" & nudID.Value
                cmd.ExecuteNonQuery()
                cmd.CommandText = "Delete FROM AmbalazaG WHERE ID=" & nudID.Value
                cmd.ExecuteNonQuery()
                ' nudBroj is unchanged after the delete, so PrikaziDokument finds no header and
                ' resets the form for a new document.
                NovaStavka()
                PrikaziDokument()
                PrikaziStavke()
                cboMT.Select()
                Poruka(ml_string(3351, "DOKUMENT USPJEŠNO OBRISAN"))

            Catch ex As Exception
                DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(3352, "GREŠKA PRI BRISANJU DOKUMENTA !"), ml_string(3340, "DOKUMENT AMBALAŽE"), MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        Else
            ' Storno path, used for closed documents that are not yet reversed.
            If (DozvolaOK(356, gUserID, True) = False) Then Exit Sub
            ' Unlike the other actions, storno checks the fiscal day regardless of the Lorraren
            ' setting.
            If ZBO_Z(cboMT.SelectedValue) = Nothing Then
                Poruka(ml_string(2954, "FISKALNI DAN NIJE OTVOREN !"))
                Exit Sub
            End If
            If XtraMessageBox.Show(ml_string(3310, "JESTE LI SIGURNI ?"), ml_string(3353, "STORNO DOKUMENTA"), MessageBoxButtons.YesNo, System.Windows.Forms.MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.No Then
                Exit Sub
            End If
            Poruka_Radim(False, "", "")
            ' The same helper does closing (False) and storno (True). On success the header is
            ' reloaded to show the reversed status.
            If ZakljuciAmbalazu(nudID.Value, True) = True Then
                Poruka_Radim(True, "", "")
                PrikaziDokument()
            Else
                Poruka_Radim(True, "", "")
                DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(3354, "GREŠKA PRI STORNIRANJU DOKUMENTA !"), ml_string(3355, "AMBALAŽA"), MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
            txtEAN.Enabled = True
            cboMT.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Binds the current document's items to the grid in item order and proposes the next item
    ''' number in nudRB. It then reselects the row stored in nudGridIndex, or scrolls to the end
    ''' when that is -1. Errors are ignored.
    ''' </summary>
    Private Sub PrikaziStavke()
        Dim DT As System.Data.DataTable = Nothing
        Try
            DT = SelectResult(" Select ID,BrStavke,IDArtikla,JMJ,EAN,NazivArtikla,KolicinaUlaz,KolicinaIzlaz,NC,MPC from AmbalazaS where ID=" & nudID.Value & " order by BrStavke", Nothing, True)
            dgv.DataSource = DT
            If dgv.RowCount > 0 Then
                ' The next item number is the last row's BrStavke plus 1. For example, a last row
                ' numbered 4 gives 5.
                nudRB.Value = dgv.Rows(dgv.RowCount - 1).Cells("BrStavke").Value + 1
            Else
                ' An empty grid gives item number 1.
                nudRB.Value = dgv.RowCount + 1
            End If

            If nudGridIndex.Value = -1 Then
                dgv.CurrentCell = Nothing
                If dgv.RowCount > 1 Then
                    dgv.FirstDisplayedScrollingRowIndex = dgv.RowCount - 1
                End If
            Else
                ' A stored index past the last row throws, and the Catch below ignores it.
                dgv.Rows(CInt(nudGridIndex.Value)).Selected = True
                If dgv.RowCount > 1 Then
                    dgv.FirstDisplayedScrollingRowIndex = nudGridIndex.Value
                End If
            End If
        Catch ex As Exception

        End Try

    End Sub
    Private Sub btnZakljuci_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnZakljuci.Click
        If (SmijeDOK_NaBazi(cboMT.SelectedValue, "IZLAZ") = False) Then
            Poruka(ml_string(3327, "DOKUMENT SE NE RADI NA OVOJ BAZI PODATAKA!"))
            Exit Sub
        End If

        If (DozvolaOK(355, gUserID, True) = False) Then Exit Sub
        ' Only the grid's row count is checked; a document with no items shown cannot be closed.
        If dgv.RowCount = 0 Then
            DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(3356, "DOKUMENT KOJI NE SADRŽI STAVKE NIJE MOGUĆE ZAKLJUČITI."), ml_string(3340, "DOKUMENT AMBALAŽE"), MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        If GetSetting("Bratenex", "OM", "Lorraren", "0") = "0" Then
            If ZBO_Z(cboMT.SelectedValue) = Nothing Then
                Poruka(ml_string(2954, "FISKALNI DAN NIJE OTVOREN !"))
                Exit Sub
            End If
        End If

        Dim MyDatum As Date = ZBO_Datum(cboMT.SelectedValue)
        Dim DozvoliStaruGodinu As Boolean
        ' The FiskalniDan setting defaults to "1".
        If GetSetting("Bratenex", "OM", "FiskalniDan", "1") = "1" Then
            DozvoliStaruGodinu = True
        Else
            DozvoliStaruGodinu = False
        End If

        ' Confirms the header exists in the database. An unsaved document (nudID 0) stops here
        ' with a message.
        Dim DT As System.Data.DataTable = SelectResult("select Datum from AmbalazaG where ID=" & nudID.Value, Nothing, True)
        If DT.Rows.Count = 0 Then
            DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(3357, "DOKUMENT ID: ") & nudID.Value & ml_string(3358, " NE POSTOJI U BAZI."), ml_string(3355, "AMBALAŽA"), MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        ' IIf evaluates both arguments, so the stored Datum is read whichever way the setting
        ' goes. With the setting on, the result is the fiscal day's date plus the current time;
        ' otherwise it is the stored header date.
        Dim MyDat As Date = IIf(DozvoliStaruGodinu = True, MyDatum & " " & Format(Date.Now, "HH:mm:ss"), DT.Rows(0)("Datum"))

        If XtraMessageBox.Show(ml_string(3310, "JESTE LI SIGURNI ?"), ml_string(3359, "ZAKLJUČENJE DOKUMENTA"), MessageBoxButtons.YesNo, System.Windows.Forms.MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.No Then
            Exit Sub
        End If
        Poruka_Radim(False, "", "")
        ' nudGridIndex is reset on both outcomes, so the next grid load does not reselect a stale
        ' row.
        If ZakljuciAmbalazu(nudID.Value, False) = True Then
            Poruka_Radim(True, "", "")
            nudGridIndex.Value = -1
            PrikaziDokument()
        Else
            Poruka_Radim(True, "", "")
            nudGridIndex.Value = -1
            DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(3360, "GREŠKA PRI ZAKLJUČENJU DOKUMENTA !"), ml_string(3340, "DOKUMENT AMBALAŽE"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
        txtEAN.Enabled = True
        cboMT.Focus()
    End Sub

    ''' <summary>
    ''' Clicking a row loads it for editing and disables the EAN box, so the article cannot change
    ''' while an existing row is edited.
    ''' </summary>
    Private Sub dgv_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgv.Click
        If dgv.RowCount = 0 Then Exit Sub
        txtEAN.Enabled = False
        PrikaziStavku()
        ' The index is stored after loading, so the reload that follows a save selects the same
        ' row again.
        nudGridIndex.Value = dgv.SelectedRows(0).Index
    End Sub

    Private Sub dgv_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dgv.KeyDown
        If e.KeyCode = Keys.Delete AndAlso (SmijeDOK_NaBazi(cboMT.SelectedValue, "IZLAZ") = False) Then
            Poruka(ml_string(3327, "DOKUMENT SE NE RADI NA OVOJ BAZI PODATAKA!"))
            Exit Sub
        End If
        If e.KeyCode = Keys.Delete Then
            ' A disabled close button means the document is closed, locked or failed to load, and
            ' in those cases items cannot be deleted.
            If btnZakljuci.Enabled = False Or dgv.RowCount = 0 Then Exit Sub
            If XtraMessageBox.Show(ml_string(3310, "JESTE LI SIGURNI ?"), ml_string(3361, "BRISANJE STAVKE"), MessageBoxButtons.YesNo, System.Windows.Forms.MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.No Then
                Exit Sub
            End If
            Try
                ' One batch deletes the item and moves later items down by one. For example,
                ' deleting item 3 of 5 renumbers 4 and 5 as 3 and 4, keeping numbers contiguous so
                ' PrikaziStavke's last-plus-1 matches the row count plus 1.
                Dim cmdText As String =
                "DELETE FROM AmbalazaS where ID=" & nudID.Value & " and BrStavke=" & dgv.SelectedRows(0).Cells("BrStavke").Value & ";" &
                "UPDATE AmbalazaS set BrStavke=BrStavke-1 where ID=" & nudID.Value & " and BrStavke >" & dgv.SelectedRows(0).Cells("BrStavke").Value
                Dim cmd As New System.Data.SqlClient.SqlCommand(cmdText, myConnection)
                cmd.CommandText = cmdText
                cmd.ExecuteNonQuery()
                nudGridIndex.Value = -1
                PrikaziStavke()
                NovaStavka()
                txtEAN.Focus()
            Catch ex As Exception
                Poruka(ml_string(3362, "GREŠKA PRI BRISANJU ! (") & ex.Message & ")")
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Writes the partner, date and note back to the header of nudID. Quantities and items are not
    ''' touched.
    ''' </summary>
    Private Sub btnUpdateGlave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUpdateGlave.Click
        If (SmijeDOK_NaBazi(cboMT.SelectedValue, "IZLAZ") = False) Then
            Poruka(ml_string(3327, "DOKUMENT SE NE RADI NA OVOJ BAZI PODATAKA!"))
            Exit Sub
        End If

        If (DozvolaOK(354, gUserID, True) = False) Then Exit Sub

        If GetSetting("Bratenex", "OM", "Lorraren", "0") = "0" Then
            If ZBO_Z(cboMT.SelectedValue) = Nothing Then
                Poruka(ml_string(2954, "FISKALNI DAN NIJE OTVOREN !"))
                Exit Sub
            End If
        End If

        Try
            If XtraMessageBox.Show(ml_string(3310, "JESTE LI SIGURNI ?"), ml_string(3363, "AŽURIRANJE ZAGLAVLJA"), MessageBoxButtons.YesNo, System.Windows.Forms.MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.No Then
                Exit Sub
            End If
            Dim cmdText As String
            cmdText = ""
            Dim cmd As New System.Data.SqlClient.SqlCommand(cmdText, myConnection)
            ' The date keeps the picker's day but takes the current time of day, as in the header
            ' insert.
            cmdText = "Update AmbalazaG SET IDPartnera=" & nudIDPartnera.Value & " , Datum='" & Format(dtpDatum.Value, "yyyy-MM-dd ") & Format(Date.Now, "HH:mm:ss") & "' , Napomena='" & Replace(txtNapomena.Text, "'", "''") & "' where ID=" & nudID.Value
            cmd.CommandText = cmdText
            ' Zero affected rows means no header with this ID exists, for example while nudID is
            ' 0.
            If cmd.ExecuteNonQuery() = 0 Then
                DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(3366, "DOKUMENT AMBALAŽE NE POSTOJI"), ml_string(3363, "AŽURIRANJE ZAGLAVLJA"), MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If

            ' Focus moves to the document number and the header is not reloaded, so leaving that
            ' field reloads it.
            nudBroj.Focus()
            Poruka(ml_string(3364, "ZAGLAVLJE DOKUMENTA USPJEŠNO AŽURIRANO"))
        Catch ex As Exception
            DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(3365, "GREŠKA PRI AŽURIRANJU ZAGLAVLJA DOKUMENTA."), ml_string(3355, "AMBALAŽA"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Proposes the next number from ZadnjaAmb. If the query fails, the error is ignored and
    ''' nudBroj keeps its value.
    ''' </summary>
    Private Sub PrikaziBrojDok()
        Try
            nudBroj.Value = ZadnjaAmb() + 1
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Reopens a closed, non-reversed document. Its state is read fresh from the database, not from
    ''' the buttons.
    ''' </summary>
    Private Sub btnOtkljucaj_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOtkljucaj.Click
        If (SmijeDOK_NaBazi(cboMT.SelectedValue, "IZLAZ") = False) Then
            Poruka(ml_string(3327, "DOKUMENT SE NE RADI NA OVOJ BAZI PODATAKA!"))
            Exit Sub
        End If

        Try
            If (DozvolaOK(357, gUserID, True) = False) Then Exit Sub

            If GetSetting("Bratenex", "OM", "Lorraren", "0") = "0" Then
                If ZBO_Z(cboMT.SelectedValue) = Nothing Then
                    Poruka(ml_string(2954, "FISKALNI DAN NIJE OTVOREN !"))
                    Exit Sub
                End If
            End If

            Dim mBr As Long = 0
            Dim dt As System.Data.DataTable = SelectResult("Select Zakljuceno, Storno, DatumZaklj from AmbalazaG where ID=" & nudID.Value, Nothing, True)

            If dt.Rows.Count = 0 Then
                DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(3366, "DOKUMENT AMBALAŽE NE POSTOJI"), ml_string(3367, "OTKLJUČAVANJE DOKUMENTA"), MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If

            ' An open document has nothing to reopen, and a reversed one is refused below.
            If dt.Rows(0)("Zakljuceno") = False Then
                DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(3368, "NE ZAKLJUČENI DOKUMENT AMBALAŽE NE MOŽETE OTKLJUČATI"), ml_string(3367, "OTKLJUČAVANJE DOKUMENTA"), MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If

            If dt.Rows(0)("Storno") = True Then
                DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(3369, "STORNIRANI DOKUMENT AMBALAŽE NE MOŽETE OTKLJUČATI"), ml_string(3367, "OTKLJUČAVANJE DOKUMENTA"), MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If


            If XtraMessageBox.Show(ml_string(3310, "JESTE LI SIGURNI ?"), ml_string(3370, "OTKLJUČAVANJE DOKUMENTA AMBALAŽE"), MessageBoxButtons.YesNo, System.Windows.Forms.MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.No Then
                Exit Sub
            End If

            ' The result of OtkljucajAmbalazu only picks the message. The header is reloaded in
            ' both cases so the buttons match the stored state.
            If OtkljucajAmbalazu(nudID.Value) = True Then
                Poruka(ml_string(3371, "DOKUMENT AMBALAŽE JE USPJEŠNO OTKLJUČAN"))
            Else
                Poruka(ml_string(3372, "DOKUMENT AMBALAŽE NIJE USPJEŠNO OTKLJUČAN"))
            End If
            dt = Nothing
            Dim DT1 As System.Data.DataTable
            DT1 = Nothing
            Dim DT2 As System.Data.DataTable
            DT2 = Nothing
            PrikaziDokument()

        Catch ex As Exception
            DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(3373, "GREŠKA PRI OTKLJUČAVANJU DOKUMENTA"), ml_string(3340, "DOKUMENT AMBALAŽE"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub


    ''' <summary>
    ''' A date in a locked period is replaced by today, and e.Cancel keeps focus in the picker until
    ''' a valid date is entered.
    ''' </summary>
    Private Sub dtpDatum_Validating(sender As Object, e As CancelEventArgs) Handles dtpDatum.Validating
        ' LockPeriod is overwritten from the entered date; the next PrikaziDokument sets it again
        ' from the stored date.
        LockPeriod = modSmartOffice.PostojiLock(dtpDatum.Value, cboMT.SelectedValue)
        If LockPeriod = True Then
            DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(3374, "DATUM JE U ZAKLJUČANOM PERIODU"), ml_string(3375, "PROVJERA ZAKLJUČANOG PERIODA"), MessageBoxButtons.OK, MessageBoxIcon.Information)
            dtpDatum.Value = Date.Now
            e.Cancel = True
        End If
    End Sub

    Private Sub txtEAN_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtEAN.TextChanged

    End Sub

    Private Sub txtNapomenaS_GotFocus(sender As System.Object, e As System.EventArgs) Handles txtNapomenaS.GotFocus
        txtNapomenaS.Select(0, Len(txtNapomenaS.Text))
    End Sub

    Private Sub txtJMJ_GotFocus(sender As System.Object, e As System.EventArgs) Handles txtJMJ.GotFocus
        txtJMJ.SelectAll()
    End Sub

    Private Sub txtNapomenaS_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtNapomenaS.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send(vbTab)
        End If
    End Sub

    Private Sub txtNapomenaS_LostFocus(sender As System.Object, e As System.EventArgs) Handles txtNapomenaS.LostFocus

    End Sub

    Private Sub txtNapomenaS_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtNapomenaS.TextChanged

    End Sub
    Private Sub txtJMJ_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtJMJ.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send(vbTab)
        End If
    End Sub

    Private Sub txtJMJ_LostFocus(sender As System.Object, e As System.EventArgs) Handles txtJMJ.LostFocus

    End Sub

    Private Sub nudKolicinaUlaz_GotFocus(sender As System.Object, e As System.EventArgs) Handles nudKolicinaUlaz.GotFocus
        nudKolicinaUlaz.Select(0, Len(nudKolicinaUlaz.Text))
    End Sub

    Private Sub nudKolicinaUlaz_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles nudKolicinaUlaz.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send(vbTab)
        End If
    End Sub

    Private Sub nudKolicinaUlaz_LostFocus(sender As System.Object, e As System.EventArgs) Handles nudKolicinaUlaz.LostFocus

    End Sub

    Private Sub nudKolicinaIzlaz_GotFocus(sender As System.Object, e As System.EventArgs) Handles nudKolicinaIzlaz.GotFocus
        nudKolicinaIzlaz.Select(0, Len(nudKolicinaIzlaz.Text))
    End Sub
    Private Sub nudKolicinaIzlaz_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles nudKolicinaIzlaz.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send(vbTab)
        End If
    End Sub

    Private Sub nudKolicinaIzlaz_LostFocus(sender As System.Object, e As System.EventArgs) Handles nudKolicinaIzlaz.LostFocus

    End Sub

    Private Sub dgv_CellContentClick(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgv.CellContentClick

    End Sub

    Private Sub cboMT_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cboMT.SelectedIndexChanged

    End Sub

    Private Sub txtPartner_GotFocus(sender As System.Object, e As System.EventArgs) Handles txtPartner.GotFocus
        txtPartner.SelectAll()
    End Sub

    ''' <summary>
    ''' Enter opens the partner search unless the status label shows the reversed or closed text; in
    ''' both cases it then moves on with Tab.
    ''' </summary>
    Private Sub txtPartner_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles txtPartner.KeyDown
        If e.KeyCode = Keys.Enter Then
            If lblStatusDok.Text = ml_string(3336, "DOKUMENT STORNIRAN !") Or lblStatusDok.Text = ml_string(3337, "DOKUMENT ZAKLJUČEN !") Then
                SendKeys.Send(vbTab)
            Else
                PostaviPartnera(True)
                SendKeys.Send(vbTab)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Optionally asks the user for a partner through the search dialog, then shows the name for
    ''' nudIDPartnera within the selected cost center. A partner ID of 0 clears the name; an ID with
    ''' no match leaves the old text.
    ''' </summary>
    Private Sub PostaviPartnera(Optional TraziNovogPartnera As Boolean = False)

        Dim DT As System.Data.DataTable = Nothing

        If TraziNovogPartnera = True Then
            ' The partner search is limited to the selected cost center, like the name lookup
            ' below.
            nudIDPartnera.Value = frmFindKupac.FindPartner(cboMT.SelectedValue, False, False, True, True)
        End If

        If nudIDPartnera.Value <> 0 Then
            DT = SelectResult("SELECT Naziv from AdresarEvidencijski where ID=" & nudIDPartnera.Value & " and MT=" & cboMT.SelectedValue, Nothing, True)
            If DT.Rows.Count > 0 Then
                txtPartner.Text = DT.Rows(0)("Naziv")

            End If
        Else
            txtPartner.Clear()
        End If

    End Sub

    ''' <summary>
    ''' Without a chosen partner, focus is sent back to the partner box and its text cleared, so the
    ''' user stays there until a partner is picked.
    ''' </summary>
    Private Sub txtPartner_LostFocus(sender As System.Object, e As System.EventArgs) Handles txtPartner.LostFocus
        If nudIDPartnera.Value = 0 Then
            txtPartner.Focus()
            txtPartner.Clear()
        Else

        End If


    End Sub

    Private Sub txtPartner_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtPartner.TextChanged

    End Sub

    Private Sub txtJMJ_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtJMJ.TextChanged

    End Sub

    Private Sub GroupBox2_Enter(sender As System.Object, e As System.EventArgs) Handles GroupBox2.Enter

    End Sub

    ''' <summary>
    ''' The year-change prompts in nudGodina_ValueChanged are enabled only from here on, after Load
    ''' has finished setting the initial year.
    ''' </summary>
    Private Sub frmAmbalaza2_Shown(sender As System.Object, e As System.EventArgs) Handles Me.Shown
        mFormLoaded = True

    End Sub

    Private Sub dtpDatum_ValueChanged(sender As System.Object, e As System.EventArgs) Handles dtpDatum.ValueChanged

    End Sub
End Class
