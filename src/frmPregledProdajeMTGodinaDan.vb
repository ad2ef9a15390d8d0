' Builds a per-month summary of retail sales and write-offs for each cost centre and article,
' shows it in a grid, and can print it as a report or export it to Excel. Load fills the
' cost-centre combo and sets the period to the current month. btnPrikazi runs one SQL query from
' the combo, the dates and the sort choice, and binds the result to dgv. Printing and export both
' read dgv.DataSource, so they show whatever the last display produced. The EAN box, the search
' dialog and PostaviArtikl fill nudIDArtikla and lblNazivArtikla with a chosen article.
Imports SmartOffice
Public Class frmPregledProdajeMTGodinaDan

    ''' <summary>
    ''' Applies the shared colour scheme and switches DevExpress dialogs to the localized message
    ''' texts before the form is shown.
    ''' </summary>
    Public Sub New()

        InitializeComponent()

        Me.BackColor = mod_style.postavi_boje(Me)
        DevExpress.XtraEditors.Controls.Localizer.Active = New MsgBoxLocalizer()

    End Sub

    Private Sub btnOdustani_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOdustani.Click

        Me.Close()

    End Sub

    Private Sub frmPregledProdajeMenuArtikala_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        Dim dt As DataTable
        ' UNION adds two pseudo rows to the active cost centres: -1 for all centres and 0 for
        ' groups. Plain UNION removes duplicates, so each pseudo row appears once even though it
        ' is selected once per MT row. If the MT table is empty, the pseudo rows are missing too.
        ' Sorting by MT puts -1 first, then 0, then the real codes.
        dt = modSmartOffice.SelectResult("SELECT MT,NazivMT from MT where Aktivan=1 UNION SELECT -1 as MT, 'SVA MJESTA TROŠKA' as NazivMT from MT UNION SELECT 0 as MT, 'GRUPE MJESTA TROŠKA' as NazivMT from MT order by MT", Nothing, True)
        cboMT.DataSource = dt
        cboMT.DisplayMember = "NazivMT"
        cboMT.ValueMember = "MT"

        ' The period runs from the first day of the current month to its last day at 23:59:59, so
        ' the whole last day is included. In a 30-day month it ends on day 30 at 23:59:59.
        dtpDatumOd.Value = DateSerial(Date.Now.Year, Date.Now.Month, 1)
        ' The date is turned into a string and the time is appended. The picker then converts the
        ' text back, so parsing follows the current culture's date format.
        dtpDatumDo.Value = CStr(DateSerial(Date.Now.Year, Date.Now.Month, Date.DaysInMonth(Date.Now.Year, Date.Now.Month))) & " 23:59:59"

    End Sub

    Private Sub cboMT_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboMT.GotFocus

        ' Selecting all text on focus lets typing replace the current entry.
        cboMT.Select(0, Len(cboMT.Text))

    End Sub

    Private Sub cboMT_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboMT.KeyDown

        If e.KeyCode = Keys.Enter Then
            ' Enter acts like Tab and moves focus to the next control. The date pickers use the
            ' same keyboard flow.
            SendKeys.Send(vbTab)
        End If

    End Sub

    Private Sub cboMT_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboMT.LostFocus

    End Sub

    Private Sub cboMT_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboMT.SelectedIndexChanged

    End Sub

    Private Sub txtEAN_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtEAN.GotFocus

        txtEAN.Select(0, Len(txtEAN.Text))

    End Sub

    Private Sub txtEAN_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtEAN.KeyDown

        If e.KeyCode = Keys.Enter Then

            ' The name is cleared first so a failed or cancelled lookup leaves no stale article
            ' name.
            lblNazivArtikla.Text = ""

            If txtEAN.Text <> "" Then

                Try

                    Dim dt As DataTable
                    ' Single quotes are doubled so the typed code stays inside the SQL string
                    ' literal.
                    dt = modSmartOffice.SelectResult("Select * from EAN where EAN='" & txtEAN.Text.Replace("'", "''") & "'", Nothing, True)

                    If dt.Rows.Count = 0 Then
                        dt = Nothing
                        modSmartOffice.Poruka(MLString.ml_string(3333, "NEPOSTOJEĆI ARTIKL !!!"))
                        Exit Sub
                    End If

                    ' If several EAN rows matched, the article ID comes from the first one.
                    nudIDArtikla.Value = CDec(dt.Rows(0)("IDArtikla"))
                    PostaviArtikl(nudIDArtikla.Value)

                Catch ex As Exception
                    modSmartOffice.Poruka(MLString.ml_string(3334, "GREŠKA - ") & ex.Message)
                End Try

            Else

                ' With an empty box, the search dialog opens with these preset filters. FindPLU
                ' returns the chosen article ID, and 0 is treated as no selection.
                frmFindPLU.nud0.Value = 0
                frmFindPLU.nud1.Value = 999
                frmFindPLU.nud2.Value = 999
                frmFindPLU.nud3.Value = 999
                frmFindPLU.nud4.Value = 999
                frmFindPLU.nud5.Value = 999

                nudIDArtikla.Value = frmFindPLU.FindPLU(4, 999, 999, 0, 999, 999, 999, 0, False, 999, Nothing)

                If nudIDArtikla.Value = 0 Then Exit Sub

                PostaviArtikl(nudIDArtikla.Value)

            End If

        End If
    End Sub

    ''' <summary>
    ''' Loads the article by nudIDArtikla.Value. Both callers set that field to the same value they
    ''' pass as ID. If no row is found, Rows(0) throws, and the Catch below shows the error.
    ''' </summary>
    Private Sub PostaviArtikl(ByVal ID As Int64)

        Try

            Dim dt As DataTable
            dt = modSmartOffice.SelectResult("Select * From Artikli where ID=" & nudIDArtikla.Value, Nothing, True)

            lblNazivArtikla.Text = dt.Rows(0)("Naziv")

            ' A non-zero Vrsta means the article is not a sales article. The name is cleared and
            ' focus returns to the EAN box so the user can enter another code.
            If dt.Rows(0)("Vrsta") <> 0 Then
                DevExpress.XtraEditors.XtraMessageBox.Show(MLString.ml_string(5098, "ODABRANI ARTIKL NIJE PRODAJNI ARTIKAL !"), MLString.ml_string(5099, "PREGLED PRODAJE ARTIKALA "), MessageBoxButtons.OK, MessageBoxIcon.Information)
                lblNazivArtikla.Text = ""
                txtEAN.Select(0, 20)
                txtEAN.Focus()
                Exit Sub
            End If

            Dim flg As Boolean = False
            Dim dt2 As DataTable
            dt2 = modSmartOffice.SelectResult("Select * from EAN where IDArtikla=" & nudIDArtikla.Value, Nothing, True)

            ' Shows the article's main EAN, or the first EAN if none is marked main. For rows A
            ' (not main) and B (main), B is shown; with only non-main rows, A is shown.
            If dt2.Rows.Count > 0 Then
                For i As Integer = 0 To dt2.Rows.Count - 1
                    If dt2.Rows(i)("GlavniEAN") = True Then
                        txtEAN.Text = dt2.Rows(i)("EAN")
                        flg = True
                        Exit For
                    Else
                        flg = False
                    End If
                Next
                If flg = False Then txtEAN.Text = dt2.Rows(0)("EAN")
            End If
            dt2 = Nothing

            dt = Nothing

        Catch ex As Exception

            modSmartOffice.Poruka(MLString.ml_string(3334, "GREŠKA - ") & ex.Message)

        End Try

    End Sub

    Private Sub txtEAN_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtEAN.LostFocus

    End Sub

    Private Sub dtpDatumOd_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dtpDatumOd.KeyDown

        If (e.KeyCode = Keys.Enter) Then
            SendKeys.Send(vbTab)
        End If

    End Sub

    Private Sub dtpDatumDo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dtpDatumDo.KeyDown
        If (e.KeyCode = Keys.Enter) Then
            SendKeys.Send(vbTab)
        End If

    End Sub

    Private Sub chkSviArtikli_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkSviArtikli.CheckedChanged

        ' Ticking the box disables EAN entry. Either way the entry and the name are cleared, so no
        ' single article stays selected.
        If chkSviArtikli.Checked = True Then
            txtEAN.Enabled = False
        Else
            txtEAN.Enabled = True
        End If

        txtEAN.Clear()
        lblNazivArtikla.Text = ""

    End Sub

    Private Sub btnPrikazi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrikazi.Click

        ' X stacks two per-key aggregates: sales from MPRStavke/MPRGlava and write-offs from
        ' OtpisS/OtpisG. The key is cost centre, article, year and month. The write-off branch
        ' only counts closed (Zakljuceno=1), non-cancelled (Storno=0) documents and puts zeros in
        ' the sales columns, while the sales branch puts zero in Otpis. The outer GROUP BY merges
        ' the two branches into one row per key. MAX does this because each branch gives at most
        ' one row per key.
        Dim dt As DataTable = Nothing

        Try

            ' MPV applies the item discount and then the header discount: 2 × 10.00 with 10% and
            ' 5% gives 20 × 0.9 × 0.95 = 17.10. Taxes are summed per item in a subquery first, so
            ' an item with several tax rows is not counted twice. PRIHOD is MPV minus tax, and RUC
            ' is PRIHOD minus NBV: 17.10 − 3.42 − 10.00 = 3.68. A cost centre of -1 turns off the
            ' MT filter. BETWEEN includes both ends of the period. rbSort1 orders months before
            ' articles, otherwise articles come before months.
            dt = modSmartOffice.SelectResult("SELECT x.mt,MAX(m.NazivMT) NazivMT,MAX(m.IDMTVanjski) IDMTVanjski,MAX(a.VanjskiID) VanjskiID,MAX(a.Naziv)+'/'+MAX(a.StraniNaziv) Naziv ,x.godina,x.mjesec,MAX(x.kolicina) kolicina,MAX(x.nbv) nbv,MAX(x.mpv) mpv,MAX(x.porez) porez,CAST(MAX(x.MPV)-MAX(x.porez) AS DECIMAL(18,2)) PRIHOD, CAST(MAX(x.MPV)-MAX(x.porez)-MAX(x.NBV) AS DECIMAL (18,2)) RUC,MAX(CAST(x.otpis AS DECIMAL(18,2))) otpis,MAX(o.ID) odjel,MAX(o.Naziv) OdjelNaziv,MAX(o.VanjskiID) OdjelVanjskiID FROM ( SELECT rg.mt,rs.IDArtikla,YEAR(rg.datum) godina,MONTH(rg.Datum) mjesec,CAST(SUM(rs.kolicina) AS DECIMAL(18,3)) kolicina,0 Otpis, CAST (SUM(kolicina*nc) AS DECIMAL(18,2)) NBV,CAST(SUM(rs.Kolicina*rs.mpc*(1-(rs.Popust/100))*(1-(rg.Popust/100))) AS DECIMAL(18,2)) MPV,CAST(SUM(por.porez) AS DECIMAL(18,2)) porez FROM dbo.MPRStavke rs LEFT JOIN dbo.MPRGlava rg ON rs.id=rg.ID LEFT JOIN (SELECT id,BrStavke,SUM(IznosPoreza) porez FROM dbo.MPRPorezi GROUP BY id,brstavke) por ON rs.id=por.id and rs.brstavke=por.brstavke WHERE (RG.MT=" & cboMT.SelectedValue & " OR " & cboMT.SelectedValue & " =-1) AND rg.Datum BETWEEN '" & Format(dtpDatumOd.Value, "yyyy-MM-dd HH:mm:ss") & "' and '" & Format(dtpDatumDo.Value, "yyyy-MM-dd HH:mm:ss") & "' " _
                                           & "GROUP BY rg.mt,rs.IDArtikla,YEAR(rg.datum),MONTH(rg.Datum) " _
                                           & "UNION ALL  " _
                                           & "SELECT rg.mt,rs.IDArtikla,YEAR(rg.datum) godina,MONTH(rg.Datum) mjesec,0 kolicina, CAST(SUM(rs.kolicina) AS DECIMAL(18,3)) Otpis, " _
                                           & "0 NBV,0 MPV,0 porez " _
                                           & "FROM dbo.OtpisS rs " _
                                           & "LEFT JOIN dbo.OtpisG rg ON rs.IDGlave=rg.ID " _
                                           & "WHERE (RG.MT=" & cboMT.SelectedValue & " OR " & cboMT.SelectedValue & " =-1) AND rg.Datum BETWEEN '" & Format(dtpDatumOd.Value, "yyyy-MM-dd HH:mm:ss") & "' and '" & Format(dtpDatumDo.Value, "yyyy-MM-dd HH:mm:ss") & "' AND rg.Zakljuceno=1 AND rg.Storno=0 " _
                                           & "GROUP BY rg.mt,rs.IDArtikla,YEAR(rg.datum),MONTH(rg.Datum) " _
                                           & ") X " _
                                           & "LEFT JOIN dbo.Artikli a ON x.IDArtikla=a.id " _
                                           & "LEFT JOIN mt m ON x.mt=m.mt " _
                                           & "LEFT JOIN dbo.Odjeli o ON a.Odjel=o.id " _
                                           & "GROUP BY x.mt,x.IDArtikla,x.godina,x.mjesec " _
                                           & If(rbSort1.Checked, "ORDER BY x.mt,x.godina,x.mjesec,x.IDArtikla", "ORDER BY x.mt,x.godina,x.IDArtikla,x.mjesec"), Nothing, True)

            dgv.DataSource = dt
            ' Clears the grid's default first-row highlight after binding.
            dgv.ClearSelection()

        Catch ex As Exception

            ' Query or binding errors are shown in a message box and do not close the form.
            DevExpress.XtraEditors.XtraMessageBox.Show(MLString.ml_string(3303, "GREŠKA PRI PRIKAZU !") & vbCrLf & ex.Message, MLString.ml_string(5100, "PREGLED PRODAJE MT Godina Mjesec"), MessageBoxButtons.OK, MessageBoxIcon.Error)

        End Try

    End Sub

    Private Sub txtEAN_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtEAN.TextChanged

    End Sub

    Private Sub btnIspis_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnIspis.Click

        Try
            ' DoEvents lets the form repaint after poruka_radim before the report is built. Any
            ' failure here is ignored so printing still goes ahead.
            poruka_radim(False, "", "")
            Application.DoEvents()
        Catch ex As Exception
        End Try

        Try

            Dim rpt As New rptPregledProdajeMTGodinaMjesec()
            ' The report uses the same DataTable as the grid, so its columns must match the names
            ' produced by the display query.
            rpt.SetDataSource(dgv.DataSource)
            frmCR.CrystalReportViewer1.ReportSource = rpt
            ' Captions come from ml_string, with the given text as the default, so the report
            ' follows the selected interface language.
            rpt.SetParameterValue("mMT", MLString.ml_string(55, "Mjesto troška:"))
            rpt.SetParameterValue("mPeriod", MLString.ml_string(417, "Period:"))
            rpt.SetParameterValue("mNazivMT", MLString.ml_string(142, "Naziv MT"))
            rpt.SetParameterValue("mGodina", MLString.ml_string(705, "Godina"))
            rpt.SetParameterValue("mMJ", MLString.ml_string(6610, "Mj"))
            rpt.SetParameterValue("mNazivProdajnogArtikla", MLString.ml_string(3247, "Naziv prodajnog artikla"))
            rpt.SetParameterValue("mKolicina", MLString.ml_string(446, "Količina"))
            rpt.SetParameterValue("mNBV", MLString.ml_string(3235, "NBV"))
            rpt.SetParameterValue("mMPV", MLString.ml_string(472, "MPV"))
            rpt.SetParameterValue("mPorez", MLString.ml_string(634, "Porez"))
            rpt.SetParameterValue("mPrihod", MLString.ml_string(6611, "PRIHOD"))
            rpt.SetParameterValue("mRuc", MLString.ml_string(2117, "RUC"))
            rpt.SetParameterValue("mOtpis", MLString.ml_string(580, "Otpis"))
            rpt.SetParameterValue("mOdjel", MLString.ml_string(63, "Odjel"))
            rpt.SetParameterValue("mUkupno", MLString.ml_string(6612, "UKUPNO :"))
            rpt.SetParameterValue("NaslovDokumenta", MLString.ml_string(6613, "PREGLED PRODAJE GODINA/MJESEC"))

            ' Company header details are read from module-level fields.
            rpt.SetParameterValue("NazivKorisnika", mNazivKorisnika)
            rpt.SetParameterValue("AdresaKorisnika", mAdresaKorisnika)

            rpt.SetParameterValue("Tel", mTelefon)
            rpt.SetParameterValue("Fax", mFax)
            rpt.SetParameterValue("Ziro", mZiro)
            rpt.SetParameterValue("MB", mMB)
            rpt.SetParameterValue("OIB", mOIB)

            rpt.SetParameterValue("mTel", MLString.ml_string(89, "Telefon:"))
            rpt.SetParameterValue("mFax", MLString.ml_string(23, "Fax:"))
            rpt.SetParameterValue("mZiro", MLString.ml_string(1298, "Žiro račun:"))
            rpt.SetParameterValue("mMB", MLString.ml_string(3393, "MB:"))
            rpt.SetParameterValue("mOIB", MLString.ml_string(15, "OIB:"))

            ' The cost-centre caption and the dates come from the controls as they are now. They
            ' are not taken from the last display, so they can differ from the data if the
            ' controls changed since then.
            rpt.SetParameterValue("MT", cboMT.Text)
            rpt.SetParameterValue("DatumOd", dtpDatumOd.Value)
            rpt.SetParameterValue("DatumDo", dtpDatumDo.Value)

            ' Footer line with the application version, computer name, user name and the print
            ' time.
            rpt.SetParameterValue("rptInfo", MLString.ml_string(3339, " JaltaNix Ver:") & My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor & "." & My.Application.Info.Version.Build & ", " & My.Computer.Name & ", " & My.User.Name & ", " & Format(DateTime.Now, "dd.MM.yyyy HH:mm:ss"))

            frmCR.WindowState = FormWindowState.Maximized
            frmCR.Show()

        Catch ex As Exception
            ' On failure poruka_radim is called with True, and no report window is opened.
            poruka_radim(True, "", "")
        End Try

    End Sub

    Private Sub btnExportExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExportExcel.Click

        If moj_msgbox(MLString.ml_string(5101, "Želite li export u excel ? "), "Export2CSV", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = MsgBoxResult.Yes Then

            ' The export goes to a fixed file name in the mSmartOfficeTalvenor folder. The
            ' confirmation appears only when ExportToExcel returns True.
            Dim filename As String = mSmartOfficeTalvenor & "\PregledMT_god_mjesec.xls"

            If ExportToExcel(filename, dgv.DataSource, "PregldMTGM", Nothing) = True Then
                modSmartOffice.Poruka(MLString.ml_string(5102, "Kreirana je datoteka ") & filename)
            End If
        End If

    End Sub

End Class
