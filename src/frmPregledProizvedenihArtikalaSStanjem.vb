' A WinForms report screen for production quantities with stock. The user picks a cost center, a
' date range, and either one article or all articles. Load fills the cost-center list and defaults
' the range to the current month. Entering an EAN, or leaving it empty to open a search dialog,
' stores the article ID in nudIDArtikla through PostaviArtikl. Prikaži sends those filters to a
' stored procedure and binds the rows to the grid. Ispis builds a Crystal report from the grid's
' current DataSource, so it depends on Prikaži having run first.
Imports System.Data.SqlClient
Imports DevExpress.XtraEditors

Public Class frmPregledProizvedenihArtikalaSStanjem

    Private Sub frmPregledProizvedenihArtikalaSStanjem_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim dt As DataTable

        ' Only active cost centers are listed, ordered by code. The default selection comes from a
        ' saved registry setting, and Val turns a missing or non-numeric value into 0.
        dt = SelectResult("SELECT MT,NazivMT from MT where Aktivan=1 order by MT", Nothing, True)
        cboMT.DataSource = dt
        cboMT.DisplayMember = "NazivMT"
        cboMT.ValueMember = "MT"
        cboMT.SelectedValue = CLng(Val(GetSetting("Bratenex", "OM", "DefMT", "0")))

        ' The range defaults to the whole current month. For a 30-day month the end is day 30, and
        ' appending 23:59:59 keeps the last day's entries in range.
        dtpDatumOd.Value = DateSerial(Now.Year, Now.Month, 1)
        dtpDatumDo.Value = CStr(DateSerial(Now.Year, Now.Month, Date.DaysInMonth(Now.Year, Now.Month))) + " 23:59:59"
    End Sub

    Private Sub cboMT_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboMT.GotFocus
        ' Selects all of the text so that typing replaces the current choice.
        cboMT.Select(0, Len(cboMT.Text))
    End Sub

    Private Sub cboMT_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboMT.KeyDown
        If (e.KeyCode = Keys.Enter) Then
            ' Enter moves focus to the next control, the same way Tab does.
            SendKeys.Send(vbTab)
        End If
    End Sub

    Private Sub cboMT_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboMT.LostFocus
    End Sub

    Private Sub cboMT_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboMT.SelectedIndexChanged
    End Sub

    Private Sub txtEAN_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtEAN.GotFocus
        txtEAN.SelectAll()
    End Sub

    Private Sub txtEAN_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtEAN.KeyDown

        If e.KeyCode = Keys.Enter Then
            ' The old name is cleared first so it does not stay on screen when the lookup fails.
            lblNazivArtikla.Text = ""

            If txtEAN.Text <> "" Then
                Try
                    Dim dt As DataTable
                    ' Apostrophes are doubled so an EAN that contains one stays inside the SQL
                    ' string literal.
                    dt = SelectResult("Select * from EAN where EAN='" + txtEAN.Text.Replace("'", "''") + "'", Nothing, True)

                    ' An unknown EAN sets the ID to 0, so a later Prikaži runs with 0 rather than
                    ' the previously chosen article.
                    If dt.Rows.Count = 0 Then
                        dt = Nothing
                        nudIDArtikla.Value = 0
                        Poruka(ml_string(3333, "NEPOSTOJEĆI ARTIKL !!!"))
                        Exit Sub
                    Else
                        ' When several rows match, the first one supplies the article ID.
                        nudIDArtikla.Value = dt.Rows(0).Item("IDArtikla")
                    End If

                    PostaviArtikl(nudIDArtikla.Value)

                Catch ex As Exception
                    Poruka(ml_string(3334, "GREŠKA - ") + ex.Message)
                End Try
            Else
                ' An empty field opens the article search dialog instead. A returned 0 means
                ' nothing was chosen and ends the handling.
                frmFindPLU.nud0.Value = 3
                frmFindPLU.nud1.Value = 93
                frmFindPLU.nud2.Value = 999
                frmFindPLU.nud3.Value = 999
                frmFindPLU.nud4.Value = 999
                frmFindPLU.nud5.Value = 999
                nudIDArtikla.Value = frmFindPLU.FindPLU(3, 93, 999, 0, 999, 999, 999, 0, False, 999, Nothing)

                If nudIDArtikla.Value = 0 Then Exit Sub
                PostaviArtikl(nudIDArtikla.Value)

            End If 'If txtEAN.Text <> "" Then

        End If

    End Sub

    ''' <summary>
    ''' Reads the article from nudIDArtikla.Value; both callers set it before calling and pass the
    ''' same value as ID. Any exception, including an ID with no row, ends in the error message.
    ''' </summary>
    Private Sub PostaviArtikl(ByVal ID As Int64)
        Try
            Dim dt As DataTable
            dt = SelectResult("Select * From Artikli where ID=" + CStr(nudIDArtikla.Value), Nothing, True)
            lblNazivArtikla.Text = dt.Rows(0).Item("Naziv")

            ' Only Vrsta equal to 3 is accepted. Any other value clears the name and the ID and
            ' puts focus back in the EAN field for a new entry.
            If dt.Rows(0).Item("Vrsta") <> 3 Then
                XtraMessageBox.Show(ml_string(5105, "ODABRANI ARTIKL NIJE PROIZVODNI ARTIKL !"), ml_string(5106, "PREGLED PROIZVEDENIH ARTIKALA"), MessageBoxButtons.OK, MessageBoxIcon.Information)
                lblNazivArtikla.Text = ""
                nudIDArtikla.Value = 0
                txtEAN.SelectAll()
                txtEAN.Focus()
                Exit Sub
            End If

            'SAMO AKO JE UNEN ARTIKL, TAD PUNI================================================================================
            Dim Pronadjen As Boolean = False
            ' Replaces the typed text with the article's main EAN, or with its first EAN if none
            ' is flagged GlavniEAN. If the article has no EAN rows, the field is left unchanged.
            dt = SelectResult("Select * from EAN where IDArtikla=" + CStr(nudIDArtikla.Value), Nothing, True)

            If dt.Rows.Count > 0 Then

                For i As Integer = 0 To dt.Rows.Count - 1
                    If dt.Rows(i).Item("GlavniEAN") = True Then
                        txtEAN.Text = dt.Rows(i).Item("EAN")
                        Pronadjen = True
                        Exit For
                    Else
                        Pronadjen = False
                    End If
                Next

                If Pronadjen = False Then
                    txtEAN.Text = dt.Rows(0).Item("EAN")
                End If
                '=================================================================================================================

            End If

            dt = Nothing
            dt = Nothing

        Catch ex As Exception
            Poruka(ml_string(3334, "GREŠKA - ") + ex.Message)
        End Try
    End Sub

    Private Sub txtEAN_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtEAN.LostFocus
    End Sub

    Private Sub chkSviArtikli_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkSviArtikli.CheckedChanged
        ' Checking the box forces ID 0 and locks the EAN field. Unchecking it only unlocks the
        ' field, and since both paths clear the text and the name, an article must be chosen
        ' again.
        If chkSviArtikli.Checked = True Then
            txtEAN.Enabled = False
            nudIDArtikla.Value = 0
        Else
            txtEAN.Enabled = True
        End If

        txtEAN.Clear()
        lblNazivArtikla.Text = ""
    End Sub

    Private Sub dtpDatumOd_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dtpDatumOd.KeyDown
        If (e.KeyCode = Keys.Enter) Then
            SendKeys.Send(vbTab)
        End If
    End Sub

    Private Sub dtpDatumOd_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpDatumOd.ValueChanged
    End Sub

    Private Sub dtpDatumDo_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dtpDatumDo.KeyDown
        If (e.KeyCode = Keys.Enter) Then
            SendKeys.Send(vbTab)
        End If
    End Sub

    Private Sub btnOdustani_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOdustani.Click
        Me.Close()
    End Sub

    Private Sub btnPrikazi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrikazi.Click
        ' poruka_radim is called with False before the work and with True on both the success path
        ' and the error path. DoEvents lets the form repaint before the blocking database call.
        poruka_radim(False, "", "")
        Application.DoEvents()

        Dim cmd As New SqlCommand("", myConnection)
        cmd.CommandTimeout = 0

        Try
            Dim parameters(3) As SqlParameter
            Dim cmdObjektParametara As New SqlCommand
            parameters(0) = New SqlParameter("@MT", SqlDbType.Int)
            parameters(0).Value = cboMT.SelectedValue

            parameters(1) = New SqlParameter("@dateStart", SqlDbType.DateTime)
            ' Only the date part of each picker is used. For example, 2024-03-05 14:10 becomes
            ' 2024-03-05 00:00:00 as the start, and the end always becomes 23:59:59 of its day.
            parameters(1).Value = Format(dtpDatumOd.Value, "yyyy-MM-dd 00:00:00")

            parameters(2) = New SqlParameter("@dateEnd", SqlDbType.DateTime)
            parameters(2).Value = Format(dtpDatumDo.Value, "yyyy-MM-dd 23:59:59")

            parameters(3) = New SqlParameter("@IDArtikla", SqlDbType.BigInt)
            ' When all articles are wanted, 0 is sent. Otherwise the chosen ID is sent, which is
            ' also 0 if no valid article was accepted.
            parameters(3).Value = IIf(chkSviArtikli.Checked = True, 0, nudIDArtikla.Value)

            Dim dt As DataTable = Nothing
            ' The returned table becomes the grid's data, and Ispis later reuses that same table.
            dt = SelectFromSP("PregledProizvodnje_MSI_VPR", parameters, Nothing)

            dgv.DataSource = dt
            poruka_radim(True, "", "")

        Catch ex As Exception
            poruka_radim(True, "", "")
            XtraMessageBox.Show(ml_string(5109, "GREŠKA PRI PRIKAZU PROIZVEDENIH ARTIKALA") + vbNewLine + vbNewLine + ex.Message, ml_string(5108, "PREGLED PROIZVODNJE"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    Private Sub btnIspis_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnIspis.Click
        Try
            poruka_radim(False, "", "")
            Application.DoEvents()
        Catch ex As Exception
        End Try

        Try
            Dim rpt As New rptPregledProizvodnjeSStanjem
            ' The report reads the grid's current DataSource, so it prints what Prikaži last
            ' loaded, even if the filters were changed afterward.
            rpt.SetDataSource(dgv.DataSource)

            frmCR.CrystalReportViewer1.ReportSource = rpt

            ' Every caption is passed through ml_string, with the shown text as the fallback.
            rpt.SetParameterValue("mMT", ml_string(55, "Mjesto troška:"))
            rpt.SetParameterValue("mPeriod", ml_string(417, "Period:"))
            rpt.SetParameterValue("mNazivArtikla", ml_string(120, "Naziv artikla"))
            rpt.SetParameterValue("mProizvedenaKolicina", ml_string(6621, "Proizvedena količina"))
            rpt.SetParameterValue("mStanjeNaDatumOd", ml_string(2212, "Stanje na datum od"))
            rpt.SetParameterValue("mMSI", ml_string(2062, "MSI"))
            rpt.SetParameterValue("mVPR", ml_string(2213, "VPR"))
            rpt.SetParameterValue("mStanjeNaDatumDo", ml_string(2214, "Stanje na datum do"))
            rpt.SetParameterValue("mRazlika", ml_string(1512, "Razlika"))
            rpt.SetParameterValue("mUkupno", ml_string(2220, "Ukupno:"))
            rpt.SetParameterValue("NaslovDokumenta", ml_string(6622, "PREGLED PROIZVEDENIH ARTIKALA S STANJEM"))

            ' The company header comes from module-level values, and each label next to it is
            ' localized separately.
            rpt.SetParameterValue("NazivKorisnika", mNazivKorisnika)
            rpt.SetParameterValue("AdresaKorisnika", mAdresaKorisnika)
            rpt.SetParameterValue("Tel", mTelefon)
            rpt.SetParameterValue("Fax", mFax)
            rpt.SetParameterValue("Ziro", mZiro)
            rpt.SetParameterValue("MB", mMB)
            rpt.SetParameterValue("OIB", mOIB)
            rpt.SetParameterValue("mTel", ml_string(89, "Telefon:"))
            rpt.SetParameterValue("mFax", ml_string(23, "Fax:"))
            rpt.SetParameterValue("mZiro", ml_string(1298, "Žiro račun:"))
            rpt.SetParameterValue("mMB", ml_string(3393, "MB:"))
            rpt.SetParameterValue("mOIB", ml_string(15, "OIB:"))

            rpt.SetParameterValue("MT", cboMT.Text)
            ' The article caption shows "all articles" or the name from the label. The label is
            ' empty when no article was accepted.
            rpt.SetParameterValue("Artikl", IIf(chkSviArtikli.Checked = True, ml_string(420, "SVI ARTIKLI"), lblNazivArtikla.Text))

            rpt.SetParameterValue("DatumOd", dtpDatumOd.Value)
            rpt.SetParameterValue("DatumDo", dtpDatumDo.Value)
            ' The footer combines the application version, the machine name, the user name, and
            ' the print time formatted as dd.MM.yyyy HH:mm:ss.
            rpt.SetParameterValue("rptInfo", ml_string(3339, " SmartOffice Ver:") + My.Application.Info.Version.Major.ToString & "." & My.Application.Info.Version.Minor.ToString & "." & My.Application.Info.Version.Build.ToString & ", " + My.Computer.Name + ", " + My.User.Name + ", " + Format(Date.Now, "dd.MM.yyyy HH:mm:ss"))

            frmCR.WindowState = FormWindowState.Maximized
            frmCR.Show()
            poruka_radim(True, "", "")
        Catch ex As Exception
            poruka_radim(True, "", "")
            Poruka(ml_string(3334, "GREŠKA - ") + ex.Message)
        End Try
    End Sub

    Sub New()
        InitializeComponent()
        ' Sets the form color from postavi_boje after the controls exist, then swaps in the
        ' message-box localizer for DevExpress dialogs.
        Me.BackColor = postavi_boje(Me)
        DevExpress.XtraEditors.Controls.Localizer.Active = New MsgBoxLocalizer()
    End Sub
End Class
