''' <summary>
''' Builds a set of accounting reports for one MT value or for all of them over the chosen period,
''' exports each to a PDF in the temp folder and hands the resulting file list to an e-mail dialog.
''' Load fills the MT combo and sets the period to the current month. cboMT_SelectedValueChanged
''' then enables, disables or unticks the report check boxes that depend on the chosen MT.
''' btnIspis_Click checks the PP period, runs each ticked report in a fixed order, colours its check
''' box green or red by outcome and records its PDF path. All reports read the same combo value and
''' the two date pickers, and each export goes through the one rptReport variable.
''' </summary>
Public Class frmPreglediKnjigovodstvo

    ''' <summary>
    ''' Runs once when the form loads: binds the MT combo, defaults the period to the current
    ''' calendar month and hides the PP check box for any mDrzava other than 0.
    ''' </summary>
    Private Sub frmPregledObracunaBlagajne_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The UNION adds one row with MT 0 and the all-MT label, and 0 is the value the reports
        ' below treat as all of them. The second select reads from MT only to produce that row, so
        ' with an empty MT table the extra row is absent too. UNION also collapses its repeats to
        ' one row, and ordering by MT puts 0 ahead of any positive MT.
        Dim dt As DataTable = SelectResult("SELECT MT,NazivMT from MT where Aktivan=1 UNION SELECT 0 as MT, 'SVA MJESTA TROŠKA' as NazivMT from MT order by MT", Nothing, True)
        ' DataSource is set before DisplayMember and ValueMember, so SelectedValueChanged can fire
        ' while SelectedValue is still a row object rather than a number; the IsNumeric guard in
        ' that handler skips those calls.
        cboMT.DataSource = dt
        cboMT.DisplayMember = "NazivMT"
        cboMT.ValueMember = "MT"

        ' DateSerial gives midnight of day 1 and of the last day, and DaysInMonth supplies 28, 29,
        ' 30 or 31, so for a 30-day month the To picker lands on day 30. Midnight matters for the
        ' PP checks in btnIspis_Click, which compare these values exactly.
        dtpDatumOd.Value = DateSerial(DateTime.Now.Year, DateTime.Now.Month, 1)
        dtpDatumDo.Value = DateSerial(DateTime.Now.Year, DateTime.Now.Month, DateTime.DaysInMonth(DateTime.Now.Year, DateTime.Now.Month))

        If mDrzava <> 0 Then ce_pp_obrazac.Visible = False
    End Sub


    ''' <summary>
    ''' The focus handlers have no body and do nothing.
    ''' </summary>
    Private Sub cboMT_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboMT.GotFocus

    End Sub

    Private Sub cboMT_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboMT.LostFocus

    End Sub

    ''' <summary>
    ''' Generates every ticked report in the fixed order ce_pregled_obr_blag, ce_pregled_vk,
    ''' ce_pp_obrazac, ce_knjiga_popisa, ce_nabava_dob, ce_popust. Each sits in its own Try, so a
    ''' failure only turns that box red and empties its file name while the rest still run. Every
    ''' export uses the same file-name scheme and PDF settings, and the collected paths then go to
    ''' the e-mail dialog.
    ''' </summary>
    Private Sub btnIspis_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnIspis.Click
        ' The PP period rules apply only when that box is ticked. From and To must share month and
        ' year, From must be day 1 at midnight, and To must be the last day of that month at
        ' midnight. Any failure shows a message and returns before any report is built.
        If ce_pp_obrazac.Checked Then
            ' Month alone cannot tell two years apart: a From date in some month and a To date in
            ' the same month of the next year pass this test and are caught by the year test
            ' below.
            If Month(dtpDatumOd.Value) <> Month(dtpDatumDo.Value) Then
                DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(5069, "PERIOD ZA ISPIS PP OBRASCA DEFINIRAJTE UNUTAR JEDNOG MJESECA"), ml_string(4568, "PROVJERA"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Return
            End If

            If Year(dtpDatumOd.Value) <> Year(dtpDatumDo.Value) Then
                DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(5070, "PERIOD ZA ISPIS PP OBRASCA DEFINIRAJTE UNUTAR JEDNOG MJESECA ISTE GODINE"), ml_string(4568, "PROVJERA"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Return
            End If

            ' DateSerial returns midnight, so this equality holds only when the picker value is
            ' day 1 with no time of day.
            If dtpDatumOd.Value <> DateSerial(Year(dtpDatumOd.Value), Month(dtpDatumOd.Value), 1) Then
                DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(5071, "ODABERITE PRVI DAN U MJESECU!"), ml_string(4568, "PROVJERA"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Return
            End If
            ' Built from the From date's month and year, which the two tests above have made equal
            ' to To's; for a 31-day month To must be day 31 at midnight.
            If dtpDatumDo.Value <> DateSerial(Year(dtpDatumOd.Value), Month(dtpDatumOd.Value), DateTime.DaysInMonth(Year(dtpDatumOd.Value), Month(dtpDatumOd.Value))) Then
                DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(5072, "ODABERITE ZADNJI DAN U MJESECU!"), ml_string(4568, "PROVJERA"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Return
            End If
        End If

        ' Each file name stays empty unless its report is exported, and the attachment list below
        ' takes only non-empty names.
        Dim rpt_out_s_blagajne_file As String = ""
        Dim rpt_pp_obrazac_file As String = ""
        Dim rpt_out_vanjsko_file As String = ""
        Dim rpt_knjiga_popisa_file As String = ""
        Dim rpt_pregled_nabave_file As String = ""
        Dim rpt_pregled_popusta_file As String = ""

        ' Each report in turn is held here for its export and is released right after it.
        Dim rptReport As CrystalDecisions.CrystalReports.Engine.ReportDocument = Nothing

        ' With nothing ticked the user is told, and neither the wait message nor the e-mail dialog
        ' appears.
        If ce_pregled_obr_blag.Checked = False And ce_pregled_vk.Checked = False And ce_pp_obrazac.Checked = False And ce_knjiga_popisa.Checked = False And ce_nabava_dob.Checked = False And ce_popust.Checked = False Then
            Poruka(ml_string(5004, "Nije odabran niti jedan pregled !!"))
            Return
        Else
            Try
                ' Any error from the wait message is swallowed, so report building still goes on.
                poruka_radim(False, "Molim pričekajte...", "Kreiram ONE-CLICK preglede")
            Catch ex As Exception

            End Try

        End If


        'pregled blagajne
        If ce_pregled_obr_blag.Checked Then
            ' Five parameters, indices 0 to 4. This report is only reachable with an MT above 0,
            ' since cboMT_SelectedValueChanged unticks and disables its box for 0.
            Dim sqlParams1(4) As SqlClient.SqlParameter
            sqlParams1(0) = New SqlClient.SqlParameter("@mt", SqlDbType.Int)
            sqlParams1(0).Value = cboMT.SelectedValue

            sqlParams1(1) = New SqlClient.SqlParameter("@datum_od", SqlDbType.DateTime)
            ' Both dates are passed as text covering whole days, from 00:00:00 on the first day to
            ' 23:59:59 on the last, and are converted to DateTime when the command runs.
            sqlParams1(1).Value = Format(dtpDatumOd.Value, "yyyy-MM-dd 00:00:00")

            sqlParams1(2) = New SqlClient.SqlParameter("@datum_do", SqlDbType.DateTime)
            sqlParams1(2).Value = Format(dtpDatumDo.Value, "yyyy-MM-dd 23:59:59")

            ' -1 goes with the "SVE BRIVOVIK" label passed to the report below.
            sqlParams1(3) = New SqlClient.SqlParameter("@kasa", SqlDbType.Int)
            sqlParams1(3).Value = -1

            sqlParams1(4) = New SqlClient.SqlParameter("@bez_repke", SqlDbType.Int)
            ' The flag is the inverse of the check box: a ticked chk_s_repkom sends 0 and an
            ' unticked one sends 1.
            sqlParams1(4).Value = IIf(chk_s_repkom.Checked, 0, 1)

            ' The stored procedure runs before the Try, so only the report building and export
            ' below decide the green or red colour.
            Dim dt1 As DataTable = SelectFromSP("pregled_obracuna_s_kasa", sqlParams1, Nothing)
            Try
                Dim rpt_pregled_s_blagajne As rpt_pregled_obracuna = ispis_obracuna_s_blagajne(dt1, dtpDatumOd.Value, dtpDatumDo.Value, cboMT.Text, "SVE BRIVOVIK", chk_s_repkom.Checked)
                ' A Nothing result exports nothing and leaves the file name empty, yet the box
                ' still turns green.
                If Not rpt_pregled_s_blagajne Is Nothing Then
                    rptReport = rpt_pregled_s_blagajne
                    ' The path is the temp folder, then the report's class name after its first
                    ' dot, then the day as dd_MM_yyyy and .pdf. A class name
                    ' App.rpt_pregled_obracuna becomes rpt_pregled_obracuna_ followed by the day.
                    ' With no dot, IndexOf gives -1 and +1 makes 0, so the whole name is kept. The
                    ' same report run twice on one day gets the same path.
                    rpt_out_s_blagajne_file = System.IO.Path.GetTempPath() & rptReport.GetClassName.Substring(rptReport.GetClassName.IndexOf(".") + 1) & "_" & Format(Date.Now, "dd_MM_yyyy") & ".pdf"
                    Dim _DiskOpt As New CrystalDecisions.Shared.DiskFileDestinationOptions
                    Dim _PDFFormatOpts As New CrystalDecisions.Shared.PdfRtfWordFormatOptions

                    _DiskOpt.DiskFileName = rpt_out_s_blagajne_file
                    ' The destination is a disk file in PDF format with default
                    ' PdfRtfWordFormatOptions, and DiskFileName carries the path built above.
                    With rptReport.ExportOptions
                        .ExportDestinationType = CrystalDecisions.[Shared].ExportDestinationType.DiskFile
                        .ExportFormatType = CrystalDecisions.[Shared].ExportFormatType.PortableDocFormat
                        .DestinationOptions = _DiskOpt
                        .FormatOptions = _PDFFormatOpts
                    End With

                    ' Export writes the PDF to DiskFileName; if it throws, Close and Dispose are
                    ' skipped and the Catch clears the file name.
                    rptReport.Export()
                    rptReport.Close()
                    rptReport.Dispose()

                End If

                ce_pregled_obr_blag.ForeColor = Color.Green

            Catch ex As Exception
                ' Clearing the name keeps a failed export out of the attachment list.
                ce_pregled_obr_blag.ForeColor = Color.Red
                rpt_out_s_blagajne_file = ""
            End Try
        End If


        'Vanjsko knjiženje
        If ce_pregled_vk.Checked Then
            Try
                Dim sqlParams1(4) As SqlClient.SqlParameter
                sqlParams1(0) = New SqlClient.SqlParameter("@MT", SqlDbType.Int)
                ' A combo value of 0 (all MT) is sent as -1, and any other value goes through
                ' unchanged.
                sqlParams1(0).Value = IIf(cboMT.SelectedValue = 0, -1, cboMT.SelectedValue)

                sqlParams1(1) = New SqlClient.SqlParameter("@datum_od", SqlDbType.DateTime)
                sqlParams1(1).Value = Format(dtpDatumOd.Value, "yyyy-MM-dd 00:00:00")

                sqlParams1(2) = New SqlClient.SqlParameter("@datum_do", SqlDbType.DateTime)
                sqlParams1(2).Value = Format(dtpDatumDo.Value, "yyyy-MM-dd 23:59:59")

                sqlParams1(3) = New SqlClient.SqlParameter("@porezi_na_repku", SqlDbType.Int)
                ' Both flags map ticked to 1 and unticked to 0, the opposite of @bez_repke above.
                sqlParams1(3).Value = IIf(chk_pdv_na_repku.Checked, 1, 0)


                sqlParams1(4) = New SqlClient.SqlParameter("@razdvoji_hrana_pice", SqlDbType.Int)
                sqlParams1(4).Value = IIf(chk_razdvoji_po_vrstama.Checked, 1, 0)


                ' The returned DataSet is read at tables 0, 1 and 2 below, so a result with fewer
                ' than three tables raises an error that the Catch turns red.
                Dim ds As DataSet = SelectDSFromSP("vanjsko_knjizenje", sqlParams1, New String(2) {}, Nothing)

                If Not IsNothing(ds) Then
                    Dim dt0 As DataTable = ds.Tables(0)
                    Dim dt1 As DataTable = ds.Tables(1)
                    Dim dt2 As DataTable = ds.Tables(2)

                    ' chk_pp_na_repku is passed only to the report, not to the stored procedure.
                    rptReport = ispis_vanjsko_knjizenje(dt0, dt1, dt2, chk_pdv_na_repku.Checked, chk_pp_na_repku.Checked, cboMT.Text, dtpDatumOd.Value, dtpDatumDo.Value)
                    rpt_out_vanjsko_file = System.IO.Path.GetTempPath() & rptReport.GetClassName.Substring(rptReport.GetClassName.IndexOf(".") + 1) & "_" & Format(Date.Now, "dd_MM_yyyy") & ".pdf"
                    Dim _DiskOpt As New CrystalDecisions.Shared.DiskFileDestinationOptions
                    Dim _PDFFormatOpts As New CrystalDecisions.Shared.PdfRtfWordFormatOptions

                    _DiskOpt.DiskFileName = rpt_out_vanjsko_file
                    With rptReport.ExportOptions
                        .ExportDestinationType = CrystalDecisions.[Shared].ExportDestinationType.DiskFile
                        .ExportFormatType = CrystalDecisions.[Shared].ExportFormatType.PortableDocFormat
                        .DestinationOptions = _DiskOpt
                        .FormatOptions = _PDFFormatOpts
                    End With

                    rptReport.Export()
                    rptReport.Close()
                    rptReport.Dispose()
                End If

                ce_pregled_vk.ForeColor = Color.Green
            Catch ex As Exception
                ce_pregled_vk.ForeColor = Color.Red
                rpt_out_vanjsko_file = ""
            End Try

        End If

        ' Before building the PP form, every MT row in scope with an empty SifraOpcinaGrad is
        ' listed, and with combo value 0 that means every row in the MT table, active or not. LEN
        ' of NULL is NULL, so rows holding NULL there are not listed.
        If ce_pp_obrazac.Checked Then
            Try
                Dim imeMT As String = ""
                Dim msg As String = ""
                Dim dtMTSifraOpcine As DataTable = Nothing

                If cboMT.SelectedValue = 0 Then
                    msg = "select MT, NazivMT FROM MT where LEN(SifraOpcinaGrad)=0"
                Else
                    msg = "select MT, NazivMT FROM MT where LEN(SifraOpcinaGrad)=0 and MT=" & cboMT.SelectedValue
                End If

                dtMTSifraOpcine = SelectResult(msg, Nothing, True)
                ' Any such row stops only this report. Each listed row gets its own line, with MT,
                ' a tab and its name. The GoTo then leaves the PP file name empty and its check
                ' box colour unchanged.
                If dtMTSifraOpcine.Rows.Count > 0 Then
                    For i As Integer = 0 To dtMTSifraOpcine.Rows.Count - 1
                        imeMT = imeMT & "MT: " & dtMTSifraOpcine.Rows(i)("MT") & vbTab & " - " & dtMTSifraOpcine.Rows(i)("NazivMT") & vbNewLine
                    Next

                    DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(5073, "U POSTAVKAMA MJESTA TROŠKA DEFINIRAJTE ŠIFRE OPĆINA!") & vbNewLine & vbNewLine & ml_string(5074, "MJESTA TROŠKA BEZ DEFINIRANE ŠIFRE OPĆINE:") & vbNewLine & vbNewLine & imeMT, ml_string(4568, "PROVJERA"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

                    GoTo skip 'ZA OSTALE IZVJESTAJE, AKO JE UNESEN I MT BEZ SIFRE OPCINE, SAMO AKO NIJE ODABRANA POJEDINACNA MT
                End If

                imeMT = ""
                Dim MT As Integer = cboMT.SelectedValue
                ' PP data uses chbRepka, a different check box from the chk_pp_na_repku used by
                ' the ce_pregled_vk report, and obrazac_na_repku is fixed at True.
                Dim pp_na_repku As Boolean = chbRepka.Checked
                Dim Datumod As Date = dtpDatumOd.Value
                Dim datumdo As Date = dtpDatumDo.Value
                Dim obrazac_na_repku As Boolean = True

                ' Both totals start at 0 and are passed into DajPPPodatkeZa2015 together with a
                ' final 0.
                Dim UkOsnovica2013 As Decimal = 0
                Dim Ukporez2013 As Decimal = 0

                ' The data is fetched and handed straight to ispis_pp_obrasca. There is no Nothing
                ' check as in the ce_pregled_obr_blag branch, so a Nothing report fails at
                ' GetClassName and the Catch turns the box red.
                rptReport = ispis_pp_obrasca(DajPPPodatkeZa2015(MT, pp_na_repku, Datumod, datumdo, obrazac_na_repku, imeMT, UkOsnovica2013, Ukporez2013, 0), imeMT, cboMT.SelectedValue, cboMT.Text, dtpDatumOd.Value, dtpDatumDo.Value)

                rpt_pp_obrazac_file = System.IO.Path.GetTempPath() & rptReport.GetClassName.Substring(rptReport.GetClassName.IndexOf(".") + 1) & "_" & Format(Date.Now, "dd_MM_yyyy") & ".pdf"
                Dim _DiskOpt As New CrystalDecisions.Shared.DiskFileDestinationOptions
                Dim _PDFFormatOpts As New CrystalDecisions.Shared.PdfRtfWordFormatOptions

                _DiskOpt.DiskFileName = rpt_pp_obrazac_file
                With rptReport.ExportOptions
                    .ExportDestinationType = CrystalDecisions.[Shared].ExportDestinationType.DiskFile
                    .ExportFormatType = CrystalDecisions.[Shared].ExportFormatType.PortableDocFormat
                    .DestinationOptions = _DiskOpt
                    .FormatOptions = _PDFFormatOpts
                End With

                rptReport.Export()
                rptReport.Close()
                rptReport.Dispose()

                ce_pp_obrazac.ForeColor = Color.Green
            Catch ex As Exception
                ce_pp_obrazac.ForeColor = Color.Red
                rpt_pp_obrazac_file = ""
            End Try

        End If

skip:

        ' Runs only for MT above 0, since cboMT_SelectedValueChanged disables this box for 0. Rows
        ' must match the From date's year in Godina as well as the date range, so a period
        ' spanning two years returns only the first year's rows.
        If ce_knjiga_popisa.Checked Then
            Dim dtKP As DataTable = Nothing
            Dim dtSaldo As DataTable = Nothing
            dtKP = SelectResult("SELECT MT, Godina, RB, Datum, NazivDokumenta, BrojDokumenta, Zaduzenje, Razduzenje, Saldo FROM KnjigaPopisa " & _
                           " WHERE (MT = " & cboMT.SelectedValue & ") AND (Godina = " & Year(dtpDatumOd.Value) & ") AND (Datum BETWEEN '" & Format(dtpDatumOd.Value, "yyyy-MM-dd") & "' AND '" & Format(dtpDatumDo.Value, "yyyy-MM-dd 23:59:59") & "') " & _
                           "ORDER BY Datum,RB ", Nothing, True)

            ' With no rows, no report is built, the file name stays empty and the box keeps its
            ' colour.
            If dtKP.Rows.Count > 0 Then

                ' SUM without GROUP BY returns one row, whose Saldo is DBNull when every matching
                ' Saldo is NULL.
                dtSaldo = SelectResult("SELECT SUM(Saldo) Saldo FROM KnjigaPopisa " & _
                                      " WHERE (MT = " & cboMT.SelectedValue & ") AND (Godina = " & Year(dtpDatumOd.Value) & ") AND (Datum BETWEEN '" & Format(dtpDatumOd.Value, "yyyy-MM-dd") & "' AND '" & Format(dtpDatumDo.Value, "yyyy-MM-dd 23:59:59") & "') ", Nothing, True)

                Try
                    Dim rpt_pregled As CrystalDecisions.CrystalReports.Engine.ReportClass = Nothing
                    ' mDrzava 2 picks rptKnjigaPopisa_SLO, 1 picks rptKnjigaPopisa_BIH, and any
                    ' other value picks rptKnjigaPopisa.
                    If mDrzava = 2 Then
                        rpt_pregled = New rptKnjigaPopisa_SLO
                    ElseIf mDrzava = 1 Then
                        rpt_pregled = New rptKnjigaPopisa_BIH
                    Else
                        rpt_pregled = New rptKnjigaPopisa
                    End If

                    rpt_pregled.SetDataSource(dtKP)
                    ' The report is also set as frmCR's viewer source before its parameters are
                    ' filled, the same as in the two reports after this one.
                    frmCR.CrystalReportViewer1.ReportSource = rpt_pregled

                    ' Only the base rptKnjigaPopisa receives these label and title parameters; the
                    ' _SLO and _BIH variants are given none of them.
                    If mDrzava <> 2 And mDrzava <> 1 Then
                        rpt_pregled.SetParameterValue("mMT", ml_string(55, "Mjesto troška:"))
                        rpt_pregled.SetParameterValue("mGodina", ml_string(97, "Godina:"))
                        rpt_pregled.SetParameterValue("mPeriod", ml_string(417, "Period:"))
                        rpt_pregled.SetParameterValue("mRB", ml_string(57, "RB"))
                        rpt_pregled.SetParameterValue("mDatum", ml_string(445, "Datum"))
                        rpt_pregled.SetParameterValue("mNazivDokumenta", ml_string(1137, "Naziv dokumenta"))
                        rpt_pregled.SetParameterValue("mBrDokumenta", ml_string(6429, "Br.dokumenta"))
                        rpt_pregled.SetParameterValue("mZaduzenje", ml_string(1139, "Zaduženje"))
                        rpt_pregled.SetParameterValue("mRazduzenje", ml_string(1140, "Razduženje"))
                        rpt_pregled.SetParameterValue("mSaldoCol", ml_string(1141, "Saldo"))
                        rpt_pregled.SetParameterValue("mUkupno", ml_string(1048, "UKUPNO:"))

                        rpt_pregled.SetParameterValue("NaslovDokumenta", ml_string(6430, "KNJIGA POPISA O NABAVI I PRODAJI ROBE"))
                    End If


                    rpt_pregled.SetParameterValue("NazivKorisnika", mNazivKorisnika)
                    rpt_pregled.SetParameterValue("AdresaKorisnika", mAdresaKorisnika)
                    rpt_pregled.SetParameterValue("Tel", mTelefon)
                    rpt_pregled.SetParameterValue("Fax", mFax)
                    rpt_pregled.SetParameterValue("Ziro", mZiro)
                    rpt_pregled.SetParameterValue("MB", mOIB)
                    rpt_pregled.SetParameterValue("mTel", ml_string(89, "Telefon:"))
                    rpt_pregled.SetParameterValue("mFax", ml_string(23, "Fax:"))
                    ' mDrzava 2 gets its own labels for the Ziro and MB values, and every other
                    ' value uses the labels shared with the later reports.
                    If mDrzava = 2 Then
                        rpt_pregled.SetParameterValue("mZiro", ml_string(4342, "TRR:"))
                        rpt_pregled.SetParameterValue("mMB", ml_string(4343, "DŠ:"))
                    Else
                        rpt_pregled.SetParameterValue("mZiro", ml_string(1298, "Žiro račun:"))
                        rpt_pregled.SetParameterValue("mMB", ml_string(15, "OIB:"))
                    End If

                    ' The footer joins the label, the application's major.minor.build version, the
                    ' machine name, the user name and the current time.
                    rpt_pregled.SetParameterValue("rptInfo", ml_string(3339, " SmartOffice Ver:") & My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor & "." & My.Application.Info.Version.Build & ", " & My.Computer.Name & ", " & My.User.Name & ", " & Format(Date.Now, "dd.MM.yyyy HH:mm:ss"))

                    rpt_pregled.SetParameterValue("MT", cboMT.Text)
                    rpt_pregled.SetParameterValue("DatumOd", dtpDatumOd.Value)
                    rpt_pregled.SetParameterValue("DatumDo", dtpDatumDo.Value)
                    rpt_pregled.SetParameterValue("Godina", Year(dtpDatumOd.Value).ToString)
                    ' Falls back to 0 when the sum query returns no row.
                    rpt_pregled.SetParameterValue("mSaldo", If(dtSaldo.Rows.Count > 0, dtSaldo.Rows(0)("Saldo"), 0))


                    rptReport = rpt_pregled
                    rpt_knjiga_popisa_file = System.IO.Path.GetTempPath() & rptReport.GetClassName.Substring(rptReport.GetClassName.IndexOf(".") + 1) & "_" & Format(Date.Now, "dd_MM_yyyy") & ".pdf"
                    Dim _DiskOpt As New CrystalDecisions.Shared.DiskFileDestinationOptions
                    Dim _PDFFormatOpts As New CrystalDecisions.Shared.PdfRtfWordFormatOptions

                    _DiskOpt.DiskFileName = rpt_knjiga_popisa_file
                    With rptReport.ExportOptions
                        .ExportDestinationType = CrystalDecisions.[Shared].ExportDestinationType.DiskFile
                        .ExportFormatType = CrystalDecisions.[Shared].ExportFormatType.PortableDocFormat
                        .DestinationOptions = _DiskOpt
                        .FormatOptions = _PDFFormatOpts
                    End With

                    rptReport.Export()
                    rptReport.Close()
                    rptReport.Dispose()

                    ce_knjiga_popisa.ForeColor = Color.Green
                Catch ex As Exception
                    ce_knjiga_popisa.ForeColor = Color.Red
                    rpt_knjiga_popisa_file = ""
                End Try
            End If
        End If


        ' The query is a UNION ALL of four parts over closed documents (Zakljuceno=1) whose
        ' DatumZaklj falls in the period. Uncancelled PrimkeG rows get Iznos as the sum of
        ' Kolicina*NC, and cancelled ones get 0 with the cancel date in style 104 in the label.
        ' PovratG rows do the same with a negated sum. Primka is 1 for PrimkeG rows and 0 for
        ' PovratG rows. The INNER JOIN drops documents whose PartnerID has no Adresar match. A
        ' return of 3 units at NC 10 gives -30.
        If ce_nabava_dob.Checked Then
            Dim dt6 As DataTable = Nothing

            ' Each part filters with (MT = value or 0 = value), so a combo value of 0 passes every
            ' MT and any other value passes only its own.
            dt6 = SelectResult(" Select PrimkeG.ID, PrimkeG.MT, MT.NazivMT," & _
                                                "'PRIMKA BR: ' +  CAST(PrimkeG.BrojPrimke AS varchar(10)) + ' ( ' + Adresar.NazivTvrtke + ' )' as BrojPrimke, " & _
                                                "PrimkeG.DatumZaklj as Datum, 1 as Primka, " & _
                                                " 'DOK: ' + PrimkeG.Racun + ' ' + PrimkeG.Otpremnica as Dokument, sum(PrimkeS.Kolicina*PrimkeS.NC) as Iznos" & _
                                                " from PrimkeG " & _
                                                " Left join PrimkeS on PrimkeG.ID=PrimkeS.IDGlave" & _
                                                " left join Artikli on PrimkeS.idartikla=artikli.id" & _
                                                " left join MT on PrimkeG.MT=MT.MT " & _
                                                " INNER JOIN Adresar on PrimkeG.PartnerID=Adresar.ID " & _
                                                " where PrimkeG.DatumZaklj between'" & Format(dtpDatumOd.Value, "yyyy-MM-dd") & "' and '" & Format(dtpDatumDo.Value, "yyyy-MM-dd 23:59:59") & "' " & _
                                                " and PrimkeG.Zakljuceno=1 and PrimkeG.Storno=0  " & _
                                                " and (PrimkeG.MT=" & cboMT.SelectedValue & " or 0=" & cboMT.SelectedValue & " )" & _
                                                " group by PrimkeG.ID, PrimkeG.MT, MT.NazivMT, PrimkeG.BrojPrimke, PrimkeG.DatumZaklj, PrimkeG.Racun, PrimkeG.Otpremnica, Adresar.NazivTvrtke " & _
                                                " union all " & _
                                                " Select PrimkeG.ID, PrimkeG.MT, MT.NazivMT," & _
                                                "'STORNO PRIMKA BR: ' +  CAST(PrimkeG.BrojPrimke AS varchar(10)) + ' ( ' + Adresar.NazivTvrtke + ' ) ( ' + CONVERT(varchar(10),PrimkeG.DatumStorno,104) + ' )' as BrojPrimke, " & _
                                                "PrimkeG.DatumZaklj as Datum, 1 as Primka, " & _
                                                " 'DOK: ' + PrimkeG.Racun + ' ' + PrimkeG.Otpremnica as Dokument, 0 as Iznos" & _
                                                " from PrimkeG " & _
                                                " Left join PrimkeS on PrimkeG.ID=PrimkeS.IDGlave" & _
                                                " left join Artikli on PrimkeS.idartikla=artikli.id" & _
                                                " left join MT on PrimkeG.MT=MT.MT " & _
                                                " INNER JOIN Adresar on PrimkeG.PartnerID=Adresar.ID " & _
                                                " where PrimkeG.DatumZaklj between'" & Format(dtpDatumOd.Value, "yyyy-MM-dd") & "' and '" & Format(dtpDatumDo.Value, "yyyy-MM-dd 23:59:59") & "' " & _
                                                " and PrimkeG.Zakljuceno=1 and PrimkeG.Storno=1 " & _
                                                " and (PrimkeG.MT=" & cboMT.SelectedValue & " or 0=" & cboMT.SelectedValue & " )" & _
                                                " group by PrimkeG.ID, PrimkeG.MT, MT.NazivMT, PrimkeG.BrojPrimke, PrimkeG.DatumZaklj, PrimkeG.Racun, PrimkeG.Otpremnica, Adresar.NazivTvrtke, PrimkeG.DatumStorno " & _
                                                " UNION ALL " & _
                                                " Select PovratG.ID, PovratG.MT, MT.NazivMT," & _
                                                "'POVRAT BR: ' +  CAST(PovratG.BrojPovrata AS varchar(10)) + ' ( ' + Adresar.NazivTvrtke + ' )' as BrojPrimke, " & _
                                                "PovratG.DatumZaklj as Datum, 0 as Primka, " & _
                                                " PovratG.Napomena as Dokument, sum(-PovratS.Kolicina*PovratS.NC) as Iznos" & _
                                                " from PovratG " & _
                                                " Left join PovratS on PovratG.ID=PovratS.IDGlave" & _
                                                " left join Artikli on PovratS.idartikla=artikli.id" & _
                                                " left join MT on PovratG.MT=MT.MT " & _
                                                " INNER JOIN Adresar on PovratG.PartnerID=Adresar.ID " & _
                                                " where PovratG.DatumZaklj between'" & Format(dtpDatumOd.Value, "yyyy-MM-dd") & "' and '" & Format(dtpDatumDo.Value, "yyyy-MM-dd 23:59:59") & "' " & _
                                                " and PovratG.Zakljuceno=1 and PovratG.Storno=0 " & _
                                                " and (PovratG.MT=" & cboMT.SelectedValue & " or 0=" & cboMT.SelectedValue & " )" & _
                                                " group by PovratG.ID, PovratG.MT, MT.NazivMT, PovratG.BrojPovrata, PovratG.DatumZaklj, PovratG.Napomena, Adresar.NazivTvrtke " & _
                                                " union all " & _
                                                " Select PovratG.ID, PovratG.MT, MT.NazivMT," & _
                                                "'STORNO POVRAT BR: ' +  CAST(PovratG.BrojPovrata AS varchar(10)) + ' ( ' + Adresar.NazivTvrtke + ' ) ( ' + CONVERT(varchar(10),PovratG.DatumStorno,104) + ' )' as BrojPrimke, " & _
                                                "PovratG.DatumZaklj as Datum, 0 as Primka, " & _
                                                " PovratG.Napomena as Dokument, 0 as Iznos" & _
                                                " from PovratG " & _
                                                " Left join PovratS on PovratG.ID=PovratS.IDGlave" & _
                                                " left join Artikli on PovratS.idartikla=artikli.id" & _
                                                " left join MT on PovratG.MT=MT.MT " & _
                                                " INNER JOIN Adresar on PovratG.PartnerID=Adresar.ID " & _
                                                " where PovratG.DatumZaklj between'" & Format(dtpDatumOd.Value, "yyyy-MM-dd") & "' and '" & Format(dtpDatumDo.Value, "yyyy-MM-dd 23:59:59") & "' " & _
                                                " and PovratG.Zakljuceno=1 and PovratG.Storno=1 " & _
                                                " and (PovratG.MT=" & cboMT.SelectedValue & " or 0=" & cboMT.SelectedValue & " )" & _
                                                " group by PovratG.ID, PovratG.MT, MT.NazivMT, PovratG.BrojPovrata, PovratG.DatumZaklj, PovratG.Napomena, Adresar.NazivTvrtke, PovratG.DatumStorno " & _
                                                " order by Datum, ID, PrimkeG.MT, BrojPrimke ", Nothing, True)

            ' The query runs outside this Try, so only report building and export set the green or
            ' red colour.
            Try
                Dim rpt_pregled As New rptPregledNabavePoDobavljacu
                rpt_pregled.SetDataSource(dt6)
                frmCR.CrystalReportViewer1.ReportSource = rpt_pregled

                rpt_pregled.SetParameterValue("mMT", ml_string(55, "Mjesto troška:"))

                rpt_pregled.SetParameterValue("mDobavljac", ml_string(520, "Dobavljač:"))

                rpt_pregled.SetParameterValue("mPeriod", ml_string(417, "Period:"))

                rpt_pregled.SetParameterValue("mRB", ml_string(57, "RB"))
                rpt_pregled.SetParameterValue("mDatum", ml_string(445, "Datum"))
                rpt_pregled.SetParameterValue("mBroj", ml_string(443, "Broj"))
                rpt_pregled.SetParameterValue("mDokument", ml_string(1484, "Dokument"))
                rpt_pregled.SetParameterValue("mNabavnaVrijednost", ml_string(2315, "Nabavna vrijednost"))

                rpt_pregled.SetParameterValue("NaslovDokumenta", ml_string(5026, "PREGLED NABAVE PO DOBAVLJAČU"))

                rpt_pregled.SetParameterValue("NazivKorisnika", mNazivKorisnika)
                rpt_pregled.SetParameterValue("AdresaKorisnika", mAdresaKorisnika)
                rpt_pregled.SetParameterValue("Tel", mTelefon)
                rpt_pregled.SetParameterValue("Fax", mFax)
                rpt_pregled.SetParameterValue("Ziro", mZiro)
                rpt_pregled.SetParameterValue("MB", mOIB)
                rpt_pregled.SetParameterValue("mTel", ml_string(89, "Telefon:"))
                rpt_pregled.SetParameterValue("mFax", ml_string(23, "Fax:"))
                ' This report always uses the Žiro and OIB labels, whatever mDrzava is.
                rpt_pregled.SetParameterValue("mZiro", ml_string(1298, "Žiro račun:"))
                rpt_pregled.SetParameterValue("mMB", ml_string(15, "OIB:"))

                rpt_pregled.SetParameterValue("MT", cboMT.Text)
                ' Dobavljac is fixed to the all-suppliers label. The dates are passed as
                ' preformatted dd.MM.yyyy text, where the other reports pass DateTime values.
                rpt_pregled.SetParameterValue("Dobavljac", ml_string(5007, "SVI DOBAVLJAČI"))
                rpt_pregled.SetParameterValue("DatumOd", Format(dtpDatumOd.Value, "dd.MM.yyyy"))
                rpt_pregled.SetParameterValue("DatumDo", Format(dtpDatumDo.Value, "dd.MM.yyyy"))
                rpt_pregled.SetParameterValue("rptInfo", ml_string(3339, " SmartOffice Ver:") & My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor & "." & My.Application.Info.Version.Build & ", " & My.Computer.Name & ", " & My.User.Name & ", " & Format(Date.Now, "dd.MM.yyyy HH:mm:ss"))

                rptReport = rpt_pregled
                rpt_pregled_nabave_file = System.IO.Path.GetTempPath() & rptReport.GetClassName.Substring(rptReport.GetClassName.IndexOf(".") + 1) & "_" & Format(Date.Now, "dd_MM_yyyy") & ".pdf"
                Dim _DiskOpt As New CrystalDecisions.Shared.DiskFileDestinationOptions
                Dim _PDFFormatOpts As New CrystalDecisions.Shared.PdfRtfWordFormatOptions

                _DiskOpt.DiskFileName = rpt_pregled_nabave_file
                With rptReport.ExportOptions
                    .ExportDestinationType = CrystalDecisions.[Shared].ExportDestinationType.DiskFile
                    .ExportFormatType = CrystalDecisions.[Shared].ExportFormatType.PortableDocFormat
                    .DestinationOptions = _DiskOpt
                    .FormatOptions = _PDFFormatOpts
                End With

                rptReport.Export()
                rptReport.Close()
                rptReport.Dispose()

                ce_nabava_dob.ForeColor = Color.Green
            Catch ex As Exception
                ce_nabava_dob.ForeColor = Color.Red
                rpt_pregled_nabave_file = ""
            End Try
        End If


        ' The two queries differ only in the MPRGlava.MT filter, which is added when a single MT
        ' is chosen; both return one row per MT.
        If ce_popust.Checked Then
            Dim dt7 As DataTable = Nothing
            If cboMT.SelectedValue <> 0 Then
                ' Per line, PopustS is the line discount on Kolicina*MPC and PopustG is the
                ' document discount on what remains. Brutto is what is left after both, so MPV =
                ' UkPopust + Brutto. For Kolicina 2, MPC 100, line discount 10 and document
                ' discount 5: MPV 200, PopustS 20, PopustG 180*5/100 = 9, UkPopust 29, Brutto 171.
                dt7 = SelectResult("Select X.MT, MT.NazivMT, SUM(x.Kolicina*x.MPC) as MPV, sum(x.kolicina*x.mpc*x.popusts/100) as PopustS, sum (x.kolicina * x.mpc * (1-x.PopustS/100) * x.popustG/100) as PopustG, SUM((x.kolicina*x.mpc * x.popusts/100) + (x.kolicina * x.mpc * (1-x.PopustS/100) * x.popustG/100)) as UkPopust, sum (x.kolicina*x.mpc * (1-x.PopustS/100) * (1-x.PopustG/100)) as Brutto from (select MPRGlava.MT, MprStavke.Kolicina, MPRStavke.MPC, MPRStavke.Popust as popustS, MPRGlava.Popust as popustG from MPRGlava inner join MPRStavke on mprglava.id=mprstavke.id WHERE MPRGlava.Datum between '" & Format(dtpDatumOd.Value, "yyyy-MM-dd") & "' and '" & Format(dtpDatumDo.Value, "yyyy-MM-dd 23:59:59") & "'  AND MPRGlava.MT=" & cboMT.SelectedValue.ToString & " ) X Left Join MT on X.MT=MT.MT Group by x.mt, MT.NazivMT Order by x.MT", Nothing, True)

            Else
                dt7 = SelectResult("Select X.MT, MT.NazivMT, SUM(x.Kolicina*x.MPC) as MPV, sum(x.kolicina*x.mpc*x.popusts/100) as PopustS, sum (x.kolicina * x.mpc * (1-x.PopustS/100) * x.popustG/100) as PopustG, SUM((x.kolicina*x.mpc * x.popusts/100) + (x.kolicina * x.mpc * (1-x.PopustS/100) * x.popustG/100)) as UkPopust, sum (x.kolicina*x.mpc * (1-x.PopustS/100) * (1-x.PopustG/100)) as Brutto from (select MPRGlava.MT, MprStavke.Kolicina, MPRStavke.MPC, MPRStavke.Popust as popustS, MPRGlava.Popust as popustG from MPRGlava inner join MPRStavke on mprglava.id=mprstavke.id WHERE MPRGlava.Datum between '" & Format(dtpDatumOd.Value, "yyyy-MM-dd") & "' and '" & Format(dtpDatumDo.Value, "yyyy-MM-dd 23:59:59") & "' ) X Left Join MT on X.MT=MT.MT Group by x.mt, MT.NazivMT Order by x.MT", Nothing, True)

            End If

            Try
                Dim rpt_pregled As New rptPregledPopustaZaPeriod
                rpt_pregled.SetDataSource(dt7)
                frmCR.CrystalReportViewer1.ReportSource = rpt_pregled

                rpt_pregled.SetParameterValue("mMT", ml_string(55, "Mjesto troška:"))
                rpt_pregled.SetParameterValue("mPeriod", ml_string(417, "Period:"))

                rpt_pregled.SetParameterValue("mMTCol", ml_string(236, "Mjesto troška"))
                rpt_pregled.SetParameterValue("mMaloprodajnaVrijednost", ml_string(2316, "Maloprodajna vrijednost"))
                rpt_pregled.SetParameterValue("mPopustStavaka", ml_string(2156, "Popust stavaka"))
                rpt_pregled.SetParameterValue("mPopustRacuna", ml_string(2157, "Popust računa"))
                rpt_pregled.SetParameterValue("mUkupanPopust", ml_string(6529, "Ukupan popust"))
                rpt_pregled.SetParameterValue("mBrutoPromet", ml_string(2159, "Bruto promet"))
                rpt_pregled.SetParameterValue("mUkupno", ml_string(1048, "UKUPNO:"))

                rpt_pregled.SetParameterValue("NaslovDokumenta", ml_string(6530, "PREGLED POPUSTA ZA PERIOD"))

                rpt_pregled.SetParameterValue("NazivKorisnika", mNazivKorisnika)
                rpt_pregled.SetParameterValue("AdresaKorisnika", mAdresaKorisnika)
                rpt_pregled.SetParameterValue("Tel", mTelefon)
                rpt_pregled.SetParameterValue("Fax", mFax)
                rpt_pregled.SetParameterValue("Ziro", mZiro)
                ' Here MB and OIB are separate parameters fed from mMB and mOIB, whereas the other
                ' reports pass mOIB as MB.
                rpt_pregled.SetParameterValue("MB", mMB)
                rpt_pregled.SetParameterValue("OIB", mOIB)
                rpt_pregled.SetParameterValue("mTel", ml_string(89, "Telefon:"))
                rpt_pregled.SetParameterValue("mFax", ml_string(23, "Fax:"))
                rpt_pregled.SetParameterValue("mZiro", ml_string(1298, "Žiro račun:"))
                rpt_pregled.SetParameterValue("mMB", ml_string(3393, "MB:"))
                rpt_pregled.SetParameterValue("mOIB", ml_string(15, "OIB:"))

                rpt_pregled.SetParameterValue("MT", cboMT.Text)
                rpt_pregled.SetParameterValue("DatumOd", dtpDatumOd.Value)
                rpt_pregled.SetParameterValue("DatumDo", dtpDatumDo.Value)
                rpt_pregled.SetParameterValue("rptInfo", ml_string(3339, " SmartOffice Ver:") & My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor & "." & My.Application.Info.Version.Build & ", " & My.Computer.Name & ", " & My.User.Name & ", " & Format(Date.Now, "dd.MM.yyyy HH:mm:ss"))

                rptReport = rpt_pregled
                rpt_pregled_popusta_file = System.IO.Path.GetTempPath() & rptReport.GetClassName.Substring(rptReport.GetClassName.IndexOf(".") + 1) & "_" & Format(Date.Now, "dd_MM_yyyy") & ".pdf"
                Dim _DiskOpt As New CrystalDecisions.Shared.DiskFileDestinationOptions
                Dim _PDFFormatOpts As New CrystalDecisions.Shared.PdfRtfWordFormatOptions

                _DiskOpt.DiskFileName = rpt_pregled_popusta_file
                With rptReport.ExportOptions
                    .ExportDestinationType = CrystalDecisions.[Shared].ExportDestinationType.DiskFile
                    .ExportFormatType = CrystalDecisions.[Shared].ExportFormatType.PortableDocFormat
                    .DestinationOptions = _DiskOpt
                    .FormatOptions = _PDFFormatOpts
                End With

                rptReport.Export()
                rptReport.Close()
                rptReport.Dispose()

                ce_popust.ForeColor = Color.Green
            Catch ex As Exception
                ce_popust.ForeColor = Color.Red
                rpt_pregled_popusta_file = ""
            End Try
        End If
        ' Each report whose file was written adds its path plus ";", and the trailing ";" is
        ' dropped next when the string is not empty. A report that was skipped or failed has an
        ' empty file name and adds nothing.
        Dim attachment As String = IIf(rpt_out_s_blagajne_file <> "", rpt_out_s_blagajne_file & ";", "") & IIf(rpt_pp_obrazac_file <> "", rpt_pp_obrazac_file & ";", "") & IIf(rpt_out_vanjsko_file <> "", rpt_out_vanjsko_file & ";", "") & IIf(rpt_knjiga_popisa_file <> "", rpt_knjiga_popisa_file & ";", "") & _
            IIf(rpt_pregled_nabave_file <> "", rpt_pregled_nabave_file & ";", "") & IIf(rpt_pregled_popusta_file <> "", rpt_pregled_popusta_file & ";", "")
        'privitak za posalti po Emailu       
        If attachment.Length > 0 Then attachment = Strings.Left(attachment, attachment.Length - 1)
        If attachment.Length > 0 AndAlso attachment.Substring(0, 1) = ";" Then
            attachment = Strings.Right(attachment, attachment.Length - 1)
        End If
        ' Reached even when every report failed or was skipped, in which case the dialog below
        ' opens with an empty attachment list.
        poruka_radim(True, "", "")
        ' The dialog gets the joined paths, a fixed subject, and a text made of mNazivKorisnika,
        ' -MT: and the combo value, so 0 appears when all MT were chosen.
        Dim _front As New frmOdabirEmailAdrese(attachment, "Mjesečni izvještaji za knjigovodtsvo", mNazivKorisnika & "-MT:" & cboMT.SelectedValue.ToString, "")
        ' The dialog result is not acted on; the form is disposed in either case.
        If _front.ShowDialog() = Windows.Forms.DialogResult.OK Then

        End If
        _front.Dispose()

    End Sub


    Private Sub btnOdustani_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOdustani.Click
        Me.Close()
    End Sub


    ''' <summary>
    ''' Keeps the check boxes consistent with the chosen MT. ce_knjiga_popisa and
    ''' ce_pregled_obr_blag need an MT above 0, so for 0 they are unticked and disabled. Non-numeric
    ''' values, raised while the combo is still binding, are ignored.
    ''' </summary>
    Private Sub cboMT_SelectedValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboMT.SelectedValueChanged

        If IsNumeric(cboMT.SelectedValue) Then

            If cboMT.SelectedValue > 0 Then
                ce_knjiga_popisa.Enabled = True
                ce_pregled_obr_blag.Enabled = True
            Else
                ce_knjiga_popisa.Checked = False
                ce_knjiga_popisa.Enabled = False
                ce_pregled_obr_blag.Checked = False
                ce_pregled_obr_blag.Enabled = False
            End If

            ' ce_pp_obrazac stays available only when the MT table holds this MT with UgovorPUPP
            ' 0. For combo value 0 that needs a real MT 0 row, since the all-MT entry exists only
            ' in the combo's query, so otherwise PP is switched off.
            Dim dtMT As DataTable = SelectResult("SELECT MT,NazivMT from MT where mt=" & cboMT.SelectedValue & " and UgovorPUPP=0", Nothing, True)
            If dtMT.Rows.Count = 0 Then
                ce_pp_obrazac.Enabled = False
                ce_pp_obrazac.Checked = False
            Else
                ce_pp_obrazac.Enabled = True
            End If

        End If

    End Sub
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.BackColor = postavi_boje(Me)
        ' Localizer.Active is static, so the new MsgBoxLocalizer applies to DevExpress editors
        ' across the application, not only to this form.
        DevExpress.XtraEditors.Controls.Localizer.Active = New MsgBoxLocalizer

    End Sub

    ''' <summary>
    ''' Empty handler; selection changes are handled in cboMT_SelectedValueChanged.
    ''' </summary>
    Private Sub cboMT_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboMT.SelectedIndexChanged

    End Sub
End Class
