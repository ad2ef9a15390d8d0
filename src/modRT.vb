''' <summary>
''' Loads stock-count exports from handheld scanners into TMP_InventuraSBrivovik. Each function
''' handles one input layout. It first reads every line into an in-memory DataTable, then continues
''' the RB numbering from the highest RB among kasa = 0 rows, resolves or copies article data, and
''' inserts one row per input line through myConnection. Afterwards it renames the input so the same
''' path is not found again, except FormulaF734, which renames each file as soon as it is read,
''' before any insert. Each function returns True when it gets to the end and False when the input
''' path is missing or any step throws.
''' </summary>
Module modRT
    Public RTVrstaDokumenta As Integer = -1
    Public RTMT As Long = -1


    ''' <summary>
    ''' Reads one export file, in fixed-width or semicolon layout chosen by RTVerzija. It inserts
    ''' one row per line into TMP_InventuraSBrivovik under MT, then renames the file.
    ''' </summary>
    Function FormulaNova(ByVal MT As Long) As Boolean
        ' Day, month, year and millisecond are turned into strings without zero padding and later
        ' concatenated into the new file name, so the name's length varies with the date and time.
        Dim dan As String = Date.Now.Day
        Dim mjesec As String
        Dim godina As String
        Dim milisec As String = Date.Now.Millisecond

        Dim direktorij As String

        Dim RadniNalog As String

        mjesec = Date.Now.Month
        godina = Date.Now.Year
        ' Here RTIzlaz must hold the full path of one file, because it is tested with File.Exists;
        ' a built-in default is used when the registry value is absent.
        direktorij = GetSetting("Bratenex", "OM", "RTIzlaz", "D:\Marin\Formula")

        Dim readerS As IO.StreamReader = Nothing
        Try
            ' A missing file returns False at once, without reading anything or touching the
            ' database.
            If IO.File.Exists(direktorij) Then ' Da li postoji file


                Dim strLine As String

                Dim Kolicina As Decimal = 0
                Dim KolicinaS As String = "0"
                Dim EAN As String = ""

                Dim Dat As DataTable

                Dim DatR As DataRow
                Dim dt As DataTable

                Dim CSQL As String
                Dim Rb As Integer
                Dim RB1 As Integer
                Dim Cmd As SqlClient.SqlCommand

                Dim IDArtikla As Long
                Dim Naziv As String
                Dim KalkulacijaOk As Integer
                Dim Kasa As Integer
                Dim KolicinaArtikla As Integer
                Dim KolicinaZbirno As Decimal = 1
                Dim MPC As Decimal = 0

                Dim EANartikla As String

                Dim KolicinaOk As String

                Dim Indeks As Integer

                '------------------------------------------------------------------------------
                readerS = New IO.StreamReader(direktorij)

                '------------------------------------------------------------------------------
                Dat = New DataTable

                ' Only EAN and Kolicina are filled in this function; the other columns just give
                ' the table the shape of the target rows.
                Dat.Columns.Add("MT", GetType(Integer))
                Dat.Columns.Add("Kasa", GetType(Integer))
                Dat.Columns.Add("RB", GetType(Integer))
                Dat.Columns.Add("IDArtikla", GetType(Long))
                Dat.Columns.Add("Naziv", GetType(String))
                Dat.Columns.Add("KolicinaZbirno", GetType(Decimal))
                Dat.Columns.Add("Kolicina", GetType(Decimal))
                Dat.Columns.Add("MPC", GetType(Decimal))
                Dat.Columns.Add("KalkulacijaOK", GetType(Integer))
                Dat.Columns.Add("EAN", GetType(String))

                ' RTVerzija "1" selects fixed-width lines and "0" selects semicolon lines. For any
                ' other value no line is read and nothing is inserted, but the file is still
                ' renamed and True is returned.
                If GetSetting("Bratenex", "OM", "RTVerzija", "1") = "1" Then
                    Do
                        strLine = readerS.ReadLine

                        ' In VB, comparing a String to Nothing with = is also True for an empty
                        ' string, so the first blank line stops reading just as the end of the
                        ' file does.
                        If strLine = Nothing Then
                            Exit Do
                        End If


                        Kolicina = 0
                        KolicinaS = "0"
                        EAN = ""

                        ' Mid is 1-based: characters 1 to 13 hold the EAN, padded with spaces that
                        ' Trim removes.
                        EAN = Mid(strLine, 1, 13)
                        EAN = Trim(EAN)

                        ' Characters 14 to 22 hold the quantity. On a line shorter than 14
                        ' characters Mid returns "", CDec then throws, and the whole call ends in
                        ' the Catch with False.
                        KolicinaS = Mid(strLine, 14, 9)
                        KolicinaS = Trim(KolicinaS)

                        ' CDec parses with the current culture, so the decimal separator in the
                        ' file must match the machine's regional setting.
                        Kolicina = CDec(KolicinaS)
                        '----------------------------------------------------------------------
                        DatR = Dat.NewRow

                        DatR("EAN") = EAN
                        DatR("Kolicina") = Kolicina

                        Dat.Rows.Add(DatR)


                    Loop Until strLine Is Nothing
                    ' The reader is closed before any insert, so the file is no longer held open
                    ' when it is renamed at the end.
                    readerS.Close()
                    '---------------------------------------------------------------------------------------------
                ElseIf GetSetting("Bratenex", "OM", "RTVerzija", "1") = "0" Then
                    Do
                        strLine = readerS.ReadLine

                        If strLine = Nothing Then
                            Exit Do
                        End If
                        Kolicina = 0
                        KolicinaS = "0"
                        EAN = ""

                        ' On a line with no semicolon the array has one element, and
                        ' strFind.Length - 2 is -1, which throws; the Catch then returns False.
                        Dim strFind() As String = strLine.Split(";")

                        '## get the next-to-the-last section of the string
                        EAN = strFind(strFind.Length - 2)
                        EAN = Trim(EAN)

                        '## get the last section of the string
                        KolicinaS = strFind(strFind.Length - 1)
                        KolicinaS = Trim(KolicinaS)

                        Kolicina = CDec(KolicinaS)
                        '----------------------------------------------------------------------
                        DatR = Dat.NewRow

                        DatR("EAN") = EAN
                        DatR("Kolicina") = Kolicina

                        Dat.Rows.Add(DatR)


                    Loop Until strLine Is Nothing
                    readerS.Close()
                End If

                '-----------------------------------------------------------------------------------
                dt = SelectResult("SELECT MAX(RB) as Rb from TMP_InventuraSBrivovik where kasa = 0", Nothing, True)
                ' MAX over no matching rows gives DBNull, so an empty table starts numbering at 1.
                If IsDBNull(dt.Rows(0).Item("Rb")) Then
                    RB1 = 1
                Else
                    RB1 = dt.Rows(0).Item("Rb") + 1
                End If

                If Dat.Rows.Count > 0 Then
                    '---------------------------------------------------------------------------------
                    For Indeks = 0 To Dat.Rows.Count - 1

                        ' Every per-row variable is reset so nothing carries over from the
                        ' previous row; several of them are not written to the database here.
                        KalkulacijaOk = 0
                        Kasa = 0
                        Rb = 0
                        IDArtikla = 0
                        Naziv = 0
                        KolicinaZbirno = 1
                        MPC = 0
                        KolicinaOk = "0"
                        Kolicina = 0
                        KolicinaArtikla = 0
                        EANartikla = ""

                        KalkulacijaOk = 0
                        Kasa = 0
                        ' Rb = RB1 + Indeks gives consecutive numbers in file order. With RB1 =
                        ' 42, row index 0 gets 42 and index 3 gets 45.
                        Rb = RB1 + Indeks

                        EANartikla = Dat.Rows(Indeks).Item("EAN")

                        ' The article ID is looked up from the scanned EAN, and the name is then
                        ' taken from that ID, so the name depends entirely on the ID lookup.
                        IDArtikla = mIDArtikla(EANartikla)
                        Naziv = mNazivArtikla(IDArtikla)

                        ' Apostrophes in the article name are replaced with spaces before the name
                        ' is stored.
                        Naziv = Replace(Naziv, "'", " ")

                        KolicinaZbirno = 1
                        ' The variable MPC carries the scanned quantity and is bound to @Kolicina
                        ' below; the MPC column itself is written as the literal 0.
                        MPC = Dat.Rows(Indeks).Item("Kolicina")

                        Kolicina = 0
                        KolicinaArtikla = 0

                        CSQL = ""

                        ' A new command is built for each row on the shared myConnection. Nothing
                        ' here opens that connection, and ExecuteNonQuery needs it to be open
                        ' already.
                        Cmd = New SqlClient.SqlCommand(CSQL, myConnection)

                        ' Kasa, KolicinaZbirno, MPC and KalkulacijaOK are fixed literals (0, 1, 0,
                        ' 0); only MT, RB, IDArtikla, Naziv, Kolicina and Ean come from
                        ' parameters.
                        CSQL = " INSERT INTO TMP_InventuraSBrivovik  ( MT, Kasa, RB, IDArtikla, Naziv, KolicinaZbirno, Kolicina, MPC, KalkulacijaOK, Ean ) VALUES ( @MT,0,@RB,@IDArtikla,@Naziv,1,@Kolicina,0,0,@Ean)"
                        Cmd.CommandText = CSQL
                        Cmd.Parameters.AddWithValue("@MT", MT)
                        Cmd.Parameters.AddWithValue("@RB", Rb)
                        Cmd.Parameters.AddWithValue("@IDArtikla", IDArtikla)
                        Cmd.Parameters.AddWithValue("@Naziv", If(Naziv, ""))
                        Cmd.Parameters.AddWithValue("@Kolicina", MPC)
                        Cmd.Parameters.AddWithValue("@Ean", If(EANartikla, ""))
                        ' Each insert commits on its own. If a later row throws, the rows already
                        ' inserted stay in the table and the file keeps its original name.
                        Cmd.ExecuteNonQuery()

                    Next Indeks

                End If
                '--------------------------------------------------------------------------------------------------------------------
                RadniNalog = dan & mjesec & godina & milisec
                ' RenameFile takes only a new name, so the file stays in the same folder. If a
                ' file with that name already exists it throws, and the Catch returns False after
                ' all rows have been inserted.
                My.Computer.FileSystem.RenameFile(direktorij, RadniNalog & "IN_izlaz.txt")

                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            ' Any exception is swallowed, so the caller gets only False, with no message and no
            ' way to tell which step failed.
            Return False
        Finally
            ' Covers the case where an exception is thrown while the reader is still open; closing
            ' an already closed reader does nothing harmful.
            If readerS IsNot Nothing Then readerS.Close()
        End Try


    End Function

    ''' <summary>
    ''' Processes every .txt file in a folder in fixed-width layout. Each file is renamed as soon as
    ''' it has been read, and the rows from all files are then numbered and inserted together as one
    ''' batch.
    ''' </summary>
    Function FormulaF734(ByVal MT As Long) As Boolean
        Dim dan As String = Date.Now.Day
        Dim mjesec As String
        Dim godina As String
        Dim milisec As String = Date.Now.Millisecond
        Dim time As String

        Dim direktorij As String

        mjesec = Date.Now.Month
        godina = Date.Now.Year
        ' In this function RTIzlaz is treated as a folder, not a file, so the same setting means
        ' something different than in the other functions.
        direktorij = GetSetting("Bratenex", "OM", "RTIzlaz", "D:\Marin\Formula")

        Dim readerS As IO.StreamReader = Nothing
        Try
            Dim retD As IO.DirectoryInfo
            Dim aryFi As IO.FileInfo()
            Dim nextFI As IO.FileInfo


            ' A missing folder returns False. An existing folder with no .txt files still runs the
            ' RB query and returns True without inserting anything.
            If IO.Directory.Exists(direktorij) Then ' Da li postoji DirectoryIO


                Dim strLine As String

                Dim Kolicina As Decimal = 0
                Dim KolicinaS As String = "0"
                Dim EAN As String = ""

                Dim Dat As DataTable

                Dim DatR As DataRow
                Dim dt As DataTable

                Dim CSQL As String
                Dim Rb As Integer
                Dim RB1 As Integer
                Dim Cmd As SqlClient.SqlCommand

                Dim IDArtikla As Long
                Dim Naziv As String
                Dim KalkulacijaOk As Integer
                Dim Kasa As Integer
                Dim KolicinaArtikla As Integer
                Dim KolicinaZbirno As Decimal = 1
                Dim MPC As Decimal = 0

                Dim EANartikla As String

                Dim KolicinaOk As String

                Dim Indeks As Integer

                '------------------------------------------------------------------------------
                retD = New IO.DirectoryInfo(direktorij)

                ' Files are handled in the order GetFiles returns them, and RB values follow that
                ' order across all files.
                aryFi = retD.GetFiles("*.txt") ' Dohvat svih txt datoteka
                Dat = New DataTable

                '------------------------------------------------------------------------------

                Dat.Columns.Add("MT", GetType(Integer))
                Dat.Columns.Add("Kasa", GetType(Integer))
                Dat.Columns.Add("RB", GetType(Integer))
                Dat.Columns.Add("IDArtikla", GetType(Long))
                Dat.Columns.Add("Naziv", GetType(String))
                Dat.Columns.Add("KolicinaZbirno", GetType(Decimal))
                Dat.Columns.Add("Kolicina", GetType(Decimal))
                Dat.Columns.Add("MPC", GetType(Decimal))
                Dat.Columns.Add("KalkulacijaOK", GetType(Integer))
                Dat.Columns.Add("EAN", GetType(String))

                ' A single DataTable gathers the lines of every file, so RB numbers continue from
                ' one file into the next.
                For Each nextFI In aryFi
                    '---------------------------------------------------------------------------------------
                    readerS = New IO.StreamReader(nextFI.FullName)

                    '------------------------------------------------------------------------------

                    Do
                        strLine = readerS.ReadLine

                        ' A blank line ends reading of the current file only; the next file is
                        ' still read.
                        If strLine = Nothing Then
                            Exit Do
                        End If

                        Kolicina = 0
                        KolicinaS = "0"
                        EAN = ""
                        ' Characters 1 to 13 hold the EAN, as in FormulaNova's fixed-width layout.
                        EAN = Trim(Mid(strLine, 1, 13))

                        ' The quantity field here is 7 characters wide (positions 14 to 20), not
                        ' 9. A line shorter than 14 characters makes CDec throw and the call
                        ' return False.
                        KolicinaS = Mid(strLine, 14, 7)
                        KolicinaS = Trim(KolicinaS)
                        Kolicina = CDec(KolicinaS)
                        '----------------------------------------------------------------------
                        DatR = Dat.NewRow

                        DatR("EAN") = EAN
                        DatR("Kolicina") = Kolicina
                        Dat.Rows.Add(DatR)

                    Loop Until strLine Is Nothing
                    readerS.Close()
                    readerS.Dispose()
                    ' The stamp is computed once, at the start of the call, so every file renamed
                    ' in one call gets the same prefix and stays distinct only through its
                    ' original name.
                    time = dan & mjesec & godina & milisec

                    ' The new name ends in ".end", so a later GetFiles("*.txt") skips it. Because
                    ' the rename happens before any insert, a failure during the inserts leaves
                    ' these files renamed with their rows not stored.
                    My.Computer.FileSystem.RenameFile(nextFI.FullName, time & "_" & nextFI.Name & ".end")
                Next
                '-----------------------------------------------------------------------------------
                dt = SelectResult("SELECT MAX(RB) as Rb from TMP_InventuraSBrivovik where kasa = 0", Nothing, True)
                If IsDBNull(dt.Rows(0).Item("Rb")) Then
                    RB1 = 1
                Else
                    RB1 = dt.Rows(0).Item("Rb") + 1
                End If

                If Dat.Rows.Count > 0 Then
                    '---------------------------------------------------------------------------------
                    For Indeks = 0 To Dat.Rows.Count - 1

                        KalkulacijaOk = 0
                        Kasa = 0
                        Rb = 0
                        IDArtikla = 0
                        Naziv = 0
                        KolicinaZbirno = 1
                        MPC = 0
                        KolicinaOk = "0"
                        Kolicina = 0
                        KolicinaArtikla = 0
                        EANartikla = ""

                        KalkulacijaOk = 0
                        Kasa = 0
                        ' Rb = RB1 + Indeks runs over the combined rows of all files, for example
                        ' 42, 43 and 44 for three lines spread over two files.
                        Rb = RB1 + Indeks

                        EANartikla = Dat.Rows(Indeks).Item("EAN")

                        IDArtikla = mIDArtikla(EANartikla)
                        Naziv = mNazivArtikla(IDArtikla)

                        Naziv = Replace(Naziv, "'", " ")

                        KolicinaZbirno = 1
                        MPC = Dat.Rows(Indeks).Item("Kolicina")

                        Kolicina = 0
                        KolicinaArtikla = 0

                        CSQL = ""

                        Cmd = New SqlClient.SqlCommand(CSQL, myConnection)

                        ' Same insert as FormulaNova: the scanned quantity goes to Kolicina,
                        ' KolicinaZbirno is 1, and MPC and KalkulacijaOK are 0.
                        CSQL = " INSERT INTO TMP_InventuraSBrivovik  ( MT, Kasa, RB, IDArtikla, Naziv, KolicinaZbirno, Kolicina, MPC, KalkulacijaOK, Ean ) VALUES ( @MT,0,@RB,@IDArtikla,@Naziv,1,@Kolicina,0,0,@Ean)"
                        Cmd.CommandText = CSQL
                        Cmd.Parameters.AddWithValue("@MT", MT)
                        Cmd.Parameters.AddWithValue("@RB", Rb)
                        Cmd.Parameters.AddWithValue("@IDArtikla", IDArtikla)
                        Cmd.Parameters.AddWithValue("@Naziv", If(Naziv, ""))
                        Cmd.Parameters.AddWithValue("@Kolicina", MPC)
                        Cmd.Parameters.AddWithValue("@Ean", If(EANartikla, ""))
                        Cmd.ExecuteNonQuery()

                    Next Indeks

                End If
                '--------------------------------------------------------------------------------------------------------------------

                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            Return False
        Finally
            If readerS IsNot Nothing Then readerS.Close()
        End Try


    End Function

    ''' <summary>
    ''' Reads one semicolon file with at least three fields per line: EAN, a second field used only
    ''' in the skip test, and the quantity. EANs that are not found directly are resolved as pack
    ''' codes, with a pack multiplier.
    ''' </summary>
    Function ZebexPDL20(ByVal MT As Long) As Boolean
        Dim dan As String = Date.Now.Day
        Dim mjesec As String
        Dim godina As String
        Dim milisec As String = Date.Now.Millisecond
        Dim direktorij As String

        Dim RadniNalog As String

        mjesec = Date.Now.Month
        godina = Date.Now.Year
        direktorij = GetSetting("Bratenex", "OM", "RTIzlaz", "D:\Marin\Formula")

        Dim readerS As IO.StreamReader = Nothing
        Try
            ' RTIzlaz must name a file here, as in FormulaNova; a missing file returns False.
            If IO.File.Exists(direktorij) Then ' Da li postoji file 


                Dim strLine As String

                Dim Kolicina As Decimal = 0
                Dim KolicinaS As String = "0"
                Dim EAN As String = ""

                Dim Dat As DataTable

                Dim DatR As DataRow
                Dim dt As DataTable

                Dim CSQL As String
                Dim Rb As Integer
                Dim RB1 As Integer
                Dim Cmd As SqlClient.SqlCommand

                Dim IDArtikla As Long
                Dim Naziv As String
                Dim KalkulacijaOk As Integer
                Dim Kasa As Integer
                Dim KolicinaArtikla As Integer
                Dim KolicinaZbirno As Decimal = 1
                Dim MPC As Decimal = 0

                Dim EANartikla As String

                Dim KolicinaOk As String

                Dim Indeks As Integer

                Dim strSplit() As String

                Dim ArtKol As Boolean

                '------------------------------------------------------------------------------
                readerS = New IO.StreamReader(direktorij)

                '------------------------------------------------------------------------------
                Dat = New DataTable

                Dat.Columns.Add("MT", GetType(Integer))
                Dat.Columns.Add("Kasa", GetType(Integer))
                Dat.Columns.Add("RB", GetType(Integer))
                Dat.Columns.Add("IDArtikla", GetType(Long))
                Dat.Columns.Add("Naziv", GetType(String))
                Dat.Columns.Add("KolicinaZbirno", GetType(Decimal))
                Dat.Columns.Add("Kolicina", GetType(Decimal))
                Dat.Columns.Add("MPC", GetType(Decimal))
                Dat.Columns.Add("KalkulacijaOK", GetType(Integer))
                Dat.Columns.Add("EAN", GetType(String))

                Do
                    strLine = readerS.ReadLine

                    If strLine = Nothing Then
                        Exit Do
                    End If


                    Kolicina = 0
                    KolicinaS = "0"
                    EAN = ""

                    ' Split is given no limit, so every field is kept. A line with fewer than
                    ' three fields throws at the index below and makes the call return False.
                    strSplit = Split(strLine, ";")

                    ' Lines of the form X;X;0 are skipped. And evaluates all three tests, and
                    ' strSplit(2) = 0 compares the field as a number, so a non-numeric third field
                    ' throws.
                    If strSplit(0) = "X" And strSplit(1) = "X" And strSplit(2) = 0 Then
                        Continue Do
                    End If


                    EAN = strSplit(0)
                    ' A decimal point in the quantity is turned into a comma before the string is
                    ' stored. A value such as "2.5" becomes "2,5".
                    KolicinaS = Replace(strSplit(2), ".", ",")

                    '----------------------------------------------------------------------
                    DatR = Dat.NewRow

                    DatR("EAN") = EAN
                    ' The quantity is stored as a string into a Decimal column, which converts it
                    ' on assignment; a value that cannot be converted throws and ends the call
                    ' with False.
                    DatR("Kolicina") = KolicinaS

                    Dat.Rows.Add(DatR)


                Loop Until strLine Is Nothing
                readerS.Close()
                '---------------------------------------------------------------------------------------------

                '-----------------------------------------------------------------------------------
                dt = SelectResult("SELECT MAX(RB) as Rb from TMP_InventuraSBrivovik where kasa = 0", Nothing, True)
                If IsDBNull(dt.Rows(0).Item("Rb")) Then
                    RB1 = 1
                Else
                    RB1 = dt.Rows(0).Item("Rb") + 1
                End If

                If Dat.Rows.Count > 0 Then
                    '---------------------------------------------------------------------------------
                    For Indeks = 0 To Dat.Rows.Count - 1

                        KalkulacijaOk = 0
                        Kasa = 0
                        Rb = 0
                        IDArtikla = 0
                        Naziv = 0
                        KolicinaZbirno = 1
                        MPC = 0
                        KolicinaOk = "0"
                        Kolicina = 0
                        KolicinaArtikla = 0
                        EANartikla = ""
                        ArtKol = False

                        KalkulacijaOk = 0
                        Kasa = 0
                        Rb = RB1 + Indeks

                        EANartikla = Dat.Rows(Indeks).Item("EAN")

                        IDArtikla = mIDArtikla(EANartikla)

                        ' When the direct lookup gives 0, the scanned code is treated as a pack
                        ' code: EANPoZbirnomEANU maps it to another EAN, and that EAN is looked up
                        ' again.
                        If IDArtikla = 0 Then
                            EANartikla = EANPoZbirnomEANU(Dat.Rows(Indeks).Item("EAN"))
                            IDArtikla = mIDArtikla(EANartikla)
                            ' ArtKol records that the pack path was taken, so KolicinaZbirno comes
                            ' from the pack instead of 1.
                            ArtKol = True
                        End If

                        Naziv = mNazivArtikla(IDArtikla)
                        Naziv = Replace(Naziv, "'", " ")

                        If ArtKol Then
                            ' The multiplier is looked up with the EAN obtained from the mapping,
                            ' not with the code that was scanned.
                            KolicinaZbirno = KolicinaZaZbirniEAN(EANartikla)
                        Else
                            KolicinaZbirno = 1
                        End If

                        ' As in FormulaNova, the variable MPC carries the scanned quantity into
                        ' @Kolicina.
                        MPC = Dat.Rows(Indeks).Item("Kolicina")

                        Kolicina = 0
                        KolicinaArtikla = 0

                        CSQL = ""

                        Cmd = New SqlClient.SqlCommand(CSQL, myConnection)

                        ' Unlike FormulaNova, KolicinaZbirno is a parameter here, so pack rows
                        ' store their multiplier while ordinary rows store 1.
                        CSQL = " INSERT INTO TMP_InventuraSBrivovik  ( MT, Kasa, RB, IDArtikla, Naziv, KolicinaZbirno, Kolicina, MPC, KalkulacijaOK, Ean ) VALUES ( @MT,0,@RB,@IDArtikla,@Naziv,@KolicinaZbirno,@Kolicina,0,0,@Ean)"
                        Cmd.CommandText = CSQL
                        Cmd.Parameters.AddWithValue("@MT", MT)
                        Cmd.Parameters.AddWithValue("@RB", Rb)
                        Cmd.Parameters.AddWithValue("@IDArtikla", IDArtikla)
                        Cmd.Parameters.AddWithValue("@Naziv", If(Naziv, ""))
                        Cmd.Parameters.AddWithValue("@KolicinaZbirno", KolicinaZbirno)
                        Cmd.Parameters.AddWithValue("@Kolicina", MPC)
                        ' For a pack row the stored Ean is the mapped EAN, not the code read from
                        ' the file.
                        Cmd.Parameters.AddWithValue("@Ean", If(EANartikla, ""))
                        Cmd.ExecuteNonQuery()

                    Next Indeks

                End If
                '----------------------------------------------------------------------------------------------

                '----------------------------------------------------------------------------------------------------------------
                RadniNalog = dan & mjesec & godina & milisec
                ' The file is renamed in its own folder with the same stamp scheme as FormulaNova,
                ' so the configured path is free for the next export.
                My.Computer.FileSystem.RenameFile(direktorij, RadniNalog & "IN_izlaz.txt")

                Return True
            Else
                Return False
            End If

        Catch ex As Exception
            Return False
        Finally
            If readerS IsNot Nothing Then readerS.Close()
        End Try

    End Function

    ''' <summary>
    ''' Same flow as ZebexPDL20, including the pack-code lookup, but each line has only two fields,
    ''' EAN then quantity, and no line is skipped.
    ''' </summary>
    Function Cipherlab8200(ByVal MT As Long) As Boolean
        Dim dan As String = Date.Now.Day
        Dim mjesec As String
        Dim godina As String
        Dim milisec As String = Date.Now.Millisecond

        Dim direktorij As String

        Dim RadniNalog As String

        mjesec = Date.Now.Month
        godina = Date.Now.Year
        direktorij = GetSetting("Bratenex", "OM", "RTIzlaz", "D:\Marin\Formula")

        Dim readerS As IO.StreamReader = Nothing
        Try
            If IO.File.Exists(direktorij) Then ' Da li postoji file 


                Dim strLine As String

                Dim Kolicina As Decimal = 0
                Dim KolicinaS As String = "0"
                Dim EAN As String = ""

                Dim Dat As DataTable

                Dim DatR As DataRow
                Dim dt As DataTable

                Dim CSQL As String
                Dim Rb As Integer
                Dim RB1 As Integer
                Dim Cmd As SqlClient.SqlCommand

                Dim IDArtikla As Long
                Dim Naziv As String
                Dim KalkulacijaOk As Integer
                Dim Kasa As Integer
                Dim KolicinaArtikla As Integer
                Dim KolicinaZbirno As Decimal = 1
                Dim MPC As Decimal = 0

                Dim EANartikla As String

                Dim KolicinaOk As String

                Dim Indeks As Integer

                Dim strSplit() As String

                Dim ArtKol As Boolean

                '------------------------------------------------------------------------------
                readerS = New IO.StreamReader(direktorij)

                '------------------------------------------------------------------------------
                Dat = New DataTable

                Dat.Columns.Add("MT", GetType(Integer))
                Dat.Columns.Add("Kasa", GetType(Integer))
                Dat.Columns.Add("RB", GetType(Integer))
                Dat.Columns.Add("IDArtikla", GetType(Long))
                Dat.Columns.Add("Naziv", GetType(String))
                Dat.Columns.Add("KolicinaZbirno", GetType(Decimal))
                Dat.Columns.Add("Kolicina", GetType(Decimal))
                Dat.Columns.Add("MPC", GetType(Decimal))
                Dat.Columns.Add("KalkulacijaOK", GetType(Integer))
                Dat.Columns.Add("EAN", GetType(String))

                Do
                    strLine = readerS.ReadLine

                    If strLine = Nothing Then
                        Exit Do
                    End If


                    Kolicina = 0
                    KolicinaS = "0"
                    EAN = ""

                    ' A line without a semicolon has one field, so strSplit(1) throws and the call
                    ' returns False.
                    strSplit = Split(strLine, ";")

                    EAN = strSplit(0)
                    ' A decimal point becomes a comma, and the Decimal column converts the string
                    ' when it is assigned.
                    KolicinaS = Replace(strSplit(1), ".", ",")

                    '----------------------------------------------------------------------
                    DatR = Dat.NewRow

                    DatR("EAN") = EAN
                    DatR("Kolicina") = KolicinaS

                    Dat.Rows.Add(DatR)


                Loop Until strLine Is Nothing
                readerS.Close()
                '---------------------------------------------------------------------------------------------

                '-----------------------------------------------------------------------------------
                dt = SelectResult("SELECT MAX(RB) as Rb from TMP_InventuraSBrivovik where kasa = 0", Nothing, True)
                If IsDBNull(dt.Rows(0).Item("Rb")) Then
                    RB1 = 1
                Else
                    RB1 = dt.Rows(0).Item("Rb") + 1
                End If

                If Dat.Rows.Count > 0 Then
                    '---------------------------------------------------------------------------------
                    For Indeks = 0 To Dat.Rows.Count - 1

                        KalkulacijaOk = 0
                        Kasa = 0
                        Rb = 0
                        IDArtikla = 0
                        Naziv = 0
                        KolicinaZbirno = 1
                        MPC = 0
                        KolicinaOk = "0"
                        Kolicina = 0
                        KolicinaArtikla = 0
                        EANartikla = ""
                        ArtKol = False

                        KalkulacijaOk = 0
                        Kasa = 0
                        Rb = RB1 + Indeks

                        EANartikla = Dat.Rows(Indeks).Item("EAN")

                        IDArtikla = mIDArtikla(EANartikla)

                        ' A lookup result of 0 sends the row through the pack-code mapping,
                        ' exactly as in ZebexPDL20.
                        If IDArtikla = 0 Then
                            EANartikla = EANPoZbirnomEANU(Dat.Rows(Indeks).Item("EAN"))
                            IDArtikla = mIDArtikla(EANartikla)
                            ArtKol = True
                        End If

                        Naziv = mNazivArtikla(IDArtikla)
                        Naziv = Replace(Naziv, "'", " ")

                        If ArtKol Then
                            KolicinaZbirno = KolicinaZaZbirniEAN(EANartikla)
                        Else
                            KolicinaZbirno = 1
                        End If

                        MPC = Dat.Rows(Indeks).Item("Kolicina")

                        Kolicina = 0
                        KolicinaArtikla = 0

                        CSQL = ""

                        Cmd = New SqlClient.SqlCommand(CSQL, myConnection)

                        ' KolicinaZbirno is a parameter, as in ZebexPDL20; MPC and KalkulacijaOK
                        ' are still written as 0.
                        CSQL = " INSERT INTO TMP_InventuraSBrivovik  ( MT, Kasa, RB, IDArtikla, Naziv, KolicinaZbirno, Kolicina, MPC, KalkulacijaOK, Ean ) VALUES ( @MT,0,@RB,@IDArtikla,@Naziv,@KolicinaZbirno,@Kolicina,0,0,@Ean)"
                        Cmd.CommandText = CSQL
                        Cmd.Parameters.AddWithValue("@MT", MT)
                        Cmd.Parameters.AddWithValue("@RB", Rb)
                        Cmd.Parameters.AddWithValue("@IDArtikla", IDArtikla)
                        Cmd.Parameters.AddWithValue("@Naziv", If(Naziv, ""))
                        Cmd.Parameters.AddWithValue("@KolicinaZbirno", KolicinaZbirno)
                        Cmd.Parameters.AddWithValue("@Kolicina", MPC)
                        Cmd.Parameters.AddWithValue("@Ean", If(EANartikla, ""))
                        Cmd.ExecuteNonQuery()

                    Next Indeks

                End If
                '----------------------------------------------------------------------------------------------

                '----------------------------------------------------------------------------------------------------------------
                RadniNalog = dan & mjesec & godina & milisec
                ' The rename keeps the folder and uses the day, month, year and millisecond stamp
                ' followed by IN_izlaz.txt.
                My.Computer.FileSystem.RenameFile(direktorij, RadniNalog & "IN_izlaz.txt")

                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            Return False
        Finally
            If readerS IsNot Nothing Then readerS.Close()
        End Try

    End Function

    ''' <summary>
    ''' Reads a tab-separated file whose lines already carry every column of the target row. Values
    ''' are copied mostly as they are instead of being looked up.
    ''' </summary>
    Function Argox_PT90(ByVal MT As Long) As Boolean
        Dim dan As String = Date.Now.Day
        Dim mjesec As String
        Dim godina As String
        Dim milisec As String = Date.Now.Millisecond

        Dim direktorij As String

        Dim RadniNalog As String

        mjesec = Date.Now.Month
        godina = Date.Now.Year
        ' The path is fixed below the folder held in mSmartOfficeTalvenor, not taken from the
        ' RTIzlaz setting.
        direktorij = mSmartOfficeTalvenor & "\PT-90\GET\Dok.txt"

        Dim readerS As IO.StreamReader = Nothing
        Try
            If IO.File.Exists(direktorij) Then


                Dim strLine As String

                Dim Kolicina As Decimal = 0
                Dim EAN As String = ""

                Dim Dat As DataTable

                Dim DatR As DataRow
                Dim dt As DataTable

                Dim CSQL As String
                Dim Rb As Integer
                Dim RB1 As Integer
                Dim Cmd As SqlClient.SqlCommand

                Dim IDArtikla As Long
                Dim Naziv As String
                Dim Kasa As Integer
                Dim KolicinaZbirno As Decimal = 1
                Dim MPC As Decimal = 0

                Dim EANartikla As String

                Dim KolicinaOk As String

                Dim Indeks As Integer

                Dim strSplit() As String

                Dim ArtKol As Boolean

                Dim MTID As Integer

                '------------------------------------------------------------------------------
                readerS = New IO.StreamReader(direktorij)

                '------------------------------------------------------------------------------
                Dat = New DataTable

                Dat.Columns.Add("MT", GetType(Integer))
                Dat.Columns.Add("Kasa", GetType(Integer))
                Dat.Columns.Add("RB", GetType(Integer))
                Dat.Columns.Add("IDArtikla", GetType(Long))
                Dat.Columns.Add("Naziv", GetType(String))
                Dat.Columns.Add("KolicinaZbirno", GetType(Decimal))
                Dat.Columns.Add("Kolicina", GetType(Decimal))
                Dat.Columns.Add("MPC", GetType(Decimal))
                ' KalkulacijaOK is Boolean here, so field 8 must convert to a Boolean value or the
                ' assignment throws.
                Dat.Columns.Add("KalkulacijaOK", GetType(Boolean))
                Dat.Columns.Add("EAN", GetType(String))

                Do
                    strLine = readerS.ReadLine

                    If strLine = Nothing Then
                        Exit Do
                    End If

                    ' Each line must have at least ten tab-separated fields. Field 2 is never
                    ' read, and fewer fields throw at the index and make the call return False.
                    strSplit = Split(strLine, vbTab)

                    DatR = Dat.NewRow

                    ' Each string is converted to the column's type as it is assigned. A field
                    ' that does not fit MT, Kasa, IDArtikla or the Decimal columns throws and ends
                    ' the call with False.
                    DatR("MT") = strSplit(0)
                    DatR("Kasa") = strSplit(1)
                    ' RB is set to 0 here and never used from the table; the real RB is computed
                    ' at insert time from the database maximum.
                    DatR("RB") = 0
                    DatR("IDArtikla") = strSplit(3)
                    DatR("Naziv") = strSplit(4)
                    DatR("KolicinaZbirno") = strSplit(5)
                    DatR("Kolicina") = strSplit(6)
                    DatR("MPC") = strSplit(7)
                    DatR("KalkulacijaOK") = strSplit(8)
                    DatR("EAN") = strSplit(9)

                    Dat.Rows.Add(DatR)


                Loop Until strLine Is Nothing
                readerS.Close()
                '---------------------------------------------------------------------------------------------

                '-----------------------------------------------------------------------------------
                dt = SelectResult("SELECT MAX(RB) as Rb from TMP_InventuraSBrivovik where kasa = 0", Nothing, True)
                If IsDBNull(dt.Rows(0).Item("Rb")) Then
                    RB1 = 1
                Else
                    RB1 = dt.Rows(0).Item("Rb") + 1
                End If

                If Dat.Rows.Count > 0 Then
                    '---------------------------------------------------------------------------------

                    For Indeks = 0 To Dat.Rows.Count - 1

                        MTID = 0
                        Kasa = 0
                        Rb = 0
                        IDArtikla = 0
                        Naziv = 0
                        KolicinaZbirno = 1
                        Kolicina = 0
                        KolicinaOk = "0"
                        MPC = 0
                        EANartikla = ""
                        ArtKol = False

                        ' MT is taken from each line's first field, so rows in one file can belong
                        ' to different MT values.
                        MTID = Dat.Rows(Indeks).Item("MT")

                        Kasa = 0
                        Rb = RB1 + Indeks

                        EANartikla = Dat.Rows(Indeks).Item("EAN")

                        ' The article ID is taken from the file, not looked up from the EAN.
                        IDArtikla = Dat.Rows(Indeks).Item("IDArtikla")

                        ' When the file's ID is 0, only the EAN is replaced through
                        ' EANPoZbirnomEANU. The ID stays 0, because no second lookup is made here.
                        If IDArtikla = 0 Then
                            EANartikla = EANPoZbirnomEANU(Dat.Rows(Indeks).Item("EAN"))
                            ArtKol = True
                        End If

                        ' The name is copied from the file as it is, without the apostrophe
                        ' replacement the other functions apply.
                        Naziv = Dat.Rows(Indeks).Item("Naziv")

                        If ArtKol Then
                            KolicinaZbirno = KolicinaZaZbirniEAN(EANartikla)
                        Else
                            KolicinaZbirno = 1
                        End If

                        ' Kolicina and MPC each come from their own file fields, unlike the other
                        ' functions, which put the quantity into MPC.
                        Kolicina = Dat.Rows(Indeks).Item("Kolicina")

                        MPC = Dat.Rows(Indeks).Item("MPC")

                        CSQL = ""

                        Cmd = New SqlClient.SqlCommand(CSQL, myConnection)

                        ' Only Kasa (0) and KalkulacijaOK (0) are literals, so the Boolean read
                        ' from the file is not stored; MPC is now bound from the file's value.
                        CSQL = " INSERT INTO TMP_InventuraSBrivovik  ( MT, Kasa, RB, IDArtikla, Naziv, KolicinaZbirno, Kolicina, MPC, KalkulacijaOK, Ean ) VALUES ( @MT,0,@RB,@IDArtikla,@Naziv,@KolicinaZbirno,@Kolicina,@MPC,0,@Ean)"
                        Cmd.CommandText = CSQL
                        Cmd.Parameters.AddWithValue("@MT", MTID)
                        Cmd.Parameters.AddWithValue("@RB", Rb)
                        Cmd.Parameters.AddWithValue("@IDArtikla", IDArtikla)
                        Cmd.Parameters.AddWithValue("@Naziv", If(Naziv, ""))
                        Cmd.Parameters.AddWithValue("@KolicinaZbirno", KolicinaZbirno)
                        Cmd.Parameters.AddWithValue("@Kolicina", Kolicina)
                        Cmd.Parameters.AddWithValue("@MPC", MPC)
                        Cmd.Parameters.AddWithValue("@Ean", If(EANartikla, ""))
                        Cmd.ExecuteNonQuery()

                    Next Indeks

                End If
                '--------------------------------------------------------------------------------------------------------------------
                RadniNalog = dan & mjesec & godina & milisec
                ' The file stays in the PT-90\GET folder under a stamped name ending in Dok.txt,
                ' which leaves the fixed name Dok.txt free for the next export.
                My.Computer.FileSystem.RenameFile(direktorij, RadniNalog & "Dok.txt")

                Return True
            Else
                Return False
            End If

        Catch ex As Exception
            ' As in the other functions, the exception is swallowed and only False reaches the
            ' caller.
            Return False
        Finally
            If readerS IsNot Nothing Then readerS.Close()
        End Try
    End Function


End Module
