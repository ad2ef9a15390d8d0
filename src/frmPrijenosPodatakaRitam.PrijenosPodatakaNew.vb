' Exports booked entries from external bookings, either as one spreadsheet or CSV file per
' document type ("RITAM") or as a single fixed-width text file for all types ("SYNESIS"). The
' folder button fills txtLokacija. The export button saves that folder as a registry setting. It
' then reads the document types that have bookings of the current m_VrstaPrijenosa kind and calls
' get_VanjskaKnjizenja once per selected type with the cost-centre and date filters. The RITAM
' files are written inside the loop. The SYNESIS lines gather in one StringBuilder and are written
' only after every type has been read.
Imports vb = Microsoft.VisualBasic
Imports System.Text
Imports System.Data.SqlClient
Imports DevExpress.XtraEditors

Partial Public Class frmPrijenosPodatakaRitam
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Lets the user pick the export folder; the dialog opens with the desktop selected, or with the
    ''' client's C: drive on a server install.
    ''' </summary>
    Private Sub btnLokacija_Click(sender As Object, e As EventArgs) Handles btnLokacija.Click
        Dim fbNewLokacija As New FolderBrowserDialog
        fbNewLokacija.Description = ml_string(5336, "Odaberite direktorij za export...")
        fbNewLokacija.ShowNewFolderButton = True
        ' SO_srv.talvenor in the default folder marks a server install, where the browser starts at the
        ' Remote Desktop client's C: drive.
        If Dir(mSmartOfficeTalvenor_Def & "\SO_srv.talvenor") <> "" Then
            fbNewLokacija.RootFolder = Environment.SpecialFolder.Desktop
            fbNewLokacija.SelectedPath = "\\tsclient\c"
        Else
            fbNewLokacija.RootFolder = Environment.SpecialFolder.Desktop
        End If

        If fbNewLokacija.SelectedPath = "" Then fbNewLokacija.SelectedPath = My.Computer.FileSystem.SpecialDirectories.Desktop
        If fbNewLokacija.ShowDialog() = Windows.Forms.DialogResult.OK Then
            txtLokacija.Text = fbNewLokacija.SelectedPath
        End If
    End Sub

    ''' <summary>
    ''' Exports booked entries for each selected document type, then reports success unless an export
    ''' failed. Any exception stops the remaining types, and files already written stay on disk.
    ''' </summary>
    Private Sub btnPrijenosPodatakaNew_Click(sender As Object, e As EventArgs) Handles btnPrijenosPodatakaNew.Click
        If XtraMessageBox.Show(ml_string(3310, "JESTE LI SIGURNI ?"), ml_string(5319, "PRIJENOS PODATAKA"), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.No Then Exit Sub
        ' Called with False before the work starts and with True on every later exit path,
        ' including the early return and the Catch. Any new exit path must make the same True
        ' call.
        poruka_radim(False, "", "")
        ' Pumps pending window messages so the form repaints before the blocking database and file
        ' work begins.
        Application.DoEvents()

        Dim myExportLokacija As String = ""
        myExportLokacija = txtLokacija.Text
        ' The RITAM file paths below read this value back through GetSetting. As a result, the
        ' saved text box value, not the mSmartOfficeTalvenor default, decides the RITAM output
        ' folder. SYNESIS uses myExportLokacija directly.
        SaveSetting("Bratenex", "OM", "ExportRitamLokacija", myExportLokacija)

        Dim strBuilder As New StringBuilder
        ' Set only when ExportToExcel or ExportToCSV returns False. A failed type does not stop
        ' the loop. The flag only suppresses the final success message.
        Dim greskaExporta As Boolean = False

        Try
            Dim MyVRD As DataTable, MyDataTable As DataTable
            MyVRD = Nothing
            MyDataTable = Nothing

            Dim NazivDatoteke As String
            NazivDatoteke = Nothing

            Dim rowVRD As DataRow
            rowVRD = Nothing

            ' Lists the document types that have external bookings of the current transfer kind,
            ' joined to their scheme rows. The file name falls back to the type code when
            ' naziv_datoteke is NULL or blank. The kind is upper-cased and its single quotes are
            ' doubled, because it is concatenated into the SQL text.
            MyVRD = SelectResult("SELECT vrsta_dok,CASE WHEN ISNULL(naziv_datoteke,'')='' then vrsta_dok ELSE naziv_datoteke END naziv_datoteke FROM vkvrstedok vd INNER JOIN (SELECT DISTINCT vrsta_dok FROM dbo.VanjskaKnjizenja WHERE tip_vanjskog_knjizenja='" & m_VrstaPrijenosa.ToUpper.Replace("'", "''") & "') vkvd ON vd.vk_vrste_dok=vkvd.vrsta_dok ", Nothing, True)

            ' With no matching types, nothing is exported and no file is created or overwritten.
            If MyVRD.Rows.Count < 1 Then
                poruka_radim(True, "", "")
                XtraMessageBox.Show(ml_string(5351, "Nema definiranih shema knjiženja !"), ml_string(5319, "PRIJENOS PODATAKA"), MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If

            For Each rowVRD In MyVRD.Rows
                ' A type is exported when it equals the combo selection. The selection "*" exports
                ' every listed type.
                If rowVRD.Item("vrsta_dok") = cboVRD.SelectedValue Or cboVRD.SelectedValue = "*" Then
                    Dim p(4) As SqlParameter
                    p(0) = New SqlParameter("@MT", SqlDbType.BigInt)
                    p(1) = New SqlParameter("@od", SqlDbType.DateTime)
                    p(2) = New SqlParameter("@do", SqlDbType.DateTime)
                    p(3) = New SqlParameter("@vrdok", SqlDbType.NVarChar)
                    p(4) = New SqlParameter("@tipknjizenja", SqlDbType.NVarChar)
                    ' Selecting the combo's first entry sends 0 as @MT instead of that entry's
                    ' value.
                    p(0).Value = If(cboMT.SelectedIndex = 0, 0, cboMT.SelectedValue)
                    ' The start is truncated to midnight and the end is pushed to 23:59:59, so
                    ' every booking on the last chosen day is included. For example, picking the
                    ' same day for both bounds covers that whole day.
                    p(1).Value = Date.Parse(Format(dtpOd.Value, "yyyy-MM-dd 00:00:00"))
                    p(2).Value = Date.Parse(Format(dtpDo.Value, "yyyy-MM-dd 23:59:59"))
                    p(3).Value = rowVRD.Item("vrsta_dok")
                    p(4).Value = m_VrstaPrijenosa.ToUpper
                    MyDataTable = SelectFromSP("get_VanjskaKnjizenja", p, Nothing)

                    If m_VrstaPrijenosa.ToUpper = "RITAM" Then
                        If MyDataTable IsNot Nothing Then
                            ' The file name is read here, before rowVRD is reused below to hold
                            ' new output rows. Reading it later would hit a row of l_MyDataTable,
                            ' which has no naziv_datoteke column.
                            NazivDatoteke = rowVRD.Item("naziv_datoteke")

                            If MyDataTable.Rows.Count > 0 Then

                                ' The output header text and column order come from the string
                                ' passed to each DataColumn and from the order of the Columns.Add
                                ' calls, not from the variable names. Keep these two in step when
                                ' adding a column.
                                Dim l_MyDataTable As New DataTable
                                Dim l_DG_Col As New DataColumn("KONTO", GetType(String))
                                Dim l_DG_Konto As New DataColumn("OPIS", GetType(String))
                                Dim l_DG_Opis As New DataColumn("DATUM_PP", GetType(String))
                                Dim l_DG_Datum_pp As New DataColumn("DUGUJE", GetType(String))
                                Dim l_DG_Duguje As New DataColumn("POTRAZUJE", GetType(String))
                                Dim l_DG_Potrazuje As New DataColumn("OIB_PAR", GetType(String))
                                Dim l_DG_Oib_par As New DataColumn("BROJ_DOK", GetType(String))
                                Dim l_DG_Broj_dok As New DataColumn("DATUM_DOK", GetType(String))
                                Dim l_DG_Datum_dok As New DataColumn("DATUM_DOS", GetType(String))
                                Dim l_DG_Datum_dos As New DataColumn("RADNA_JEDINICA", GetType(String))

                                Dim l_DG_Radna_jedinica As New DataColumn("VRSTA_KNJIZENJA", GetType(String))
                                Dim l_DG_Vrsta_knjizenja As New DataColumn("SIFRA_KNJIGE", GetType(String))
                                Dim l_DG_Sifra_knjige As New DataColumn("DATUM", GetType(String))
                                Dim l_DG_Datum_knjizenja As New DataColumn("OSNOVICA25", GetType(String))
                                Dim l_DG_Osnovica25 As New DataColumn("POREZ25", GetType(String))
                                Dim l_DG_Porez25 As New DataColumn("OSNOVICA23", GetType(String))
                                Dim l_DG_Osnovica23 As New DataColumn("POREZ23", GetType(String))
                                Dim l_DG_Porez23 As New DataColumn("OSNOVICA10", GetType(String))
                                Dim l_DG_Osnovica10 As New DataColumn("POREZ10", GetType(String))
                                Dim l_DG_Porez10 As New DataColumn("OSNOVICA5", GetType(String))
                                Dim l_DG_Osnovica5 As New DataColumn("POREZ5", GetType(String))
                                Dim l_DG_Porez5 As New DataColumn("OSNOVICA0", GetType(String))
                                Dim l_DG_Osnovica0 As New DataColumn("NEOPOREZIVO", GetType(String))
                                Dim l_DG_Neoporezivo As New DataColumn("NEPRIZN_TROSAK", GetType(String))
                                Dim l_DG_Neprizn_trosak As New DataColumn("OSNOVICA13", GetType(String))
                                Dim l_DG_Osnovica13 As New DataColumn("POREZ13", GetType(String))
                                Dim l_DG_Porez13 As New DataColumn("PROLAZNO", GetType(String))

                                l_MyDataTable.Columns.Add(l_DG_Col)
                                l_MyDataTable.Columns.Add(l_DG_Konto)
                                l_MyDataTable.Columns.Add(l_DG_Opis)
                                l_MyDataTable.Columns.Add(l_DG_Datum_pp)
                                l_MyDataTable.Columns.Add(l_DG_Duguje)
                                l_MyDataTable.Columns.Add(l_DG_Potrazuje)
                                l_MyDataTable.Columns.Add(l_DG_Oib_par)
                                l_MyDataTable.Columns.Add(l_DG_Broj_dok)
                                l_MyDataTable.Columns.Add(l_DG_Datum_dok)
                                l_MyDataTable.Columns.Add(l_DG_Datum_dos)

                                l_MyDataTable.Columns.Add(l_DG_Radna_jedinica)
                                l_MyDataTable.Columns.Add(l_DG_Vrsta_knjizenja)
                                l_MyDataTable.Columns.Add(l_DG_Sifra_knjige)
                                l_MyDataTable.Columns.Add(l_DG_Datum_knjizenja)
                                l_MyDataTable.Columns.Add(l_DG_Osnovica25)
                                l_MyDataTable.Columns.Add(l_DG_Porez25)
                                l_MyDataTable.Columns.Add(l_DG_Osnovica23)
                                l_MyDataTable.Columns.Add(l_DG_Porez23)
                                l_MyDataTable.Columns.Add(l_DG_Osnovica10)
                                l_MyDataTable.Columns.Add(l_DG_Porez10)
                                l_MyDataTable.Columns.Add(l_DG_Osnovica5)
                                l_MyDataTable.Columns.Add(l_DG_Porez5)
                                l_MyDataTable.Columns.Add(l_DG_Osnovica0)
                                l_MyDataTable.Columns.Add(l_DG_Neoporezivo)
                                l_MyDataTable.Columns.Add(l_DG_Neprizn_trosak)
                                l_MyDataTable.Columns.Add(l_DG_Osnovica13)
                                l_MyDataTable.Columns.Add(l_DG_Porez13)

                                ' Only the CSV layout carries the four partner detail columns. The
                                ' XLS layout ends at PROLAZNO.
                                If rbCSV.Checked Then
                                    Dim l_DG_MBPar As New DataColumn("MB_PAR", GetType(String))
                                    Dim l_DG_NazivPar As New DataColumn("NAZIV_PAR", GetType(String))
                                    Dim l_DG_AdresaPar As New DataColumn("ADRESA_PAR", GetType(String))
                                    Dim l_DG_MjestoPar As New DataColumn("MJESTO_PAR", GetType(String))
                                    l_MyDataTable.Columns.Add(l_DG_MBPar)
                                    l_MyDataTable.Columns.Add(l_DG_NazivPar)
                                    l_MyDataTable.Columns.Add(l_DG_AdresaPar)
                                    l_MyDataTable.Columns.Add(l_DG_MjestoPar)
                                End If

                                For i = 0 To MyDataTable.Rows.Count - 1
                                    ' Rows where both DUGUJE and POTRAZUJE are zero are left out.
                                    ' A row with DUGUJE 0 and POTRAZUJE 15 is kept.
                                    If MyDataTable.Rows(i).Item("DUGUJE") <> 0 Or MyDataTable.Rows(i).Item("POTRAZUJE") <> 0 Then

                                        rowVRD = l_MyDataTable.NewRow()

                                        'Odabir redova
                                        rowVRD.Item("KONTO") = MyDataTable.Rows(i).Item("KONTO")
                                        rowVRD.Item("OPIS") = MyDataTable.Rows(i).Item("OPIS")
                                        rowVRD.Item("DATUM_PP") = MyDataTable.Rows(i).Item("DATUM_PP")
                                        ' Each amount cell holds the value's ToString text with
                                        ' every comma turned into a dot. For example, "1234,5"
                                        ' becomes "1234.5", so the output uses a dot decimal
                                        ' separator whatever the culture.
                                        rowVRD.Item("DUGUJE") = String.Format("{0:n2}", MyDataTable.Rows(i).Item("DUGUJE").ToString()).Replace(",", ".")
                                        rowVRD.Item("POTRAZUJE") = String.Format("{0:n2}", MyDataTable.Rows(i).Item("POTRAZUJE").ToString()).Replace(",", ".")
                                        ' For XLS a leading apostrophe is added so Excel stores
                                        ' the value as text. This keeps leading zeros and stops
                                        ' long digit strings from turning into numbers.
                                        rowVRD.Item("OIB_PAR") = (If(rbXLS.Checked, "'", "") + MyDataTable.Rows(i).Item("OIB_PAR"))
                                        ' The document number is cut to its first 30 characters
                                        ' before the XLS apostrophe is added.
                                        rowVRD.Item("BROJ_DOK") = If(rbXLS.Checked, "'", "") & vb.Left(MyDataTable.Rows(i).Item("BROJ_DOK"), 30)
                                        rowVRD.Item("DATUM_DOK") = MyDataTable.Rows(i).Item("DATUM_DOK")
                                        rowVRD.Item("DATUM_DOS") = MyDataTable.Rows(i).Item("DATUM_DOS")
                                        rowVRD.Item("RADNA_JEDINICA") = MyDataTable.Rows(i).Item("RADNA_JEDINICA")

                                        rowVRD.Item("VRSTA_KNJIZENJA") = MyDataTable.Rows(i).Item("VRSTA_KNJIZENJA")
                                        rowVRD.Item("SIFRA_KNJIGE") = MyDataTable.Rows(i).Item("SIFRA_KNJIGE")
                                        rowVRD.Item("DATUM") = MyDataTable.Rows(i).Item("DATUM")
                                        rowVRD.Item("OSNOVICA25") = String.Format("{0:n2}", MyDataTable.Rows(i).Item("OSNOVICA25").ToString()).Replace(",", ".")
                                        rowVRD.Item("POREZ25") = String.Format("{0:n2}", MyDataTable.Rows(i).Item("POREZ25").ToString()).Replace(",", ".")
                                        rowVRD.Item("OSNOVICA23") = String.Format("{0:n2}", MyDataTable.Rows(i).Item("OSNOVICA23").ToString()).Replace(",", ".")
                                        rowVRD.Item("POREZ23") = String.Format("{0:n2}", MyDataTable.Rows(i).Item("POREZ23").ToString()).Replace(",", ".")
                                        ' The 10 columns carry data only when the start date's
                                        ' year is exactly 2013. For any other start year they are
                                        ' written as empty strings.
                                        rowVRD.Item("OSNOVICA10") = If(Year(dtpOd.Value) = 2013, String.Format("{0:n2}", MyDataTable.Rows(i).Item("OSNOVICA10").ToString()).Replace(",", "."), "")
                                        rowVRD.Item("POREZ10") = If(Year(dtpOd.Value) = 2013, String.Format("{0:n2}", MyDataTable.Rows(i).Item("POREZ10").ToString()).Replace(",", "."), "")
                                        rowVRD.Item("OSNOVICA5") = String.Format("{0:n2}", MyDataTable.Rows(i).Item("OSNOVICA5").ToString()).Replace(",", ".")
                                        rowVRD.Item("POREZ5") = String.Format("{0:n2}", MyDataTable.Rows(i).Item("POREZ5").ToString()).Replace(",", ".")
                                        rowVRD.Item("OSNOVICA0") = String.Format("{0:n2}", MyDataTable.Rows(i).Item("OSNOVICA0").ToString()).Replace(",", ".")
                                        rowVRD.Item("NEOPOREZIVO") = String.Format("{0:n2}", MyDataTable.Rows(i).Item("NEOPOREZIVO").ToString()).Replace(",", ".")
                                        rowVRD.Item("NEPRIZN_TROSAK") = String.Format("{0:n2}", 0.ToString()).Replace(",", ".")

                                        ' The 13 columns carry data only when the start year is
                                        ' after 2013. For a start in 2013 or earlier they are
                                        ' empty. As a result, a 2013 start fills the 10 columns
                                        ' and blanks these.
                                        rowVRD.Item("OSNOVICA13") = If(Year(dtpOd.Value) > 2013, String.Format("{0:n2}", MyDataTable.Rows(i).Item("OSNOVICA13").ToString()).Replace(",", "."), "")
                                        rowVRD.Item("POREZ13") = If(Year(dtpOd.Value) > 2013, String.Format("{0:n2}", MyDataTable.Rows(i).Item("POREZ13").ToString()).Replace(",", "."), "")

                                        rowVRD.Item("PROLAZNO") = String.Format("{0:n2}", 0.ToString()).Replace(",", ".")

                                        If rbCSV.Checked Then
                                            rowVRD.Item("MB_PAR") = MyDataTable.Rows(i).Item("MB_PAR")
                                            rowVRD.Item("NAZIV_PAR") = MyDataTable.Rows(i).Item("NAZIV_PAR")
                                            rowVRD.Item("ADRESA_PAR") = MyDataTable.Rows(i).Item("ADRESA_PAR")
                                            rowVRD.Item("MJESTO_PAR") = MyDataTable.Rows(i).Item("MJESTO_PAR")
                                        End If

                                        ' Rows are added only after every cell is set. The
                                        ' CSV-only columns are set only when rbCSV is checked,
                                        ' because in that case only they exist in the table.
                                        l_MyDataTable.Rows.Add(rowVRD)

                                    End If
                                Next

                                ' No file is written for a type whose rows were all filtered out
                                ' as zero. Any older file of that name stays as it was.
                                If l_MyDataTable.Rows.Count > 0 Then

                                    Dim l_Err As String = ""
                                    If rbXLS.Checked Then
                                        ' The XLS name is "MT <cost centre text> od <start> do
                                        ' <end>" followed directly by the file name with no
                                        ' separator. Dates use dd.MM.yyyy and the extension is
                                        ' .xls, so each date range gets its own file.
                                        If Not ExportToExcel(GetSetting("Bratenex", "OM", "ExportRitamLokacija", mSmartOfficeTalvenor & "\Ritam") & "\MT " & cboMT.Text & " od " & Format(dtpOd.Value, "dd.MM.yyyy") & " do " & Format(dtpDo.Value, "dd.MM.yyyy") & NazivDatoteke & ".xls", l_MyDataTable, NazivDatoteke, l_Err) Then
                                            XtraMessageBox.Show("GREŠKA PRI EXPORTU U EXCEL" & vbNewLine & vbNewLine & l_Err, "FinPregled", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                            greskaExporta = True
                                        End If
                                    Else
                                        ' For CSV, only the file name "PRM" gets the dated "MT ...
                                        ' od ... do ..." name. Every other type is written as just
                                        ' <name>.csv, so a rerun replaces the earlier file. The
                                        ' text is encoded with code page 1250.
                                        If Not ExportToCSV(GetSetting("Bratenex", "OM", "ExportRitamLokacija", mSmartOfficeTalvenor & "\Ritam") & "\" & If(NazivDatoteke = "PRM", "\MT " & cboMT.Text & " od " & Format(dtpOd.Value, "dd.MM.yyyy") & " do " & Format(dtpDo.Value, "dd.MM.yyyy") & NazivDatoteke, NazivDatoteke) & ".csv", l_MyDataTable, NazivDatoteke, l_Err, Encoding.GetEncoding(1250)) Then
                                            XtraMessageBox.Show("GREŠKA PRI EXPORTU U CSV" & vbNewLine & vbNewLine & l_Err, "FinPregled", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                            greskaExporta = True
                                        End If
                                    End If

                                End If

                            End If
                        End If

                    ElseIf m_VrstaPrijenosa.ToUpper = "SYNESIS" Then
                        If MyDataTable IsNot Nothing Then
                            NazivDatoteke = rowVRD.Item("naziv_datoteke")

                            If MyDataTable.Rows.Count > 0 Then
                                ' Each kept row becomes one fixed-width line. The widths are konto
                                ' 12, blank document number 7, OIB 11, booking kind 25, debit 14
                                ' and credit 14 (both right-aligned), the two dates 8 each, and
                                ' the cost centre 5 right-aligned. That makes 104 characters when
                                ' no field overflows. Padding never truncates, so a longer value
                                ' shifts the rest of its line.
                                For i = 0 To MyDataTable.Rows.Count - 1
                                    If MyDataTable.Rows(i).Item("DUGUJE") <> 0 Or MyDataTable.Rows(i).Item("POTRAZUJE") <> 0 Then
                                        strBuilder.Append(MyDataTable.Rows(i).Item("KONTO").ToString.PadRight(12))
                                        strBuilder.Append("".ToString.PadRight(7)) 'BR.DOK.
                                        strBuilder.Append("" & MyDataTable.Rows(i).Item("OIB_PAR").ToString.PadRight(11))
                                        strBuilder.Append("" & MyDataTable.Rows(i).Item("VRSTA_KNJIZENJA").ToString.PadRight(25))
                                        ' Amounts are formatted with two decimals and a dot
                                        ' separator, then left-padded. For example, 1234.5 becomes
                                        ' "1234.50" preceded by seven spaces to fill 14.
                                        strBuilder.Append(Format(MyDataTable.Rows(i).Item("DUGUJE"), "#0.00").Replace(",", ".").PadLeft(14))
                                        strBuilder.Append(Format(MyDataTable.Rows(i).Item("POTRAZUJE"), "#0.00").Replace(",", ".").PadLeft(14))
                                        ' The dots are stripped from the date text before padding
                                        ' to 8, so these fields must arrive as text from the
                                        ' procedure.
                                        strBuilder.Append((MyDataTable.Rows(i).Item("DATUM_DOK").replace(".", "")).PadRight(8))
                                        strBuilder.Append((MyDataTable.Rows(i).Item("DATUM_DOS").replace(".", "")).PadRight(8))
                                        strBuilder.Append((MyDataTable.Rows(i).Item("RADNA_JEDINICA").ToString.PadLeft(5))) '5 br MT porezne bilance
                                        strBuilder.Append(vbNewLine)
                                    End If
                                Next
                            End If

                        End If

                    End If

                End If
            Next

            ' All SYNESIS types go into a single eFIN.txt in the chosen folder. Any existing file
            ' is overwritten, and the text is Windows-1250 encoded. If no row passed the filter,
            ' an empty file is still written.
            If m_VrstaPrijenosa.ToUpper = "SYNESIS" Then My.Computer.FileSystem.WriteAllText(myExportLokacija & "\eFIN.txt", strBuilder.ToString(), False, Encoding.GetEncoding("Windows-1250"))

            poruka_radim(True, "", "")

            ' The success message appears only if no export returned False. Failures were already
            ' reported one by one in their own message boxes.
            If Not greskaExporta Then XtraMessageBox.Show(ml_string(5344, "Prijenos podataka je uspješno završen !"), ml_string(5319, "PRIJENOS PODATAKA"), MessageBoxButtons.OK, MessageBoxIcon.Information)

        Catch ex As Exception
            ' Any exception ends the whole run at once. Types not yet reached are skipped, RITAM
            ' files already written remain, and the SYNESIS file is not written at all.
            poruka_radim(True, "", "")
            XtraMessageBox.Show(ml_string(5340, "GREŠKA PRI PRIJENOSU PODATAKA !") & vbNewLine & vbNewLine & ex.Message, ml_string(5319, "PRIJENOS PODATAKA"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

End Class
