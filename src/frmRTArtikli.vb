' Lets the user pick a cost centre (MT) and a set of departments, loads the articles from their
' latest calculations into a grid, and writes them to export files for a handheld terminal in one
' of three layouts chosen by the stored RTModel setting. Ticking departments calls OdjeliArtikli,
' which counts the matching articles, fills mTableIDArtikla and enables or disables the export
' button. btnRTArtikli_Click fills a temporary table through a stored procedure, binds the
' filtered result to dgRTArtikli and starts BackgroundWorker1, whose DoWork writes the files from
' that grid and sets mGreska on any failure. RunWorkerCompleted reads mGreska and then either
' offers to start an external program or copies the files to the device through RAPI. Changing the
' cost centre resets every selection through ObrisiOdjele.
Imports DevExpress.XtraEditors
Imports OpenNETCF.Desktop.Communication
Public Class frmRTArtikli
    ''' <summary>
    ''' Distinct article IDs for the chosen cost centre and departments. OdjeliArtikli fills it and
    ''' ObrisiOdjele clears it; btnRTArtikli_Click only checks its row count, to stop early when it
    ''' is empty.
    ''' </summary>
    Private mTableIDArtikla As New DataTable
    ''' <summary>
    ''' Set by DoWork whenever a step fails and reset just before each run. RunWorkerCompleted skips
    ''' the success prompt and the transfer when it is True, because the error has already been
    ''' shown.
    ''' </summary>
    Private mGreska As Boolean = False
    ''' <summary>
    ''' Cost centre captured when loading starts. Model 2 writes it as the last column of every
    ''' Artikli.txt line, so moving the combo while the worker runs does not change the exported
    ''' value.
    ''' </summary>
    Private mMT As Long
    Private Sub frmRTArtikli_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        cboMT.DataSource = modSmartOffice.SelectResult("Select MT,NazivMT from MT order by NazivMT", Nothing, True)
        cboMT.DisplayMember = "NazivMT"
        cboMT.ValueMember = "MT"
        ' Val turns a missing or non-numeric DefMT setting into 0. Any index change raised here
        ' reaches ObrisiOdjele, which is harmless before NapuniOdjele runs because it checks
        ' RowCount first.
        cboMT.SelectedValue = CLng(Val(GetSetting("Bratenex", "OM", "DefMT", "0")))

        mGreska = False
        ' Models 0 and 1 write a single file whose path comes from the RTUlaz setting shown in
        ' this label. Model 2 writes fixed files under mSmartOfficeTalvenor, so the label is
        ' hidden and left empty.
        If GetSetting("Bratenex", "OM", "RTModel", "0") <> "2" Then
            lblPathRTUlaz.Text = GetSetting("Bratenex", "OM", "RTUlaz", "D:\")
        ElseIf GetSetting("Bratenex", "OM", "RTModel", "0") = "2" Then
            lblPathRTUlaz.Text = ""
            lblPathRTUlaz.Visible = False
        End If

        NapuniOdjele()
    End Sub
    ''' <summary>
    ''' The rest of the form reads the columns OdabirOdjel (the tick) and ID from this grid, so both
    ''' must be present in it.
    ''' </summary>
    Private Sub NapuniOdjele()
        Dim dt As DataTable = modSmartOffice.SelectResult("Select * from Odjeli order by ID", Nothing, True)
        dgvOdjeli.DataSource = dt
    End Sub
    ''' <summary>
    ''' Builds the sort clause "Barcode ASC" or "Barcode DESC". A sortOrder of 1 gives DESC and any
    ''' other value gives ASC. The same table instance is returned with its DefaultView.Sort set,
    ''' and a grid bound to a DataTable shows it through DefaultView, so the rows appear ordered by
    ''' Barcode.
    ''' </summary>
    Private Function AlphabeticSort(ByVal dtTable As DataTable, ByVal sortOrder As Integer) As DataTable
        Dim ds As New DataSet
        Dim sortColumn As String = "Barcode"
        Dim sortDirection As String = ""
        Dim strSortClause As String = "{0} {1}"

        ' Determine the direction to sort:
        Select Case sortOrder
            Case 0
                sortDirection = "ASC"
            Case 1
                sortDirection = "DESC"
            Case Else
                sortDirection = "ASC"
        End Select

        dtTable.DefaultView.Sort = String.Format(strSortClause, sortColumn, sortDirection)
        Return dtTable.DefaultView.Table
    End Function
    ''' <summary>
    ''' Counts the grid rows whose Barcode is not the all-zero value, which are the rows the writers
    ''' skip. The header count in models 1 and 2 therefore matches the number of records written: 10
    ''' rows with 2 zero barcodes give 8.
    ''' </summary>
    Private Function BrojZapisaRT() As Integer
        Dim n As Integer = 0
        For i As Integer = 0 To dgRTArtikli.Rows.Count - 1
            If dgRTArtikli.Rows(i).Cells("Barcode").Value <> "0000000000000" Then
                n = n + 1
            End If
        Next i
        Return n
    End Function
    Private Sub BackgroundWorker1_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker1.DoWork
        ' Models 0 and 1 first create or empty the target file, because every later write appends.
        ' If creation fails, the worker reports the error, sets the flag and stops.
        If GetSetting("Bratenex", "OM", "RTModel", "0") <> "2" Then
            Try
                Dim fs As System.IO.FileStream = System.IO.File.Create(lblPathRTUlaz.Text)
                fs.Flush()
                fs.Close()

            Catch ex As Exception
                XtraMessageBox.Show(ml_string(5649, "Greška pri kreiranju datoteke ") & lblPathRTUlaz.Text, ml_string(5650, "Priprema artikala za slanje na RT"), MessageBoxButtons.OK, MessageBoxIcon.Error)
                mGreska = True
                Exit Sub
            End Try
        End If

        ' Each record is one line of fixed width: a 13-character barcode, a 16-character name and
        ' a 6-character price, 35 characters in all plus CRLF. The file ends with "ARTIKLI" and no
        ' line break.
        If GetSetting("Bratenex", "OM", "RTModel", "0") = "0" Then

            Try
                If dgRTArtikli.RowCount > 0 Then
                    For i As Integer = 0 To dgRTArtikli.Rows.Count - 1
                        'PODATCI ZA PT-70
                        Dim StrBarcode As String = "0000000000000"
                        Dim StrNazivArtikla As String = "                "
                        Dim StrCijena As String = "      "
                        If dgRTArtikli.Rows(i).Cells("Barcode").Value = StrBarcode Then

                        Else
                            StrBarcode = dgRTArtikli.Rows(i).Cells("Barcode").Value
                            StrBarcode = Trim(StrBarcode)
                            ' Mid cuts the barcode to 13 characters and PadRight fills it to
                            ' exactly 13, so "12345678" becomes "12345678" followed by five
                            ' spaces.
                            StrBarcode = Mid(StrBarcode, 1, 13) 'duzina BARCODEa za stari RT je 13 znaka
                            StrBarcode = StrBarcode.PadRight(13, " ")

                            StrNazivArtikla = dgRTArtikli.Rows(i).Cells("NazivArtikla").Value
                            StrNazivArtikla = Trim(StrNazivArtikla)
                            StrNazivArtikla = Mid(StrNazivArtikla, 1, 16) '16 znakova za Naziv artikla za RT
                            StrNazivArtikla = StrNazivArtikla.PadRight(16, " ")

                            ' The price is written in whole cents. 12.5 gives 1250, written as
                            ' "1250  ". CLng rounds to the nearest whole number. Mid keeps only
                            ' the first 6 digits, so 12345.67 becomes 1234567 and then "123456".
                            StrCijena = CLng(dgRTArtikli.Rows(i).Cells("Cijena").Value * 100).ToString
                            StrCijena = Trim(StrCijena)
                            StrCijena = Mid(StrCijena, 1, 6)
                            StrCijena = StrCijena.PadRight(6, " ")

                            ' The name is uppercased and Croatian letters are mapped to ASCII
                            ' after padding. Each replacement swaps one character for one, so the
                            ' field stays at 16 characters.
                            Dim uCaseNaziv As String = StrNazivArtikla.ToUpper
                            Dim s As String = uCaseNaziv.Replace("Š", "S")
                            Dim s1 As String = s.Replace("Đ", "D")
                            Dim s2 As String = s1.Replace("Č", "C")
                            Dim s3 As String = s2.Replace("Ć", "C")
                            Dim s4 As String = s3.Replace("Ž", "Z")

                            ' The file is opened in append mode once per row, so each record lands
                            ' after the ones before it in the file emptied above.
                            Using sw As New System.IO.StreamWriter(lblPathRTUlaz.Text, True)
                                sw.Write(StrBarcode & s4 & StrCijena & vbCrLf)
                                sw.Close()
                            End Using
                        End If

                        ' The row index is passed as the progress value. prog1.Maximum is set to
                        ' the grid's row count before the worker starts, so the bar follows the
                        ' rows.
                        BackgroundWorker1.ReportProgress(i)
                        Application.DoEvents()
                    Next i

                    Using sw As New System.IO.StreamWriter(lblPathRTUlaz.Text, True)
                        sw.Write("ARTIKLI")
                        sw.Close()
                    End Using
                End If
            Catch ex As Exception
                XtraMessageBox.Show(ml_string(5651, "GREŠKA PRI PRIPREMI PODATAKA ZA RT !"), ml_string(2687, "Priprema artikala za RT"), MessageBoxButtons.OK, MessageBoxIcon.Error)
                mGreska = True
            End Try

        ElseIf GetSetting("Bratenex", "OM", "RTModel", "0") = "1" Then
            Try
                If dgRTArtikli.RowCount > 0 Then
                    Using sw As New System.IO.StreamWriter(lblPathRTUlaz.Text, True)
                        ' Example: 42 rows give "00042 2". PadLeft never truncates, so counts
                        ' above 99999 widen the field. Zero-barcode rows are skipped and not
                        ' counted.
                        sw.Write(BrojZapisaRT().ToString.PadLeft(5, "0") & " " & "2" & vbCrLf)
                        sw.Close()
                    End Using

                    For i As Integer = 0 To dgRTArtikli.Rows.Count - 1
                        'PODATCI ZA PT-90
                        Dim StrBarcode As String = "0000000000000"
                        Dim StrNazivArtikla As String = "                "
                        Dim StrCijena As String = "      "
                        If dgRTArtikli.Rows(i).Cells("Barcode").Value = StrBarcode Then

                        Else
                            ' Unlike model 0, the barcode is only trimmed here, so its length
                            ' passes through unchanged.
                            StrBarcode = dgRTArtikli.Rows(i).Cells("Barcode").Value
                            StrBarcode = Trim(StrBarcode)

                            StrNazivArtikla = dgRTArtikli.Rows(i).Cells("NazivArtikla").Value
                            StrNazivArtikla = Trim(StrNazivArtikla)
                            StrNazivArtikla = Mid(StrNazivArtikla, 1, 26) '26 znakova za Naziv artikla za RT
                            StrNazivArtikla = StrNazivArtikla.PadRight(26, " ")
                            Dim uCaseNaziv As String = StrNazivArtikla.ToUpper
                            Dim s As String = uCaseNaziv.Replace("Š", "S")
                            Dim s1 As String = s.Replace("Đ", "D")
                            Dim s2 As String = s1.Replace("Č", "C")
                            Dim s3 As String = s2.Replace("Ć", "C")
                            Dim s4 As String = s3.Replace("Ž", "Z")

                            Using sw As New System.IO.StreamWriter(lblPathRTUlaz.Text, True)
                                sw.Write(StrBarcode & vbCrLf & s4 & vbCrLf)
                                sw.Close()
                            End Using
                        End If

                        BackgroundWorker1.ReportProgress(i)
                        Application.DoEvents()
                    Next i

                End If
            Catch ex As Exception
                XtraMessageBox.Show(ml_string(5651, "GREŠKA PRI PRIPREMI PODATAKA ZA RT !"), ml_string(2687, "Priprema artikala za RT"), MessageBoxButtons.OK, MessageBoxIcon.Error)
                mGreska = True
            End Try
        ElseIf GetSetting("Bratenex", "OM", "RTModel", "0") = "2" Then
            Try
                If System.IO.File.Exists(mSmartOfficeTalvenor & "\PT-90\SEND\MT.txt") Then
                    System.IO.File.Delete(mSmartOfficeTalvenor & "\PT-90\SEND\MT.txt")
                End If

                If System.IO.File.Exists(mSmartOfficeTalvenor & "\PT-90\SEND\Artikli.txt") Then
                    System.IO.File.Delete(mSmartOfficeTalvenor & "\PT-90\SEND\Artikli.txt")
                End If

            Catch ex As Exception
                XtraMessageBox.Show(ml_string(5652, "GREŠKA PRI BRISANJU STARIH DATOTEKA") & vbCrLf & ex.Message, ml_string(5653, "Priprema podataka za RT"), MessageBoxButtons.OK, MessageBoxIcon.Error)
                mGreska = True
                Exit Sub
            End Try

            Try
                ' MT.txt gets a count line, then one line per active cost centre with its ID and
                ' name separated by a tab, ordered by MT. With no active rows, the file is not
                ' created at all.
                Dim dtMT As DataTable = modSmartOffice.SelectResult("Select MT, NazivMT from MT where Aktivan = 1 order by MT", Nothing, True)
                If dtMT.Rows.Count > 0 Then
                    Using sw As New System.IO.StreamWriter(mSmartOfficeTalvenor & "\PT-90\SEND\MT.txt", True)
                        sw.Write(CStr(dtMT.Rows.Count) & vbCrLf)
                        sw.Close()
                    End Using
                End If
                For i As Integer = 0 To dtMT.Rows.Count - 1
                    Using sw As New System.IO.StreamWriter(mSmartOfficeTalvenor & "\PT-90\SEND\MT.txt", True)
                        sw.Write(dtMT.Rows(i)("MT") & vbTab & dtMT.Rows(i)("NazivMT") & vbCrLf)
                        sw.Close()
                    End Using
                    ' This reuses the bar whose Maximum is the article row count. ProgressChanged
                    ' caps the value at that Maximum.
                    BackgroundWorker1.ReportProgress(i)
                    Application.DoEvents()
                Next i

            Catch ex As Exception
                XtraMessageBox.Show(ml_string(5654, "GREŠKA PRI PRIPREMI DATOTEKE MT.txt !"), ml_string(5653, "Priprema podataka za RT"), MessageBoxButtons.OK, MessageBoxIcon.Error)
                mGreska = True
                Exit Sub
            End Try

            Try
                If dgRTArtikli.RowCount > 0 Then
                    ' Artikli.txt starts with the count of non-zero-barcode rows, followed by one
                    ' tab-separated line per exported article.
                    Using sw As New System.IO.StreamWriter(mSmartOfficeTalvenor & "\PT-90\SEND\Artikli.txt", True, System.Text.Encoding.GetEncoding(1252))
                        sw.Write(CStr(BrojZapisaRT()) & vbCrLf)
                        sw.Close()
                    End Using

                    Dim BarcodeA As String = ""
                    Dim NazivArtikla As String = ""
                    Dim Cijena As Decimal = 0
                    Dim IDArtikla As Long = 0
                    Dim DefJedMTR As String = ""
                    For i As Integer = 0 To dgRTArtikli.Rows.Count - 1
                        ' Skipped rows are not included in the count line written above.
                        If dgRTArtikli.Rows(i).Cells("Barcode").Value = "0000000000000" Then

                        Else
                            BarcodeA = dgRTArtikli.Rows(i).Cells("Barcode").Value
                            NazivArtikla = dgRTArtikli.Rows(i).Cells("NazivArtikla").Value
                            Cijena = dgRTArtikli.Rows(i).Cells("Cijena").Value
                            IDArtikla = dgRTArtikli.Rows(i).Cells("IDArtikla").Value
                            DefJedMTR = "-"

                            Using sw As New System.IO.StreamWriter(mSmartOfficeTalvenor & "\PT-90\SEND\Artikli.txt", True)
                                ' Columns in order: barcode, name, price, article ID, the fixed
                                ' "-", and mMT. The values are written untrimmed and unpadded.
                                ' Joining the Decimal to a string uses the current culture, so
                                ' 12.5 may appear as "12,5".
                                sw.Write(BarcodeA & vbTab & NazivArtikla & vbTab & Cijena & vbTab & IDArtikla & vbTab & DefJedMTR & vbTab & mMT & vbCrLf)
                                sw.Close()
                            End Using
                        End If

                        BackgroundWorker1.ReportProgress(i)
                        Application.DoEvents()
                    Next i

                End If
            Catch ex As Exception
                XtraMessageBox.Show(ml_string(5655, "GREŠKA PRI PRIPREMI DATOTEKE Artikli.txt !"), ml_string(5653, "Priprema podataka za RT"), MessageBoxButtons.OK, MessageBoxIcon.Error)
                mGreska = True
                Exit Sub
            End Try
        End If
        'ENDIF - datoteka za RT termina
    End Sub

    Private Sub BackgroundWorker1_ProgressChanged(ByVal sender As Object, ByVal e As System.ComponentModel.ProgressChangedEventArgs) Handles BackgroundWorker1.ProgressChanged
        ' Assigning a Value above Maximum makes the ProgressBar throw, so the value is capped
        ' here.
        prog1.Value = Math.Min(e.ProgressPercentage, prog1.Maximum)
    End Sub

    ''' <summary>
    ''' Runs on the UI thread after DoWork ends. It always restores the cursor and hides the
    ''' progress controls, even after a failure.
    ''' </summary>
    Private Sub BackgroundWorker1_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorker1.RunWorkerCompleted
        Me.Cursor = Cursors.Default
        prog1.Visible = False
        lblProg1.Visible = False

        If mGreska Then
            Exit Sub
        End If

        ' For models 0 and 1, the user can start the program stored in the RTProgram setting. If
        ' that path is not an existing file, nothing happens.
        If GetSetting("Bratenex", "OM", "RTModel", "0") <> "2" Then
            If XtraMessageBox.Show(ml_string(5656, "USPJEŠNO KREIRANI ARTIKLI ZA RT !") & vbCrLf & vbCrLf & ml_string(5657, "Želite li pokrenuti program za slanje u RT ?"), ml_string(2687, "Priprema artikala za RT"), MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                Dim RTProgram As String = GetSetting("Bratenex", "OM", "RTProgram", "C:\")
                If System.IO.File.Exists(RTProgram) Then
                    System.Diagnostics.Process.Start(RTProgram)
                End If
            End If
        Else
            ' For model 2, the files are pushed to the device only after the user confirms.
            If XtraMessageBox.Show(ml_string(5658, "ŽELITE LI POSLATI PODATKE NA RUČNI TERMINAL?"), ml_string(4125, "SLANJE PODATAKA NA RT"), MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
                Exit Sub
            End If

            poruka_radim(False, ml_string(5659, "PRIČEKAJTE ŠALJEM PODATKE NA TERMINAL..."), "")
            Application.DoEvents()

            ' The Using block disposes the RAPI object on every exit from it, including the Exit
            ' Sub paths inside.
            Using ActiveSyncCEC As OpenNETCF.Desktop.Communication.RAPI = New OpenNETCF.Desktop.Communication.RAPI
            ' The upper-case names point to the same files written in lower case by DoWork,
            ' because Windows file names are not case-sensitive.
            Dim FileNameFromPreloadArtikli As String = mSmartOfficeTalvenor & "\PT-90\SEND\ARTIKLI.TXT"
            Dim FileNameFromPreloadMT As String = mSmartOfficeTalvenor & "\PT-90\SEND\MT.TXT"
            Dim FileNameToSmartHandyArtikli As String = "\SmartHandy\SYNC\GET\ARTIKLI.TXT"
            Dim FileNameToSmartHandyMT As String = "\SmartHandy\SYNC\GET\MT.TXT"

            Try
                ' With no device present, the status message stays up for two seconds and is then
                ' hidden. While it waits, the UI thread is blocked.
                If ActiveSyncCEC.DevicePresent Then
                    ActiveSyncCEC.Connect()
                    ' A failed Connect is turned into an exception, so the catch block below shows
                    ' it as a send error.
                    If Not ActiveSyncCEC.Connected Then Throw New Exception(ml_string(4120, "TERMINAL NIJE PRIKLJUČEN NA RAČUNALO !"))
                    If ActiveSyncCEC.Connected Then
                        ' The third argument allows existing files on the device to be
                        ' overwritten. Artikli is copied first, then MT.
                        ActiveSyncCEC.CopyFileToDevice(FileNameFromPreloadArtikli, FileNameToSmartHandyArtikli, True)
                    End If
                    If ActiveSyncCEC.Connected Then
                        ActiveSyncCEC.CopyFileToDevice(FileNameFromPreloadMT, FileNameToSmartHandyMT, True)
                    End If
                Else
                    poruka_radim(False, ml_string(4120, "TERMINAL NIJE PRIKLJUČEN NA RAČUNALO !"), "")
                    Application.DoEvents()
                    Threading.Thread.Sleep(2000)
                    poruka_radim(True, "", "")
                    Exit Sub
                End If

                poruka_radim(True, "", "")
                XtraMessageBox.Show(ml_string(5660, "PODACI UREDNO POSLANI !"), ml_string(4125, "SLANJE PODATAKA NA RT"), MessageBoxButtons.OK, MessageBoxIcon.Information)
                Application.DoEvents()
            Catch ex As Exception
                poruka_radim(True, "", "")
                XtraMessageBox.Show(ml_string(5661, "GREŠKA - PODACI NISU POSLANI !") & vbCrLf & ex.Message, ml_string(4125, "SLANJE PODATAKA NA RT"), MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End Try
            End Using
        End If

    End Sub

    Private Sub dgvOdjeli_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvOdjeli.CellContentClick
    End Sub
    ''' <summary>
    ''' Clicking a row flips the tick on the first selected row, then recounts the articles for the
    ''' new set of departments.
    ''' </summary>
    Private Sub dgvOdjeli_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvOdjeli.Click
        If dgvOdjeli.RowCount > 0 AndAlso dgvOdjeli.SelectedRows.Count > 0 Then
            If dgvOdjeli.SelectedRows(0).Cells("OdabirOdjel").Value = True Then
                dgvOdjeli.SelectedRows(0).Cells("OdabirOdjel").Value = False
            Else
                dgvOdjeli.SelectedRows(0).Cells("OdabirOdjel").Value = True
            End If
            OdjeliArtikli()
        End If
    End Sub
    ''' <summary>
    ''' Builds a filter fragment from the ticked departments. IDs 3 and 7 give " and (Artikli.Odjel
    ''' = 3 or Artikli.Odjel = 7)". A ticked row with ID 0 adds nothing, so if only such rows are
    ''' ticked the queries cover all departments. The count query and the ID query share the same
    ''' filter.
    ''' </summary>
    Private Sub OdjeliArtikli()
        If dgvOdjeli.RowCount > 0 Then
            Dim SelectOdjel As String = ""
            Dim OdjelID As Long = 0
            If dgvOdjeli.RowCount > 0 Then
                Dim count As Integer = 0
                For j As Integer = 0 To dgvOdjeli.RowCount - 1
                    If dgvOdjeli.Rows(j).Cells("OdabirOdjel").Value = True Then
                        count = count + 1
                    End If
                Next j

                ' With nothing ticked, the label is reset and the method returns before either
                ' query runs.
                If count = 0 Then
                    lblArtikliCount.Text = "Ukupno artikala: 0"
                    Exit Sub
                End If
            End If

            For k As Integer = 0 To dgvOdjeli.RowCount - 1

                If dgvOdjeli.Rows(k).Cells("OdabirOdjel").Value = True Then
                    OdjelID = dgvOdjeli.Rows(k).Cells("ID").Value
                    If OdjelID <> 0 Then
                        SelectOdjel = SelectOdjel & IIf(SelectOdjel = "", " and (Artikli.Odjel = ", " or Artikli.Odjel = ") & OdjelID
                    End If
                End If
            Next k
            If SelectOdjel <> "" Then
                SelectOdjel = SelectOdjel & ")"
            End If

            ' COUNT over the grouped IDs always returns a single row, so reading Rows(0) below is
            ' sound even when no articles match.
            Dim dtTemp As DataTable = modSmartOffice.SelectResult(" SELECT COUNT(T1.IDArtikla) FROM  (SELECT  KalkulacijeS.IDArtikla " & _
                  " FROM KalkulacijeG INNER JOIN  KalkulacijeS ON KalkulacijeG.ID = KalkulacijeS.ID" & _
                  " left JOIN  Artikli ON KalkulacijeS.IDArtikla = Artikli.ID " & _
                  " WHERE KalkulacijeG.MT = " & cboMT.SelectedValue & " AND KalkulacijeG.Aktivna = 1 " & _
                  SelectOdjel & _
                  " GROUP BY KalkulacijeS.IDArtikla)T1", Nothing, True)

            mTableIDArtikla = modSmartOffice.SelectResult(" SELECT  KalkulacijeS.IDArtikla " & _
                 " FROM KalkulacijeG INNER JOIN  KalkulacijeS ON KalkulacijeG.ID = KalkulacijeS.ID" & _
                 " left JOIN  Artikli ON KalkulacijeS.IDArtikla = Artikli.ID " & _
                 " WHERE KalkulacijeG.MT = " & cboMT.SelectedValue & " AND KalkulacijeG.Aktivna = 1 " & _
                 SelectOdjel & _
                 " GROUP BY KalkulacijeS.IDArtikla " & _
                 " ORDER BY KalkulacijeS.IDArtikla ", Nothing, True)
            lblArtikliCount.Text = "Ukupno artikala: " & dtTemp.Rows(0).Item(0)
            If GetSetting("Bratenex", "OM", "RTModel", "0") = "0" Then
                ' Model 0 allows at most 7000 articles. Above that, the export button is disabled
                ' until the selection shrinks; the other models only re-enable it.
                If dtTemp.Rows(0).Item(0) > 7000 Then
                    XtraMessageBox.Show(ml_string(5662, "Maksimalan broj artikala za slanje u RT je 7000.") & vbCrLf & vbCrLf & ml_string(5663, "Odabrali ste odjele koji zajedno sadrže ") & dtTemp.Rows(0).Item(0) & ml_string(5664, " artikala."), ml_string(5665, "Priprema artikala za slanje u RT"), MessageBoxButtons.OK, MessageBoxIcon.Information)
                    btnRTArtikli.Enabled = False
                Else
                    btnRTArtikli.Enabled = True
                End If
            Else
                btnRTArtikli.Enabled = True
            End If
        End If

    End Sub

    ''' <summary>
    ''' A new cost centre invalidates the counted articles, so the ticks, the IDs and the export
    ''' button are all reset.
    ''' </summary>
    Private Sub cboMT_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboMT.SelectedIndexChanged
        ObrisiOdjele()
    End Sub
    Private Sub ObrisiOdjele()
        If dgvOdjeli.RowCount > 0 Then
            For i As Integer = 0 To dgvOdjeli.RowCount - 1
                dgvOdjeli.Rows(i).Cells("OdabirOdjel").Value = False
            Next i
        End If
        mTableIDArtikla.Clear()

        lblArtikliCount.Text = ml_string(5666, "Ukupno artikala: 0")
        btnRTArtikli.Enabled = False
    End Sub
    ''' <summary>
    ''' Ticks every department, then counts once for the full set.
    ''' </summary>
    Private Sub btnOznaciSve_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOznaciSve.Click
        dgvOdjeli.ClearSelection()
        If dgvOdjeli.Rows.Count > 0 Then
            For i As Integer = 0 To dgvOdjeli.Rows.Count - 1
                dgvOdjeli.Rows(i).Cells("OdabirOdjel").Value = True
            Next i
        End If

        OdjeliArtikli()
    End Sub

    Private Sub btnOdznaciSve_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOdznaciSve.Click
        ' Ignored while the worker runs, because DoWork reads dgRTArtikli row by row.
        If BackgroundWorker1.IsBusy Then
            Exit Sub
        End If
        ObrisiOdjele()
        dgRTArtikli.DataSource = Nothing
    End Sub

    Private Sub btnRTArtikli_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRTArtikli.Click
        ' Ignored while a previous export is still being written. The marquee style shows activity
        ' while the database queries run on the UI thread.
        If BackgroundWorker1.IsBusy Then
            Exit Sub
        End If
        prog1.Visible = True
        prog1.Style = ProgressBarStyle.Marquee
        lblProg1.Visible = True
        Me.Cursor = Cursors.WaitCursor

        Dim TableArtikliPrijem As DataTable = New DataTable("RTArtikli")
        Dim SelectOdjel As String = ""
        Dim SelectOdjelID As Long = 0
        Dim bExec As Boolean = False
        mMT = cboMT.SelectedValue
        Dim SQlQ As String = ""
        ' CommandTimeout 0 lets the stored procedure run with no time limit. #TempArtTRG1 is a
        ' session temporary table, visible only on the connection that created it.
        Dim SQLcmdUdaljeniArtikli As New SqlClient.SqlCommand("", SmartOffice.modSmartOffice.myConnection)
        SQLcmdUdaljeniArtikli.CommandTimeout = 0
        Try
            ' An empty ID list means nothing was counted for the current selection, so loading
            ' stops.
            If mTableIDArtikla.Rows.Count = 0 Then
                mTableIDArtikla.Clear()
                prog1.Visible = False
                Me.Cursor = Cursors.Default
                lblProg1.Visible = False
                Exit Sub
            End If

            If dgvOdjeli.RowCount > 0 Then
                For k As Integer = 0 To dgvOdjeli.RowCount - 1

                    If dgvOdjeli.Rows(k).Cells("OdabirOdjel").Value = True Then
                        SelectOdjelID = dgvOdjeli.Rows(k).Cells("ID").Value
                        If SelectOdjelID <> 0 Then
                            ' The column is prefixed with the temporary table's name. The closing
                            ' bracket is added by the SELECT built below.
                            SelectOdjel = SelectOdjel & IIf(SelectOdjel = "", " and (#TempArtTRG1.Odjel = ", " or #TempArtTRG1.Odjel = ") & SelectOdjelID
                        End If
                        bExec = True
                    End If
                Next k
            End If
            If bExec = False Then
                Poruka("ODABERITE ODJEL!")
                Me.Cursor = Cursors.Default
                prog1.Visible = False
                lblProg1.Visible = False
                Application.DoEvents()
                Exit Sub
            End If

            Dim SQLctemp As String = ""
            ' The procedure receives the cost centre and today's date at 23:59:59, so calculations
            ' up to the end of today count. The column list of the temporary table must match the
            ' procedure's result set in order.
            SQLctemp = "CREATE TABLE #TempArtTRG1 ( IDArtikla bigint,  Sifra nvarchar(80), EAN nvarchar(80), naziv nvarchar(50), odjel int, NC decimal (18,3) , MPC decimal (18,3), Vrsta int ) INSERT INTO #TempArtTRG1 EXEC dbo.ZadnjeKalkulacijeTRGNew " & mMT & ", '" _
                          & Format(Date.Now, "yyyy-MM-dd 23:59:59") & "'"
            SQLcmdUdaljeniArtikli.CommandText = SQLctemp
            SQLcmdUdaljeniArtikli.ExecuteNonQuery()

            If GetSetting("Bratenex", "OM", "RTModel", "0") <> "2" Then
                ' Models 0 and 1 keep article types 9 and 96 whose EAN is numeric and at least 7
                ' characters long. Model 2 accepts any non-empty EAN of those types.
                SQLctemp = " SELECT #TempArtTRG1.Naziv as NazivArtikla,#TempArtTRG1.EAN as Barcode,#TempArtTRG1.IDArtikla,#TempArtTRG1.MPC as Cijena" & _
                    " FROM #TempArtTRG1" & _
                    " where (#TempArtTRG1.Vrsta = 9 or #TempArtTRG1.Vrsta = 96) and LEN(#TempArtTRG1.EAN) >= 7 and IsNumeric(#TempArtTRG1.EAN) = 1 " & SelectOdjel & ")"
            Else
                SQLctemp = " SELECT #TempArtTRG1.Naziv as NazivArtikla,#TempArtTRG1.EAN as Barcode,#TempArtTRG1.IDArtikla,#TempArtTRG1.MPC as Cijena" & _
                    " FROM #TempArtTRG1" & _
                    " where LEN(#TempArtTRG1.EAN) >= 1 and (#TempArtTRG1.Vrsta = 9 or #TempArtTRG1.Vrsta = 96) " & SelectOdjel & ")"
            End If
            Dim resultD As DataTable = modSmartOffice.SelectResult(SQLctemp, Nothing, True)
            ' The temporary table is dropped once the result has been read, so the next run's
            ' CREATE TABLE on this connection succeeds.
            SQLcmdUdaljeniArtikli.CommandText = "DROP TABLE #TempArtTRG1"
            SQLcmdUdaljeniArtikli.ExecuteNonQuery()

            Dim dtArtTRG As DataTable = New DataTable()
            ' The grid shows and exports the rows ordered by barcode, ascending.
            dtArtTRG = AlphabeticSort(resultD, 0)
            dgRTArtikli.DataSource = dtArtTRG
            dgRTArtikli.ColumnHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            dgRTArtikli.Columns.Item("Barcode").Width = 150
            dgRTArtikli.Columns.Item("Barcode").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            dgRTArtikli.Columns.Item("Barcode").SortMode = DataGridViewColumnSortMode.NotSortable
            dgRTArtikli.Columns.Item("NazivArtikla").Width = 294
            dgRTArtikli.Columns.Item("NazivArtikla").HeaderText = "Naziv artikla"
            dgRTArtikli.Columns.Item("NazivArtikla").SortMode = DataGridViewColumnSortMode.NotSortable
            dgRTArtikli.Columns.Item("Cijena").Width = 100
            dgRTArtikli.Columns.Item("Cijena").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            dgRTArtikli.Columns.Item("Cijena").SortMode = DataGridViewColumnSortMode.NotSortable
            dgRTArtikli.Columns.Item("IDArtikla").Width = 100
            dgRTArtikli.Columns.Item("IDArtikla").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            dgRTArtikli.Columns.Item("IDArtikla").SortMode = DataGridViewColumnSortMode.NotSortable
            lblArtikliCount.Text = ml_string(5667, "Ukupno artikala: ") & CStr(dgRTArtikli.Rows.Count())
            dgRTArtikli.CurrentCell = Nothing
            If dgRTArtikli.RowCount > 1 Then
                ' Scrolls to the last row once there is more than one.
                dgRTArtikli.FirstDisplayedScrollingRowIndex = dgRTArtikli.RowCount - 1
            End If
            Application.DoEvents()
        Catch ex As Exception
            Try
                ' The cleanup drops the temporary table if it exists. Errors from it are
                ' swallowed, so the original failure is the one reported.
                SQLcmdUdaljeniArtikli.CommandText = "IF OBJECT_ID('tempdb..#TempArtTRG1') IS NOT NULL DROP TABLE #TempArtTRG1"
                SQLcmdUdaljeniArtikli.ExecuteNonQuery()
            Catch
            End Try
            Me.Cursor = Cursors.Default
            prog1.Visible = False
            lblProg1.Visible = False
            XtraMessageBox.Show(ml_string(5668, "Greška pri učitavanju artikala za zadano mjesto troška. "), ml_string(2687, "Priprema artikala za RT"), MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End Try

        ' Maximum equals the row count, matching the row indexes that DoWork reports. mGreska is
        ' cleared before the run so that an earlier failure does not hide this run's result.
        prog1.Maximum = dgRTArtikli.Rows.Count
        prog1.Style = ProgressBarStyle.Blocks
        mGreska = False
        BackgroundWorker1.RunWorkerAsync()
    End Sub
    Public Sub New()
        ' This call is required by the designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        Me.BackColor = mod_style.postavi_boje(Me)
        ' Localizer.Active is a global DevExpress setting, so this localizer applies to every
        ' DevExpress message box in the application, not only this form.
        DevExpress.XtraEditors.Controls.Localizer.Active = New MsgBoxLocalizer
    End Sub
End Class
