' Lets the user choose a cost centre (MT), a date range and one article, then lists that article's
' production calculation lines from the joined header and detail tables into the grid, and can
' print that grid as a Crystal Reports report. Load fills the MT combo and defaults the range to
' the current month. Pressing Enter in the EAN box resolves an article ID into nudIDArtikla,
' either from the EAN table or from the frmFindPLU search, and PostaviArtikl checks it. btnPrikazi
' queries by that ID, and btnIspis hands the grid's DataTable to the report. A value of 0 in
' nudIDArtikla means no article is chosen.
Imports System.Windows.Forms
Imports Microsoft.VisualBasic
Imports System.Data
Imports DevExpress.XtraEditors

Public Class frmPregledProizvodnihKalkulacija

    Sub New()

        ' This call is required by the designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.

        Me.BackColor = postavi_boje(Me)

        ' Localizer.Active is process-wide, so this swaps the localizer for every DevExpress
        ' editor, not only for this form.
        DevExpress.XtraEditors.Controls.Localizer.Active = New MsgBoxLocalizer

    End Sub

    Private Sub frmPregledProizvodnihKalkulacija_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim aTable As DataTable
        aTable = SelectResult("SELECT MT,NazivMT from MT where Aktivan=1 order by MT", Nothing, True)
        cboMT.DataSource = aTable
        cboMT.DisplayMember = "NazivMT"
        cboMT.ValueMember = "MT"
        ' The default MT comes from a saved setting read with GetSetting; when the setting is
        ' missing, "0" is used, which Val turns into 0.
        cboMT.SelectedValue = CLng(Val(GetSetting("Bratenex", "OM", "DefMT", "0")))
        ' The range spans the whole current month; in a 30-day month it runs from the 1st to the
        ' 30th.
        dtpDatumOd.Value = DateSerial(Now.Year, Now.Month, 1)
        dtpDatumDo.Value = DateSerial(Now.Year, Now.Month, Date.DaysInMonth(DateTime.Now.Year, DateTime.Now.Month))
    End Sub

    Private Sub cboMT_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboMT.GotFocus
        ' Selects all the text on entry, so typing replaces it instead of appending to it.
        cboMT.Select(0, Len(cboMT.Text))
    End Sub

    Private Sub txtEAN_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtEAN.GotFocus
        txtEAN.Select(0, Len(txtEAN.Text))
    End Sub

    Private Sub txtEAN_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtEAN.LostFocus
    End Sub

    Private Sub cboMT_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboMT.KeyDown
        ' Enter moves focus onward as Tab would; both date pickers below do the same.
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send(vbTab)
        End If
    End Sub

    Private Sub cboMT_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboMT.LostFocus
    End Sub

    Private Sub dtpDatumOd_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dtpDatumOd.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send(vbTab)
        End If
    End Sub

    Private Sub dtpDatumDo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dtpDatumDo.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send(vbTab)
        End If
    End Sub

    Private Sub txtEAN_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtEAN.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' The old name is cleared first, so a failed lookup never leaves the previous
            ' article's name showing.
            lblNazivArtikla.Text = ""

            If txtEAN.Text <> "" Then
                Try
                    ' Apostrophes are doubled so the typed code stays inside the SQL string
                    ' literal.
                    Dim aTable As DataTable = SelectResult("Select * from EAN where EAN='" & Replace(txtEAN.Text, "'", "''") & "'", Nothing, True)

                    If aTable.Rows.Count = 0 Then
                        aTable = Nothing
                        Me.nudIDArtikla.Value = 0
                        ' Exits with the ID at 0 and without moving focus, so the user can retype
                        ' the code.
                        Poruka(ml_string(3333, "NEPOSTOJEĆI ARTIKL !!!")) : Exit Sub
                    End If

                    ' If several rows share the code, only the first row's article is used.
                    Me.nudIDArtikla.Value = aTable.Rows(0)("IDArtikla")
                    PostaviArtikl(Me.nudIDArtikla.Value)
                Catch ex As Exception
                    Poruka(ml_string(5110, "GREŠKA PRI ODABIRU ARTIKLA") & vbCrLf & vbCrLf & ex.Message) 'Greška pri odabiru artikla
                End Try
            Else
                ' An empty box opens the search instead, with its filter fields preset before
                ' FindPLU is called on the default instance.
                frmFindPLU.nud0.Value = 3
                frmFindPLU.nud1.Value = 93
                frmFindPLU.nud2.Value = 999
                frmFindPLU.nud3.Value = 999
                frmFindPLU.nud4.Value = 999
                frmFindPLU.nud5.Value = 999

                nudIDArtikla.Value = frmFindPLU.FindPLU(3, 93, 999, 0, 999, 999, 999, 0, False, 999, Nothing)
                ' A returned 0 is treated as no selection and leaves the form unchanged.
                If nudIDArtikla.Value = 0 Then
                    Exit Sub
                End If
                PostaviArtikl(Me.nudIDArtikla.Value)
            End If
            ' This runs after PostaviArtikl returns, whether it accepted or rejected the article.
            btnPrikazi.Focus()
        End If
    End Sub

    ''' <summary>
    ''' The query reads nudIDArtikla.Value, not the ID argument, so the control must already hold
    ''' the ID. Both callers set it before calling.
    ''' </summary>
    Private Sub PostaviArtikl(ByVal ID As Long)
        Dim TmpEanUnesen As Boolean
        Try
            Dim aTable As DataTable = SelectResult("Select * From Artikli where ID=" & Me.nudIDArtikla.Value, Nothing, True)
            ' If no Artikli row exists, Rows(0) throws and the Catch below shows the error.
            Me.lblNazivArtikla.Text = aTable.Rows(0)("Naziv")
            'artikl koji je unesen u poljoprivredi mora biti vrste 3 ili 93 da se on selektira...

            If aTable.Rows(0)("Vrsta") <> 93 And aTable.Rows(0)("Vrsta") <> 3 Then
                ' Only articles whose Vrsta is 3 or 93 are accepted. Anything else resets the ID
                ' to 0 and returns focus to the EAN box.
                XtraMessageBox.Show(ml_string(5111, "ODABRANI ARTIKL NIJE PROIZVODNI !"), ml_string(5112, "PREGLED PROIZVODNIH KALKULACIJA"), MessageBoxButtons.OK, MessageBoxIcon.Information)
                lblNazivArtikla.Text = ""
                Me.nudIDArtikla.Value = 0
                txtEAN.Select(0, 20)
                txtEAN.Focus()
                Exit Sub
            End If
            ' The EAN marked GlavniEAN wins. Otherwise the first row is used: rows (A not main, B
            ' main) give B, and (A, C, neither main) give A. With no EAN rows, the box keeps its
            ' current text.
            TmpEanUnesen = False
            Dim atableEan As DataTable = SelectResult("Select * from EAN where IDArtikla=" & Me.nudIDArtikla.Value, Nothing, True)
            If atableEan.Rows.Count > 0 Then
                For i = 0 To (atableEan.Rows.Count - 1)
                    If atableEan.Rows(i)("GlavniEAN") = True Then
                        Me.txtEAN.Text = atableEan.Rows(i)("EAN")
                        TmpEanUnesen = True
                        Exit For
                    Else
                        TmpEanUnesen = False
                    End If
                Next
                If TmpEanUnesen = False Then
                    Me.txtEAN.Text = atableEan.Rows(0)("EAN")
                End If
            End If
            atableEan = Nothing
            aTable = Nothing
        Catch ex As Exception
            XtraMessageBox.Show(ml_string(5110, "GREŠKA PRI ODABIRU ARTIKLA") & vbCrLf & vbCrLf & ex.Message, ml_string(5112, "PREGLED PROIZVODNIH KALKULACIJA"), MessageBoxButtons.OK, MessageBoxIcon.Error) 'Greška pri odabiru artikla
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' Filters by MT, by article ID and by date, from 00:00:00 on the start day through 23:59:59 on
    ''' the end day. When the ID is 0, the filter is IDArtikla = 0. In the Status CASE, closed and
    ''' not cancelled gives "Zaključeno" plus the closing date in style 104 (dd.mm.yyyy), and open
    ''' gives "Otvoreno". Closed and cancelled gives "Storno" plus the cancel date, and any other
    ''' pair yields NULL. Rows are sorted by Godina ascending and by Broj descending.
    ''' </summary>
    Private Sub btnPrikazi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrikazi.Click
        Try
            Dim dt As DataTable
            dt = SelectResult(" Select KalkG.Godina,KalkG.Broj,KalkG.Datum," &
                              " case when KalkG.Zakljuceno=1 and KalkG.Storno=0 then 'Zaključeno ' + CONVERT(varchar,kalkg.datumzaklj,104)" &
                              " when KalkG.Zakljuceno=0 and KalkG.Storno=0 then 'Otvoreno'" &
                              " when KalkG.Zakljuceno=1 and KalkG.Storno=1 then 'Storno ' + CONVERT(varchar,kalkg.datumstorno,104)" &
                              " end as Status," &
                              " Artikli.Naziv,KalkS.NC,kalks.MarzaP,KalkS.MarzaKn," &
                              " KalkS.VPCInterna,KalkS.VPC," &
                              " KalkS.PDVStopa,KalkS.Ambalaza,KalkS.Trosak,KalkS.EAN" &
                              " from KalkulacijeProizvG KalkG inner join KalkulacijeProizvS KalkS on KalkG.ID = KalkS.ID" &
                              " inner join Artikli on Artikli.ID = KalkS.IDArtikla" &
                              " where KalkG.MT = " & cboMT.SelectedValue & " and KalkG.Datum between '" & Format(dtpDatumOd.Value, "yyyy-MM-dd 00:00:00") & "' and '" & Format(dtpDatumDo.Value, "yyyy-MM-dd 23:59:59") & "'" &
                              " and KalkS.IDArtikla = " & nudIDArtikla.Value &
                              " order by kalkG.Godina, kalkG.Broj desc", Nothing, True)
            ' Each rebinding raises DataBindingComplete, which clears the grid's default
            ' selection.
            dgv.DataSource = dt
        Catch ex As Exception
            XtraMessageBox.Show(ml_string(3615, "GREŠKA PRI PRIKAZU") & vbCrLf & vbCrLf & ex.Message, ml_string(5112, "PREGLED PROIZVODNIH KALKULACIJA"), MessageBoxButtons.OK, MessageBoxIcon.Error) 'Greška pri prikazu
        End Try
    End Sub

    Private Sub dgv_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgv.CellContentClick
    End Sub

    Private Sub dgv_DataBindingComplete(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewBindingCompleteEventArgs) Handles dgv.DataBindingComplete
        dgv.ClearSelection()
    End Sub

    Private Sub txtEAN_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtEAN.TextChanged
    End Sub

    Private Sub btnOdustani_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOdustani.Click
        Me.Close()
    End Sub

    Private Sub btnIspis_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnIspis.Click
        ' An empty grid stops printing before the wait message is shown.
        If dgv.RowCount = 0 Then Poruka(ml_string(5113, "NEMA PODATAKA ZA ISPIS")) : Application.DoEvents() : Exit Sub

        Try
            ' The DoEvents call lets the wait message paint before the report is built. Errors
            ' from this step are ignored.
            poruka_radim(False, "", "")
            Application.DoEvents()
        Catch ex As Exception

        End Try
        Try
            Dim rpt As New rptPregledProizvodnihKalkulacija
            ' The report uses the DataTable from the last Show query, while the heading parameters
            ' below read the current controls. If the filters change after Show, the heading and
            ' the rows can differ.
            rpt.SetDataSource(dgv.DataSource)
            frmCR.CrystalReportViewer1.ReportSource = rpt
            rpt.SetParameterValue("mMT", ml_string(55, "Mjesto troška:"))
            rpt.SetParameterValue("mPeriod", ml_string(417, "Period:"))
            rpt.SetParameterValue("mArtikl", ml_string(170, "Artikl:"))
            rpt.SetParameterValue("mGodina", ml_string(705, "Godina"))
            rpt.SetParameterValue("mBroj", ml_string(443, "Broj"))
            rpt.SetParameterValue("mDatum", ml_string(445, "Datum"))
            rpt.SetParameterValue("mStatusDokumenta", ml_string(6623, "Status dokumenta"))
            rpt.SetParameterValue("mNC", ml_string(117, "NC"))
            rpt.SetParameterValue("mMarza", ml_string(1033, "Marža %"))
            rpt.SetParameterValue("mMarzaIznos", ml_string(2216, "Marža iznos"))
            rpt.SetParameterValue("mVPCInterna", ml_string(1035, "VPC Interna"))
            rpt.SetParameterValue("mVPC", ml_string(1036, "VPC"))
            rpt.SetParameterValue("mPDVStopa", ml_string(6624, "PDV Stopa %"))
            rpt.SetParameterValue("mAmbalaza", ml_string(90, "Ambalaža"))
            ' Company details come from module-level variables, and every caption goes through
            ' ml_string with its default text.
            rpt.SetParameterValue("NaslovDokumenta", ml_string(5112, "PREGLED PROIZVODNIH KALKULACIJA"))
            rpt.SetParameterValue("NazivKorisnika", mNazivKorisnika)
            rpt.SetParameterValue("AdresaKorisnika", mAdresaKorisnika)
            rpt.SetParameterValue("Tel", mTelefon)
            rpt.SetParameterValue("Fax", mFax)
            rpt.SetParameterValue("Ziro", mZiro)
            rpt.SetParameterValue("MB", mOIB)
            rpt.SetParameterValue("mTel", ml_string(89, "Telefon:"))
            rpt.SetParameterValue("mFax", ml_string(23, "Fax:"))
            rpt.SetParameterValue("mZiro", ml_string(1298, "Žiro račun:"))
            rpt.SetParameterValue("mMB", ml_string(15, "OIB:"))
            rpt.SetParameterValue("MT", cboMT.Text)
            rpt.SetParameterValue("DatumOd", Format(dtpDatumOd.Value, "dd.MM.yyyy"))
            rpt.SetParameterValue("DatumDo", Format(dtpDatumDo.Value, "dd.MM.yyyy"))
            ' ", EAN: " and the code are added only when the EAN box is not empty.
            rpt.SetParameterValue("NazivArtikla", lblNazivArtikla.Text & IIf(Len(txtEAN.Text) > 0, ", EAN: " & txtEAN.Text, ""))
            ' The footer holds the major.minor.build version, the machine name, the user name and
            ' the time of printing.
            rpt.SetParameterValue("rptInfo", ml_string(3339, " SmartOffice Ver:") & My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor & "." & My.Application.Info.Version.Build & ", " & My.Computer.Name & ", " & My.User.Name & ", " & Format(Date.Now, "dd.MM.yyyy HH:mm:ss"))
            frmCR.WindowState = FormWindowState.Maximized

            frmCR.Show()
            ' Both this path and the Catch call poruka_radim(True), which pairs with the earlier
            ' False call.
            poruka_radim(True, "", "")
        Catch ex As Exception
            poruka_radim(True, "", "")
            XtraMessageBox.Show(ml_string(3615, "GREŠKA PRI PRIKAZU") & vbCrLf & vbCrLf & ex.Message, ml_string(5112, "PREGLED PROIZVODNIH KALKULACIJA"), MessageBoxButtons.OK, MessageBoxIcon.Error) 'Greška pri prikazu
        End Try
    End Sub

End Class
