' Exports posting data to semicolon-separated text files for WAND, one file per document type,
' from a window where the user picks a cost centre, a date range, an output folder and one of two
' layouts. On load, the cost-centre list, the current month and the remembered folder are filled
' in, and the folder button only changes the path text. The export button saves that path to the
' user settings and asks the database which document types have a posting scheme for the chosen
' layout. For each type it runs the stored procedure get_VanjskaKnjizenja, copies the nonzero rows
' into an all-string table and writes that table out. Both layouts share the same loop and file
' naming but differ in columns and number formatting, and any exception ends the whole run with
' one error message.
Imports DevExpress.XtraEditors

Public Class frmPrijenosPodatakaWand

    ''' <summary>
    ''' Prepares the form's defaults before it is shown: the cost-centre list with an all-centres
    ''' entry on top, the current month as the range, the export folders on disk and the last used
    ''' folder.
    ''' </summary>
    Private Sub frmPrijenosPodatakaRitam_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load

        Dim DT As DataTable
        ' The first SELECT reads one row of MT only to produce a single extra entry with code -1
        ' for all cost centres. ORDER BY sorts the whole union, so that entry lands at index 0,
        ' which SelectedIndex = 0 picks, as long as real codes are not negative. If MT has no
        ' rows, the extra entry is not produced either.
        DT = SelectResult("select top 1 -1 as MT, 'SVA MJESTA TROŠKA' as NazivMT from MT union all select mt,nazivmt from MT order by MT", Nothing, True)
        cboMT.DataSource = DT
        cboMT.DisplayMember = "NazivMT"
        cboMT.ValueMember = "MT"
        cboMT.SelectedIndex = 0

        ' The default range is the whole current month: day 1 through the last day given by
        ' DaysInMonth, for example 30 for a 30-day month.
        dtpOd.Value = DateSerial(Date.Now.Year, Date.Now.Month, 1)
        dtpDo.Value = DateSerial(Date.Now.Year, Date.Now.Month, Date.DaysInMonth(Date.Now.Year, Date.Now.Month))

        ' Makes sure the base folder and its Wand subfolder exist before the default path below
        ' points at them.
        If Not My.Computer.FileSystem.DirectoryExists(mSmartOfficeTalvenor) Then
            My.Computer.FileSystem.CreateDirectory(mSmartOfficeTalvenor)
        End If

        If Not My.Computer.FileSystem.DirectoryExists(mSmartOfficeTalvenor & "\Wand") Then
            My.Computer.FileSystem.CreateDirectory(mSmartOfficeTalvenor & "\Wand")
        End If

        ' The value comes from the per-user VB application settings store under "Bratenex"/"OM". It
        ' falls back to the folder created above.
        txtLokacija.Text = GetSetting("Bratenex", "OM", "ExportWandLokacija", mSmartOfficeTalvenor & "\Wand")

    End Sub

    ''' <summary>
    ''' Besides the designer setup, sets the form colour through postavi_boje and installs
    ''' MsgBoxLocalizer as the active DevExpress editors localizer. That is a static, process-wide
    ''' setting, so it also applies to other DevExpress editors and message boxes from then on.
    ''' </summary>
    Sub New()

        ' This call is required by the designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        Me.BackColor = postavi_boje(Me)

        Dim msgLocalizer As MsgBoxLocalizer = New MsgBoxLocalizer
        DevExpress.XtraEditors.Controls.Localizer.Active = msgLocalizer


    End Sub

    ''' <summary>
    ''' Closes without exporting; the folder setting is saved only when an export runs.
    ''' </summary>
    Private Sub btnOdustani_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOdustani.Click

        Me.Close()

    End Sub

    ''' <summary>
    ''' Lets the user pick the export folder, starting at the desktop. The path reaches txtLokacija
    ''' only when the dialog returns OK, and it is persisted later, when the export runs.
    ''' </summary>
    Private Sub btnLokacija_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLokacija.Click

        Dim FBDialog As New FolderBrowserDialog()
        FBDialog.Description = ml_string(5336, "Odaberite direktorij za export...")
        FBDialog.ShowNewFolderButton = True
        FBDialog.RootFolder = Environment.SpecialFolder.Desktop
        FBDialog.SelectedPath = My.Computer.FileSystem.SpecialDirectories.Desktop()
        If FBDialog.ShowDialog = Windows.Forms.DialogResult.OK Then
            txtLokacija.Text = FBDialog.SelectedPath
        End If

    End Sub

    ''' <summary>
    ''' All work runs on the UI thread inside one Try, so the form does not respond until every
    ''' document type has been processed.
    ''' </summary>
    Private Sub btnPrijenosPodatakaNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrijenosPodatakaNew.Click

        ' Answering No leaves everything untouched, including the saved folder setting.
        If XtraMessageBox.Show(ml_string(3310, "JESTE LI SIGURNI ?"), ml_string(5319, "PRIJENOS PODATAKA"), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If

        ' poruka_radim is called with False before the work and with True before each message box
        ' that ends the run: on success, on the empty-scheme exit and in the Catch. DoEvents lets
        ' pending window messages run before the long loop blocks the thread.
        poruka_radim(False, "", "")
        Application.DoEvents()

        Dim direktorij As String = ""

        direktorij = txtLokacija.Text
        ' The folder is saved before the export starts, so even a failed run remembers it. The
        ' file paths below read it back through GetSetting, not from txtLokacija.
        SaveSetting("Bratenex", "OM", "ExportWandLokacija", direktorij)

        Try

            Dim dtVK As DataTable = Nothing
            Dim dt As DataTable = Nothing
            Dim strFileName As String = Nothing
            Dim drvk As DataRow = Nothing
            Dim dtRitam As DataTable = Nothing

            ' Only document types that have a scheme in vkvrstedok for the chosen layout and occur
            ' at least once in VanjskaKnjizenja are exported. The layout is TEM when rbTemeljnica
            ' is checked and FIN otherwise. naziv_datoteke falls back to vrsta_dok when null or
            ' empty, so every row carries a file-name suffix.
            If rbTemeljnica.Checked Then
                dtVK = SelectResult("SELECT vrsta_dok,CASE WHEN ISNULL(naziv_datoteke,'')='' then vrsta_dok ELSE naziv_datoteke END naziv_datoteke FROM vkvrstedok vd INNER JOIN (SELECT DISTINCT vrsta_dok FROM dbo.VanjskaKnjizenja) vkvd ON vd.vk_vrste_dok=vkvd.vrsta_dok where vd.tip_exporta='TEM'", Nothing, True)
            Else
                dtVK = SelectResult("SELECT vrsta_dok,CASE WHEN ISNULL(naziv_datoteke,'')='' then vrsta_dok ELSE naziv_datoteke END naziv_datoteke FROM vkvrstedok vd INNER JOIN (SELECT DISTINCT vrsta_dok FROM dbo.VanjskaKnjizenja) vkvd ON vd.vk_vrste_dok=vkvd.vrsta_dok where vd.tip_exporta='FIN'", Nothing, True)
            End If

            ' No matching document type ends the run with an error message, and no file is
            ' written.
            If dtVK.Rows.Count < 1 Then
                poruka_radim(True, "", "")
                XtraMessageBox.Show(ml_string(5351, "Nema definiranih shema knjiženja !"), ml_string(5319, "PRIJENOS PODATAKA"), MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If

            ' Each document type gets its own stored-procedure call and its own output file.
            For Each drvk In dtVK.Rows
                Dim params() As System.Data.SqlClient.SqlParameter
                ReDim params(4)
                params(0) = New System.Data.SqlClient.SqlParameter("@MT", SqlDbType.BigInt)
                params(1) = New System.Data.SqlClient.SqlParameter("@od", SqlDbType.DateTime)
                params(2) = New System.Data.SqlClient.SqlParameter("@do", SqlDbType.DateTime)
                params(3) = New System.Data.SqlClient.SqlParameter("@vrdok", SqlDbType.NVarChar)
                params(4) = New System.Data.SqlClient.SqlParameter("@tipknjizenja", SqlDbType.NVarChar)

                ' Both branches of If yield the selected value, so the all-centres entry sends -1
                ' and any other entry sends its own MT code.
                params(0).Value = If(cboMT.SelectedValue = 0, 0, cboMT.SelectedValue)
                ' Widens the picked days to whole days, from midnight of the first day to 23:59:59
                ' of the last, so postings made later on the last day are still included.
                params(1).Value = DateTime.Parse(Format(dtpOd.Value, "yyyy-MM-dd 00:00:00"))
                params(2).Value = DateTime.Parse(Format(dtpDo.Value, "yyyy-MM-dd 23:59:59"))
                params(3).Value = drvk("vrsta_dok")
                params(4).Value = "WAND"

                ' A Nothing result skips this document type silently, and so does an empty one.
                dt = SelectFromSP("get_VanjskaKnjizenja", params, Nothing)

                If Not dt Is Nothing Then
                    ' The file-name suffix must be read here, before the row loop below reuses
                    ' drvk for the new output rows. Reassigning drvk does not disturb the For Each
                    ' enumerator, which supplies the next type on the next pass.
                    strFileName = drvk("naziv_datoteke")
                    If dt.Rows.Count > 0 Then

                        If rbTemeljnica.Checked Then

                            ' Output table for the TEM layout: 22 String columns in file order,
                            ' including ROK_PLACANJA, which the FIN layout lacks.
                            dtRitam = New DataTable
                            Dim dRB As New DataColumn("RB", GetType(String))
                            Dim dMT As New DataColumn("MT", GetType(String))
                            Dim dDIM1 As New DataColumn("DIM1", GetType(String))
                            Dim dDIM2 As New DataColumn("DIM2", GetType(String))
                            Dim dDIM3 As New DataColumn("DIM3", GetType(String))
                            Dim dDATUM_KNJIZENJA As New DataColumn("DATUM_KNJIZENJA", GetType(String))
                            Dim dKONTO As New DataColumn("KONTO", GetType(String))
                            Dim dPARTNER_SIFRA As New DataColumn("PARTNER_SIFRA", GetType(String))
                            Dim dKLASA As New DataColumn("KLASA", GetType(String))
                            Dim dLOKALNI_DOK As New DataColumn("LOKALNI_DOK", GetType(String))
                            Dim dVEZNI_DOK As New DataColumn("VEZNI_DOK", GetType(String))
                            Dim dDATUM_DOK As New DataColumn("DATUM_DOK", GetType(String))
                            Dim dROK_PLACANJA As New DataColumn("ROK_PLACANJA", GetType(String))
                            Dim dVALUTA As New DataColumn("VALUTA", GetType(String))
                            Dim dOPIS As New DataColumn("OPIS", GetType(String))
                            Dim dDEVIZA As New DataColumn("DEVIZA", GetType(String))
                            Dim dTECAJ As New DataColumn("TECAJ", GetType(String))
                            Dim dDEV_DUGUJE As New DataColumn("DEV_DUGUJE", GetType(String))
                            Dim dDEV_POTRAZUJE As New DataColumn("DEV_POTRAZUJE", GetType(String))
                            Dim dDUGUJE As New DataColumn("DUGUJE", GetType(String))
                            Dim dPOTRAZUJE As New DataColumn("POTRAZUJE", GetType(String))
                            Dim dDATUM_PP As New DataColumn("DATUM_PP", GetType(String))

                            dtRitam.Columns.Add(dRB)
                            dtRitam.Columns.Add(dMT)
                            dtRitam.Columns.Add(dDIM1)
                            dtRitam.Columns.Add(dDIM2)
                            dtRitam.Columns.Add(dDIM3)
                            dtRitam.Columns.Add(dDATUM_KNJIZENJA)
                            dtRitam.Columns.Add(dKONTO)
                            dtRitam.Columns.Add(dPARTNER_SIFRA)
                            dtRitam.Columns.Add(dKLASA)
                            dtRitam.Columns.Add(dLOKALNI_DOK)
                            dtRitam.Columns.Add(dVEZNI_DOK)
                            dtRitam.Columns.Add(dDATUM_DOK)
                            dtRitam.Columns.Add(dROK_PLACANJA)
                            dtRitam.Columns.Add(dVALUTA)
                            dtRitam.Columns.Add(dOPIS)
                            dtRitam.Columns.Add(dDEVIZA)
                            dtRitam.Columns.Add(dTECAJ)
                            dtRitam.Columns.Add(dDEV_DUGUJE)
                            dtRitam.Columns.Add(dDEV_POTRAZUJE)
                            dtRitam.Columns.Add(dDUGUJE)
                            dtRitam.Columns.Add(dPOTRAZUJE)
                            dtRitam.Columns.Add(dDATUM_PP)

                            For i As Integer = 0 To dt.Rows.Count - 1
                                ' Rows with both amounts zero are dropped, but RB still comes from
                                ' the source index, so the numbering can skip. For example, if
                                ' source row 1 of rows 0 to 2 is zero, the file gets RB 1 and 3.
                                If dt.Rows(i)("DUGUJE") <> 0 Or dt.Rows(i)("POTRAZUJE") <> 0 Then
                                    drvk = dtRitam.NewRow
                                    drvk("RB") = (i + 1).ToString
                                    drvk("MT") = dt.Rows(i)("RADNA_JEDINICA")
                                    drvk("DIM1") = ""
                                    drvk("DIM2") = ""
                                    drvk("DIM3") = ""
                                    ' DATUM_DOK fills both the posting date and the document date.
                                    ' The document number, cut to 30 characters, fills both
                                    ' LOKALNI_DOK and VEZNI_DOK, and VALUTA takes DATUM_DOS.
                                    drvk("DATUM_KNJIZENJA") = dt.Rows(i)("DATUM_DOK")
                                    drvk("KONTO") = dt.Rows(i)("KONTO")
                                    drvk("PARTNER_SIFRA") = dt.Rows(i)("OIB_PAR")
                                    drvk("KLASA") = dt.Rows(i)("VRSTA_KNJIZENJA")
                                    drvk("LOKALNI_DOK") = Strings.Left(dt.Rows(i)("BROJ_DOK"), 30)
                                    drvk("VEZNI_DOK") = Strings.Left(dt.Rows(i)("BROJ_DOK"), 30)
                                    drvk("DATUM_DOK") = dt.Rows(i)("DATUM_DOK")
                                    ' Fixed values are written here: a payment term of 0, and
                                    ' DEVIZA and TECAJ of 1. The DEV_ amount columns then receive
                                    ' the same text as the domestic ones.
                                    drvk("ROK_PLACANJA") = "0"
                                    drvk("VALUTA") = dt.Rows(i)("DATUM_DOS")
                                    drvk("OPIS") = dt.Rows(i)("OPIS")
                                    drvk("DEVIZA") = "1"
                                    drvk("TECAJ") = "1"
                                    ' Amounts are formatted with the current culture's n2 pattern,
                                    ' then stripped of dots and spaces. Under a culture with a dot
                                    ' as group separator and a comma as decimal separator, 1234.5
                                    ' becomes 1.234,50 and then 1234,50.
                                    drvk("DEV_DUGUJE") = String.Format("{0:n2}", dt.Rows(i)("DUGUJE")).Replace(".", "").Replace(" ", "")
                                    drvk("DEV_POTRAZUJE") = String.Format("{0:n2}", dt.Rows(i)("POTRAZUJE")).Replace(".", "").Replace(" ", "")
                                    drvk("DUGUJE") = String.Format("{0:n2}", dt.Rows(i)("DUGUJE")).Replace(".", "").Replace(" ", "")
                                    drvk("POTRAZUJE") = String.Format("{0:n2}", dt.Rows(i)("POTRAZUJE")).Replace(".", "").Replace(" ", "")
                                    drvk("DATUM_PP") = dt.Rows(i)("DATUM_PP")

                                    dtRitam.Rows.Add(drvk)
                                End If
                            Next i
                        Else
                            ' Output table for the FIN layout: the same columns minus
                            ' ROK_PLACANJA, 21 in all.
                            dtRitam = New DataTable
                            Dim dRB As New DataColumn("RB", GetType(String))
                            Dim dMT As New DataColumn("MT", GetType(String))
                            Dim dDIM1 As New DataColumn("DIM1", GetType(String))
                            Dim dDIM2 As New DataColumn("DIM2", GetType(String))
                            Dim dDIM3 As New DataColumn("DIM3", GetType(String))
                            Dim dDATUM_KNJIZENJA As New DataColumn("DATUM_KNJIZENJA", GetType(String))
                            Dim dKONTO As New DataColumn("KONTO", GetType(String))
                            Dim dPARTNER_SIFRA As New DataColumn("PARTNER_SIFRA", GetType(String))
                            Dim dKLASA As New DataColumn("KLASA", GetType(String))
                            Dim dLOKALNI_DOK As New DataColumn("LOKALNI_DOK", GetType(String))
                            Dim dVEZNI_DOK As New DataColumn("VEZNI_DOK", GetType(String))
                            Dim dDATUM_DOK As New DataColumn("DATUM_DOK", GetType(String))
                            Dim dVALUTA As New DataColumn("VALUTA", GetType(String))
                            Dim dOPIS As New DataColumn("OPIS", GetType(String))
                            Dim dDEVIZA As New DataColumn("DEVIZA", GetType(String))
                            Dim dTECAJ As New DataColumn("TECAJ", GetType(String))
                            Dim dDEV_DUGUJE As New DataColumn("DEV_DUGUJE", GetType(String))
                            Dim dDEV_POTRAZUJE As New DataColumn("DEV_POTRAZUJE", GetType(String))
                            Dim dDUGUJE As New DataColumn("DUGUJE", GetType(String))
                            Dim dPOTRAZUJE As New DataColumn("POTRAZUJE", GetType(String))
                            Dim dDATUM_PP As New DataColumn("DATUM_PP", GetType(String))

                            dtRitam.Columns.Add(dRB)
                            dtRitam.Columns.Add(dMT)
                            dtRitam.Columns.Add(dDIM1)
                            dtRitam.Columns.Add(dDIM2)
                            dtRitam.Columns.Add(dDIM3)
                            dtRitam.Columns.Add(dDATUM_KNJIZENJA)
                            dtRitam.Columns.Add(dKONTO)
                            dtRitam.Columns.Add(dPARTNER_SIFRA)
                            dtRitam.Columns.Add(dKLASA)
                            dtRitam.Columns.Add(dLOKALNI_DOK)
                            dtRitam.Columns.Add(dVEZNI_DOK)
                            dtRitam.Columns.Add(dDATUM_DOK)
                            dtRitam.Columns.Add(dVALUTA)
                            dtRitam.Columns.Add(dOPIS)
                            dtRitam.Columns.Add(dDEVIZA)
                            dtRitam.Columns.Add(dTECAJ)
                            dtRitam.Columns.Add(dDEV_DUGUJE)
                            dtRitam.Columns.Add(dDEV_POTRAZUJE)
                            dtRitam.Columns.Add(dDUGUJE)
                            dtRitam.Columns.Add(dPOTRAZUJE)
                            dtRitam.Columns.Add(dDATUM_PP)

                            For i As Integer = 0 To dt.Rows.Count - 1
                                If dt.Rows(i)("DUGUJE") <> 0 Or dt.Rows(i)("POTRAZUJE") <> 0 Then
                                    drvk = dtRitam.NewRow
                                    drvk("RB") = (i + 1).ToString
                                    drvk("MT") = dt.Rows(i)("RADNA_JEDINICA")
                                    drvk("DIM1") = ""
                                    drvk("DIM2") = ""
                                    drvk("DIM3") = ""
                                    drvk("DATUM_KNJIZENJA") = dt.Rows(i)("DATUM_DOK")
                                    drvk("KONTO") = dt.Rows(i)("KONTO")
                                    ' The partner code is written with a leading apostrophe, so
                                    ' 12345 becomes '12345.
                                    drvk("PARTNER_SIFRA") = "'" + dt.Rows(i)("OIB_PAR")
                                    drvk("KLASA") = dt.Rows(i)("VRSTA_KNJIZENJA")
                                    drvk("LOKALNI_DOK") = Strings.Left(dt.Rows(i)("BROJ_DOK"), 30)
                                    drvk("VEZNI_DOK") = Strings.Left(dt.Rows(i)("BROJ_DOK"), 30)
                                    drvk("DATUM_DOK") = dt.Rows(i)("DATUM_DOK")
                                    drvk("VALUTA") = dt.Rows(i)("DATUM_DOS")
                                    drvk("OPIS") = dt.Rows(i)("OPIS")
                                    drvk("DEVIZA") = "1"
                                    drvk("TECAJ") = "1"
                                    ' f2 gives two decimals and no group separators. Here only
                                    ' DUGUJE has its comma turned into a dot, but the write loop
                                    ' below converts all four amounts the same way. Under a
                                    ' comma-decimal culture, 1234.5 therefore ends as 1234.50 in
                                    ' every amount column.
                                    drvk("DEV_DUGUJE") = String.Format("{0:f2}", dt.Rows(i)("DUGUJE")).Replace(" ", "")
                                    drvk("DEV_POTRAZUJE") = String.Format("{0:f2}", dt.Rows(i)("POTRAZUJE")).Replace(" ", "")
                                    drvk("DUGUJE") = String.Format("{0:f2}", dt.Rows(i)("DUGUJE")).Replace(",", ".")
                                    drvk("POTRAZUJE") = String.Format("{0:f2}", dt.Rows(i)("POTRAZUJE")).Replace(" ", "")
                                    drvk("DATUM_PP") = dt.Rows(i)("DATUM_PP")

                                    dtRitam.Rows.Add(drvk)
                                End If
                            Next i
                        End If

                        If rbTemeljnica.Checked Then

                            If dtRitam.Rows.Count > 0 Then
                                Dim strRitamSaveFileName As String = ""
                                ' The path is the saved folder, or mSmartOfficeTalvenor\Ritam if
                                ' the setting is absent, then "MT <cost-centre text> od dd.MM.yyyy
                                ' do dd.MM.yyyy", then the file suffix with no separator, then
                                ' .txt. Two document types with the same naziv_datoteke therefore
                                ' write to the same path, and the later one overwrites the
                                ' earlier.
                                strRitamSaveFileName = GetSetting("Bratenex", "OM", "ExportWandLokacija", mSmartOfficeTalvenor & "\Ritam") & "\MT " & cboMT.Text & " od " & Format(dtpOd.Value, "dd.MM.yyyy") & " do " & Format(dtpDo.Value, "dd.MM.yyyy") & strFileName & ".txt"

                                Dim sbAppendTxt As New System.Text.StringBuilder

                                For i As Integer = 0 To dtRitam.Rows.Count - 1
                                    ' Each field is appended with a trailing semicolon. In this
                                    ' layout, stored values are written with no further
                                    ' conversion.
                                    sbAppendTxt.Append(dtRitam.Rows(i)("RB") & ";")
                                    sbAppendTxt.Append(dtRitam.Rows(i)("MT") & ";")
                                    sbAppendTxt.Append(dtRitam.Rows(i)("DIM1") & ";")
                                    sbAppendTxt.Append(dtRitam.Rows(i)("DIM2") & ";")
                                    sbAppendTxt.Append(dtRitam.Rows(i)("DIM3") & ";")
                                    sbAppendTxt.Append(dtRitam.Rows(i)("DATUM_KNJIZENJA") & ";")
                                    sbAppendTxt.Append(dtRitam.Rows(i)("KONTO") & ";")
                                    sbAppendTxt.Append(dtRitam.Rows(i)("PARTNER_SIFRA") & ";")
                                    sbAppendTxt.Append(dtRitam.Rows(i)("KLASA") & ";")

                                    sbAppendTxt.Append(dtRitam.Rows(i)("LOKALNI_DOK") & ";")
                                    sbAppendTxt.Append(dtRitam.Rows(i)("VEZNI_DOK") & ";")

                                    sbAppendTxt.Append(dtRitam.Rows(i)("DATUM_DOK") & ";")
                                    sbAppendTxt.Append(dtRitam.Rows(i)("ROK_PLACANJA") & ";")
                                    sbAppendTxt.Append(dtRitam.Rows(i)("VALUTA") & ";")
                                    sbAppendTxt.Append(dtRitam.Rows(i)("OPIS") & ";")
                                    sbAppendTxt.Append(dtRitam.Rows(i)("DEVIZA") & ";")
                                    sbAppendTxt.Append(dtRitam.Rows(i)("TECAJ") & ";")
                                    sbAppendTxt.Append(dtRitam.Rows(i)("DEV_DUGUJE") & ";")
                                    sbAppendTxt.Append(dtRitam.Rows(i)("DEV_POTRAZUJE") & ";")
                                    sbAppendTxt.Append(dtRitam.Rows(i)("DUGUJE") & ";")
                                    sbAppendTxt.Append(dtRitam.Rows(i)("POTRAZUJE") & ";")
                                    sbAppendTxt.Append(dtRitam.Rows(i)("DATUM_PP") & ";")
                                    ' Only the row's last character, the final semicolon at Length
                                    ' - 1, becomes a line break. Fields stay semicolon-separated
                                    ' and each line ends without a trailing semicolon, so 1;...;x;
                                    ' becomes 1;...;x followed by a newline.
                                    sbAppendTxt.Replace(";", vbNewLine, sbAppendTxt.Length - 1, 1)
                                Next
                                ' Passing False for append replaces any existing file at this
                                ' path.
                                My.Computer.FileSystem.WriteAllText(strRitamSaveFileName, sbAppendTxt.ToString, False)
                                ' The table is emptied after writing; the next document type
                                ' builds a fresh table anyway.
                                dtRitam.Clear()

                            End If

                        Else
                            If dtRitam.Rows.Count > 0 Then
                                Dim strRitamSaveFileName As String = ""
                                strRitamSaveFileName = GetSetting("Bratenex", "OM", "ExportWandLokacija", mSmartOfficeTalvenor & "\Ritam") & "\MT " & cboMT.Text & " od " & Format(dtpOd.Value, "dd.MM.yyyy") & " do " & Format(dtpDo.Value, "dd.MM.yyyy") & strFileName & ".txt"

                                Dim sbAppendTxt As New System.Text.StringBuilder

                                For i As Integer = 0 To dtRitam.Rows.Count - 1
                                    ' In this layout, commas in text fields such as KONTO, OPIS
                                    ' and the document numbers become dots before writing. Date
                                    ' fields are written unchanged.
                                    sbAppendTxt.Append(dtRitam.Rows(i)("RB").Replace(",", ".") & ";")
                                    sbAppendTxt.Append(dtRitam.Rows(i)("MT").ToString.Replace(",", ".") & ";")
                                    sbAppendTxt.Append(dtRitam.Rows(i)("DIM1").Replace(",", ".") & ";")
                                    sbAppendTxt.Append(dtRitam.Rows(i)("DIM2").Replace(",", ".") & ";")
                                    sbAppendTxt.Append(dtRitam.Rows(i)("DIM3").Replace(",", ".") & ";")
                                    sbAppendTxt.Append(dtRitam.Rows(i)("DATUM_KNJIZENJA") & ";")
                                    sbAppendTxt.Append(dtRitam.Rows(i)("KONTO").ToString.Replace(",", ".") & ";")
                                    sbAppendTxt.Append(dtRitam.Rows(i)("PARTNER_SIFRA").ToString.Replace(",", ".") & ";")
                                    sbAppendTxt.Append(dtRitam.Rows(i)("KLASA").ToString.Replace(",", ".") & ";")

                                    sbAppendTxt.Append(dtRitam.Rows(i)("LOKALNI_DOK").Replace(",", ".") & ";")
                                    sbAppendTxt.Append(dtRitam.Rows(i)("VEZNI_DOK").Replace(",", ".") & ";")

                                    sbAppendTxt.Append(dtRitam.Rows(i)("DATUM_DOK") & ";")
                                    sbAppendTxt.Append(dtRitam.Rows(i)("VALUTA") & ";")
                                    sbAppendTxt.Append(dtRitam.Rows(i)("OPIS").ToString.Replace(",", ".") & ";")
                                    sbAppendTxt.Append(dtRitam.Rows(i)("DEVIZA").Replace(",", ".") & ";")
                                    sbAppendTxt.Append(dtRitam.Rows(i)("TECAJ").Replace(",", ".") & ";")
                                    ' The stored amounts are already strings, and String.Format
                                    ' ignores the n2 specifier for a string argument. The text
                                    ' therefore passes through unchanged, and only the
                                    ' comma-to-dot replacement takes effect.
                                    sbAppendTxt.Append(String.Format("{0:n2}", dtRitam.Rows(i)("DEV_DUGUJE")).Replace(",", ".") & ";")
                                    sbAppendTxt.Append(String.Format("{0:n2}", dtRitam.Rows(i)("DEV_POTRAZUJE")).Replace(",", ".") & ";")
                                    sbAppendTxt.Append(String.Format("{0:n2}", dtRitam.Rows(i)("DUGUJE")).Replace(",", ".") & ";")
                                    sbAppendTxt.Append(String.Format("{0:n2}", dtRitam.Rows(i)("POTRAZUJE")).Replace(",", ".") & ";")
                                    sbAppendTxt.Append(dtRitam.Rows(i)("DATUM_PP") & ";")

                                    sbAppendTxt.Replace(";", vbNewLine, sbAppendTxt.Length - 1, 1)
                                Next
                                ' As in the other layout, this overwrites an existing file with
                                ' the same name.
                                My.Computer.FileSystem.WriteAllText(strRitamSaveFileName, sbAppendTxt.ToString, False)
                                dtRitam.Clear()

                            End If

                        End If
                    End If
                End If
            Next

            ' This point is reached once every document type has been processed, even if none of
            ' them produced a file.
            poruka_radim(True, "", "")
            XtraMessageBox.Show(ml_string(5352, "Prijenos podataka za WAND je uspješno završen !"), ml_string(5319, "PRIJENOS PODATAKA"), MessageBoxButtons.OK, MessageBoxIcon.Information)

        Catch ex As Exception
            ' Any database, conversion or file failure stops the remaining document types. Files
            ' already written for earlier types stay on disk, and the message shows the exception
            ' text.
            poruka_radim(True, "", "")
            XtraMessageBox.Show(ml_string(5353, "GREŠKA PRI PRIJENOSU PODATAKA ZA WAND !") & vbNewLine & vbNewLine & ex.Message, ml_string(5319, "PRIJENOS PODATAKA"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

End Class
