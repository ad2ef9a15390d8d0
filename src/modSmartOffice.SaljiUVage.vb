' Exports every active article flagged for the scale, with its latest retail price, into the file
' format of the scale kind chosen in the registry, and hands the file to an external transfer
' tool. The kind is read first, a session temp table is filled from a stored procedure, and it is
' joined with the article tables into one DataTable before the temp table is dropped. That table
' then feeds one branch. Kinds 1 and 2 write plu.dat and start cmd, 3 and 5 write a three-block
' Dibal text file, and 4 writes one hex record file per active scale and reads back a result.
Partial Module modSmartOffice

    Public Sub ŠaljiUVage()

        Dim SQL_CMD As String = ""
        Dim SQL_CMD2 As New SqlClient.SqlCommand("", myConnection)
        ' A timeout of 0 means the command never times out, so a slow stored procedure run is not
        ' cut off.
        SQL_CMD2.CommandTimeout = 0

        Dim dt As DataTable
        Dim _Naziv As String
        Dim _WColorDesc As String
        Dim VagaVrsta As Integer
        ' The registry value comes back as a string and is converted implicitly; a missing key
        ' gives the default "0", and any value outside 1 to 5 runs the queries but matches no
        ' branch.
        VagaVrsta = GetSetting("Bratenex", "OM", "VagaVrsta", "0")

        If VagaVrsta = 0 Then DevExpress.XtraEditors.XtraMessageBox.Show(MLString.ml_string(6258, "Nije definirana niti jedna vaga !"), MLString.ml_string(538, "Greška"), MessageBoxButtons.OK, MessageBoxIcon.Error) : Exit Sub

        ' #TempVage is local to the SQL Server session that created it, so the select and drop
        ' that follow only see it on that same session. The cutoff is 23:59:59 of the current day,
        ' so calculations dated today are included; a non-numeric DefMT setting becomes 0 through
        ' Val.
        SQL_CMD = "CREATE TABLE #TempVage ( IDArtikla bigint,  Sifra nvarchar(80), EAN nvarchar(80), naziv nvarchar(50), odjel int, NC decimal (18,3) , MPC decimal (18,3), Vrsta int ) INSERT INTO #TempVage EXEC dbo.ZadnjeKalkulacijeTRGNew " & CLng(Val(GetSetting("Bratenex", "OM", "DefMT", "0"))) & ", '" & Format(Date.Now, "yyyy-MM-dd 23:59:59") & "'"
        SQL_CMD2.CommandText = SQL_CMD
        SQL_CMD2.ExecuteNonQuery()

        ' The inner join with #TempVage drops articles that have no calculation row. The ORDER BY
        ' on SifraNaVagi fixes the running numbers written by kinds 1 and 2.
        dt = SelectResult("Select Artikli_Dodatno.SifraNaVagi, Artikli.Naziv, isnull(#TempVage.MPC,0) mpc, Artikli_Dodatno.DirTipkaVaga from Artikli,Artikli_Dodatno,#TempVage where Artikli_dodatno.IdeNaVagu=1 and SifraNaVagi <> 0 and Artikli.Aktivan=1 and Artikli.ID=Artikli_Dodatno.idArtikla and Artikli.ID=#TempVage.IDArtikla ORDER BY SifraNaVagi", Nothing, True)

        ' The drop runs before the empty-result exit, so the temp table is gone on every path past
        ' this point.
        SQL_CMD2.CommandText = "DROP TABLE #TempVage"
        SQL_CMD2.ExecuteNonQuery()

        If dt.Rows.Count = 0 Then dt = Nothing : DevExpress.XtraEditors.XtraMessageBox.Show(MLString.ml_string(6259, "Nema definiranih artikala za prijenos u vagu !"), MLString.ml_string(6260, "Prijenos u vagu"), MessageBoxButtons.OK, MessageBoxIcon.Error) : Exit Sub

        Select Case VagaVrsta

            Case 1

                ' The writer below opens in append mode, so the old file is deleted first;
                ' otherwise the new records would be added after the previous export.
                If Dir("c:\GWWIN\PODATCI\plu.dat") <> "" Then Kill("c:\GWWIN\PODATCI\plu.dat")

                Using PLU As New IO.StreamWriter("c:\GWWIN\PODATCI\plu.dat", True)

                    Dim j As Integer

                    For j = 0 To dt.Rows.Count - 1

                        ' The name is cut to 18 characters and padded to exactly 18. It is
                        ' uppercased before the replacements, so only uppercase Croatian letters
                        ' need mapping to ASCII.
                        _Naziv = Mid(dt.Rows(j)("Naziv"), 1, 18).PadRight(18).ToUpper
                        _Naziv = Replace(_Naziv, "Č", "C")
                        _Naziv = Replace(_Naziv, "Ć", "C")
                        _Naziv = Replace(_Naziv, "Ž", "Z")
                        _Naziv = Replace(_Naziv, "Š", "S")
                        _Naziv = Replace(_Naziv, "Đ", "D")

                        ' Fields are a six-digit running number from 000001, the 18-character
                        ' name, the scale code padded right to 3, the price in cents as six
                        ' digits, and the code padded left to 8. For example, MPC 12.50 gives 1250
                        ' and then "001250".
                        SQL_CMD = "S 01 " & (j + 1).ToString.PadLeft(6, "0"c) & " 0 0 " & _Naziv & "   " & dt.Rows(j)("SifraNaVagi").ToString.PadRight(3) & " " & Format((dt.Rows(j)("MPC") * 100), "#00").ToString.PadLeft(6, "0"c) & " 00 " & dt.Rows(j)("SifraNaVagi").ToString.PadLeft(8, "0"c)
                        PLU.Write(SQL_CMD & vbNewLine)

                    Next

                End Using

                Dim Komanda As String
                ' cmd /c runs the tool in C:\GWWIN, and the process is not awaited, so the method
                ' returns while the transfer may still be running.
                Komanda = "GW p 22 1 0 1000 plu.dat"

                Dim processInfo As New ProcessStartInfo()
                With processInfo
                    .FileName = "cmd"  'ime prozesa koji se izvršava
                    .Arguments = "/c " + Komanda  'parametri
                    .UseShellExecute = True
                    .CreateNoWindow = False
                    .WorkingDirectory = "C:\GWWIN"
                End With

                Dim myProcess As New System.Diagnostics.Process()
                myProcess.StartInfo = processInfo
                myProcess.Start()

            Case 2

                If Dir("c:\Vaga\plu.dat") <> "" Then Kill("c:\Vaga\plu.dat")

                Using PLU As New IO.StreamWriter("c:\Vaga\plu.dat", True)

                    Dim j As Integer

                    For j = 0 To dt.Rows.Count - 1

                        _Naziv = Mid(dt.Rows(j)("Naziv"), 1, 18).PadRight(18).ToUpper
                        _Naziv = Replace(_Naziv, "Č", "C")
                        _Naziv = Replace(_Naziv, "Ć", "C")
                        _Naziv = Replace(_Naziv, "Ž", "Z")
                        _Naziv = Replace(_Naziv, "Š", "S")
                        _Naziv = Replace(_Naziv, "Đ", "D")

                        ' This is the same layout as kind 1 with three extra trailing zero fields.
                        SQL_CMD = "S 01 " & (j + 1).ToString.PadLeft(6, "0"c) & " 0 0 " & _Naziv & "   " & dt.Rows(j)("SifraNaVagi").ToString.PadRight(3) & " " & Format((dt.Rows(j)("MPC") * 100), "#00").ToString.PadLeft(6, "0"c) & " 00 " & dt.Rows(j)("SifraNaVagi").ToString.PadLeft(8, "0"c) & " 0 0 0"
                        PLU.Write(SQL_CMD & vbNewLine)

                    Next

                End Using

                Dim Komanda As String
                Dim Komanda2 As String
                ' SET only changes the environment of the cmd process that runs it. The first
                ' start below sets PARGAT in a shell that then exits; only the second start, which
                ' chains SET and xplw with &, gives xplw the variable.
                Komanda = "SET PARGAT=/B19200 /COM1 /T120 /D /PN"
                Komanda2 = "xplw s 1 0 999 plu.dat"

                Dim processInfo1 As New ProcessStartInfo()

                With processInfo1
                    .FileName = "cmd"  'ime prozesa koji se izvršava
                    .Arguments = "/c " + Komanda  'parametri
                    .UseShellExecute = True
                    .CreateNoWindow = False
                    .WorkingDirectory = "C:\Vaga"
                End With

                Dim myProcess As New System.Diagnostics.Process()
                myProcess.StartInfo = processInfo1
                myProcess.Start()

                With processInfo1
                    .FileName = "cmd"  'ime prozesa koji se izvršava
                    .Arguments = "/c " + Komanda + "&" + Komanda2  'parametri
                    .UseShellExecute = True
                    .CreateNoWindow = False
                    .WorkingDirectory = "C:\Vaga"
                End With

                ' The same Process object is started again with the new StartInfo. Neither run is
                ' awaited, so the two can overlap.
                myProcess.StartInfo = processInfo1
                myProcess.Start()


            Case 3 'Dibal

                Dim i As Integer
                Dim count As Integer

                ' With split 3, count takes the values 2, 4 and 6, so all articles are written
                ' three times in blocks prefixed "02", "04" and "06".
                Dim split As Integer = 3

                If Dir("c:\Program Files\DibalCOM\tx1.txt") <> "" Then Kill("c:\Program Files\DibalCOM\tx1.txt")

                Using Plu As New IO.StreamWriter("c:\Program Files\DibalCOM\tx1.txt", True)

                    For count = 2 To 2 * split Step 2

                        For i = 0 To dt.Rows.Count - 1

                            _Naziv = Mid(dt.Rows(i)("Naziv"), 1, 25).PadRight(25).ToUpper
                            _Naziv = Replace(_Naziv, "Č", "C")
                            _Naziv = Replace(_Naziv, "Ć", "C")
                            _Naziv = Replace(_Naziv, "Ž", "Z")
                            _Naziv = Replace(_Naziv, "Š", "S")
                            _Naziv = Replace(_Naziv, "Đ", "D")

                            ' Each record is the two-digit block number, "L201A", the code padded
                            ' to 6, the direct key padded to 3, the 25-character name, a fixed run
                            ' of spaces, the price in cents padded to 8, and zeros. For example,
                            ' MPC 9.99 gives "00000999".
                            SQL_CMD = count.ToString.PadLeft(2, "0"c) & "L201A" & dt.Rows(i)("SifraNaVagi").ToString.PadLeft(6, "0"c) & dt.Rows(i)("DirTipkaVaga").ToString.PadLeft(3, "0"c) & _Naziv & "                                               " & Format((dt.Rows(i)("MPC") * 100), "#00").ToString.PadLeft(8, "0"c) & "0000000000000000"
                            Plu.Write(SQL_CMD & vbNewLine)

                        Next

                        ' An empty line separates the blocks.
                        Plu.Write(vbNewLine)

                    Next

                End Using

                ' The file is written under tx1.txt and copied to tx.txt only after End Using has
                ' closed it, so tx.txt receives the complete content.
                FileCopy("c:\Program Files\DibalCOM\tx1.txt", "c:\Program Files\DibalCOM\tx.txt")

            Case 4

                ' Vaga is only checked for having rows; if either table is empty, the branch ends
                ' without any message.
                Dim vg As DataTable = SelectResult("Select * from Vaga", Nothing, True)
                If vg.Rows.Count = 0 Then Exit Select

                ' Each active VagaPostavke row for the default MT is one scale, addressed by its
                ' IPAdresa.
                Dim vgp As DataTable = SelectResult("Select * from VagaPostavke where MT=" & CLng(Val(GetSetting("Bratenex", "OM", "DefMT", "0"))) & " and Aktivno = 1", Nothing, True)
                If vgp.Rows.Count = 0 Then Exit Select

                poruka_radim(False, "", "")
                Application.DoEvents()

                Dim jj As Integer
                For jj = 0 To vgp.Rows.Count - 1

                    ' The file name embeds the scale's IP address. It is deleted first because the
                    ' writer appends.
                    If Dir(mSmartOfficeTalvenor & "\Vage\SM" & vgp.Rows(jj)("IPAdresa") & "F37.DAT") <> "" Then Kill(mSmartOfficeTalvenor & "\Vage\SM" & vgp.Rows(jj)("IPAdresa") & "F37.DAT")
                    Using OMS As New IO.StreamWriter(mSmartOfficeTalvenor & "\Vage\SM" & vgp.Rows(jj)("IPAdresa") & "F37.DAT", True)

                        Dim ii As Integer
                        For ii = 0 To dt.Rows.Count - 1
                            Dim Text1 As String
                            Dim Text2 As String
                            Dim StringLen1 As String
                            Dim Len1 As String
                            Dim StringLen2 As String
                            Dim Len2 As String

                            ' The name is split into two display lines, characters 1–26 and 27–52,
                            ' and anything beyond 52 is not sent. An empty part becomes one space,
                            ' so its length is never zero.
                            Text1 = Mid(dt.Rows(ii)("Naziv"), 1, 26)
                            If Text1 = "" Then Text1 = " "
                            ' StringLen1 holds the length as hex digits for the record, while Len1
                            ' keeps the decimal length for the size calculation.
                            StringLen1 = Hex(Len(Text1))
                            Len1 = Len(Text1)
                            Text1 = StrToHex(Text1.ToUpper)

                            Text2 = Mid(dt.Rows(ii)("Naziv"), 27, 26)
                            If Text2 = "" Then Text2 = " "
                            StringLen2 = Hex(Len(Text2))
                            Len2 = Len(Text2)
                            Text2 = StrToHex(Text2.ToUpper)

                            ' Lgth counts hex digits: 96 fixed digits plus two per character of
                            ' each line. It is always even, so halving gives a whole byte count.
                            ' For example, lines of 26 and 4 characters give 156, then 78, then
                            ' "004E".
                            Dim Lgth As Integer = 96 + (Len1 * 2) + (Len2 * 2)

                            Dim Lgth2 As String = Hex(Lgth / 2).PadLeft(4, "0"c)

                            Dim PluTekst As String
                            ' Records are written back to back with no separator. The price is in
                            ' cents padded to 8 digits with commas removed, the first five
                            ' characters of the code are padded to 5, and each text line is
                            ' preceded by its hex length.
                            PluTekst = dt.Rows(ii)("SifraNaVagi").ToString.PadLeft(8, "0"c) & Lgth2 & "74000D2080" & Replace(Format(Convert.ToDecimal(dt.Rows(ii)("MPC")) * 100, "#00").PadLeft(8, "0"c), ",", "") & "110528" & Mid(dt.Rows(ii)("SifraNaVagi"), 1, 5).ToString.PadLeft(5, "0"c) & "0000001000000000000000100000000FFFFFFFFFF07" & StringLen1.PadLeft(2, "0"c) & Text1 & "0D07" & StringLen2.PadLeft(2, "0"c) & Text2 & "0C00"
                            OMS.Write(PluTekst)

                        Next

                    End Using

                    Dim Komanda As String
                    ' DIGIWTCP runs hidden in the Vage folder and is awaited, so the result file
                    ' read below belongs to this scale.
                    Komanda = " WR 37 " & vgp.Rows(jj)("IPAdresa")

                    Dim processInfo As New ProcessStartInfo()

                    With processInfo
                        .FileName = "DIGIWTCP"
                        .Arguments = Komanda
                        .UseShellExecute = True
                        .WindowStyle = ProcessWindowStyle.Hidden
                        .WorkingDirectory = mSmartOfficeTalvenor & "\Vage"
                    End With

                    Dim myProcess As New System.Diagnostics.Process()

                    myProcess.StartInfo = processInfo
                    myProcess.Start()
                    myProcess.WaitForExit()

                    poruka_radim(True, "", "")
                    Application.DoEvents()

                    ' Only the first line is checked. An ending of "-5" reports failure, an ending
                    ' of "0" reports success, and any other value shows nothing.
                    Using Result As New System.IO.StreamReader(mSmartOfficeTalvenor & "\Vage\result")

                        Dim Rezultat As String
                        Rezultat = Result.ReadLine

                        If Microsoft.VisualBasic.Strings.Right(Rezultat, 2) = "-5" Then

                            Poruka(MLString.ml_string(476, "ARTIKLI") + vbNewLine + MLString.ml_string(5913, "VAGA: ") & vgp.Rows(jj)("Naziv") & vbNewLine & MLString.ml_string(5914, "IP ADRESA: ") & vgp.Rows(jj)("IPAdresa") & vbNewLine & MLString.ml_string(5915, "STATUS: KOMUNIKACIJA NIJE USPJELA"))
                            Application.DoEvents()

                        ElseIf Microsoft.VisualBasic.Strings.Right(Rezultat, 1) = "0" Then

                            Poruka(MLString.ml_string(476, "ARTIKLI") + vbNewLine + MLString.ml_string(5913, "VAGA: ") & vgp.Rows(jj)("Naziv") & vbNewLine & MLString.ml_string(5914, "IP ADRESA: ") & vgp.Rows(jj)("IPAdresa") & vbNewLine & MLString.ml_string(5918, "STATUS: KOMUNIKACIJA JE USPJELA"))
                            Application.DoEvents()

                        End If

                    End Using

                    ' The five-second pause between scales runs on the calling thread, and
                    ' DoEvents afterwards lets the UI repaint.
                    System.Threading.Thread.Sleep(5000)
                    Application.DoEvents()

                Next

            Case 5

                Dim Ver6 As Decimal
                Dim i, count As Integer
                Dim split As Integer = 3

                If Dir("c:\Program Files\DibalCOM\tx1.txt") <> "" Then Kill("c:\Program Files\DibalCOM\tx1.txt")

                Using Plu As New IO.StreamWriter("c:\Program Files\DibalCOM\tx1.txt", True)

                    For count = 2 To 2 * split Step 2

                        For i = 0 To dt.Rows.Count - 1

                            ' Names up to 24 characters fill a single 48-wide field with an empty
                            ' second part. Longer names use characters 1–24 plus 25–48 as two
                            ' 24-wide fields, so the text is 48 characters either way.
                            If Len(dt.Rows(i)("Naziv")) <= 24 Then

                                _Naziv = Mid(dt.Rows(i)("Naziv"), 1, 24).PadRight(48).ToUpper
                                _Naziv = Replace(_Naziv, "Č", "C")
                                _Naziv = Replace(_Naziv, "Ć", "C")
                                _Naziv = Replace(_Naziv, "Ž", "Z")
                                _Naziv = Replace(_Naziv, "Š", "S")
                                _Naziv = Replace(_Naziv, "Đ", "D")
                                _WColorDesc = ""

                            Else

                                _Naziv = Mid(dt.Rows(i)("Naziv"), 1, 24).PadRight(24).ToUpper
                                _Naziv = Replace(_Naziv, "Č", "C")
                                _Naziv = Replace(_Naziv, "Ć", "C")
                                _Naziv = Replace(_Naziv, "Ž", "Z")
                                _Naziv = Replace(_Naziv, "Š", "S")
                                _Naziv = Replace(_Naziv, "Đ", "D")

                                _WColorDesc = Mid(dt.Rows(i)("Naziv"), 25, 24).PadRight(24).ToUpper
                                _WColorDesc = Replace(_WColorDesc, "Č", "C")
                                _WColorDesc = Replace(_WColorDesc, "Ć", "C")
                                _WColorDesc = Replace(_WColorDesc, "Ž", "Z")
                                _WColorDesc = Replace(_WColorDesc, "Š", "S")
                                _WColorDesc = Replace(_WColorDesc, "Đ", "D")

                            End If

                            ' A null price becomes zero, and CDec gives Decimal.Multiply a Decimal
                            ' operand.
                            If IsDBNull(dt.Rows(i).Item("MPC")) Then
                                Ver6 = Decimal.Zero
                            Else
                                Ver6 = CDec(dt.Rows(i).Item("MPC"))
                            End If

                            ' The layout is like kind 3 but uses "X101M", 48 characters of text
                            ' and a six-digit price in cents. For example, 3.49 gives "000349".
                            SQL_CMD = count.ToString.PadLeft(2, "0"c) & "X101M" & dt.Rows(i)("SifraNaVagi").ToString.PadLeft(6, "0"c) & dt.Rows(i)("DirTipkaVaga").ToString.PadLeft(3, "0"c) & _Naziv & _WColorDesc & Format(Decimal.Multiply(Ver6, 100), "#00").ToString.PadLeft(6, "0"c) & "000000000000000000000000000000000000000000000000000000000000"
                            Plu.Write(SQL_CMD & vbNewLine)

                        Next

                        ' As in kind 3, an empty line closes each of the three blocks, and the
                        ' finished file is then copied to tx.txt.
                        Plu.Write(vbNewLine)

                    Next

                End Using

                FileCopy("c:\Program Files\DibalCOM\tx1.txt", "c:\Program Files\DibalCOM\tx.txt")

        End Select

    End Sub

End Module
