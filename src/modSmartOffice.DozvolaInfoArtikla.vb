' Helper functions that check operator permissions, resolve articles to converted, external or EAN
' identifiers, keep the UreIre ledger row for a document in step with that document, compute a
' check digit and read from a separate Oracle connection. Most functions run one SQL query and
' read the first row of the returned DataTable. When no row exists or the query throws, they fall
' back to a fixed value: -1, 200, an empty string or Nothing. SrediUREIRE opens its own
' SqlConnection from myConnection's connection string. The Oracle pair shares mORAConnection, so
' ConnectDBORA must succeed before SelectResultORA is called.
Imports SmartOffice.CoreClass1
Imports System.Data.SqlClient
Partial Module modSmartOffice
    ' SMARTOFFICE  CODE
    Public Function DozvolaOK(ByVal IDOpcije As Int64, ByVal IDOper As Int64, Optional ByVal PrikaziPoruku As Boolean = True) As Boolean
        Try
            ' An IDOper of 99999999 passes every permission check without querying
            ' OperateriOpcije.
            If IDOper = 99999999 Then
                Return True
            End If

            Dim dtOper As DataTable
            dtOper = SelectResult("Select * from OperateriOpcije where IDOper=" & IDOper & " and IDOpcijeOper=" & IDOpcije, Nothing, True)
            ' Permission is granted only when OperateriOpcije holds at least one row pairing this
            ' operator with this option. Passing PrikaziPoruku=False lets callers test silently
            ' without the refusal message.
            If dtOper.Rows.Count = 0 Then
                If PrikaziPoruku = True Then
                    Poruka(ml_string(6267, "FUNKCIJA NIJE DOZVOLJENA S VAŠIM OVLASTIMA"))
                End If
                Return False
            Else
                Return True
            End If

        Catch ex As Exception
            ' After the error box the function ends without a Return, so the caller receives the
            ' Boolean default False and the action stays forbidden.
            DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(6268, "Greška pri provjeri ovlasti djelatnika.") & vbCrLf & ex.Message, ml_string(6269, "PROVJERA OVLASTI DJELATNIKA"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Function
    ''' <summary>
    ''' Maps an input article to its replacement for one MT through Artikli_Pretvorba. With no
    ''' mapping row the input ID is returned unchanged, so IDArtiklaUlaz 500 with no row returns
    ''' 500.
    ''' </summary>
    Public Function PretvoreniArtikl(ByVal MT As Integer, ByVal IDArtiklaUlaz As Int64) As Int64
        Try
            Dim dtPretvorbaArtikala As DataTable
            dtPretvorbaArtikala = SelectResult("Select IDArtikla from Artikli_Pretvorba where MT=" & MT & " and IDArtiklaUlaz=" & IDArtiklaUlaz, Nothing, True)
            If dtPretvorbaArtikala.Rows.Count = 0 Then
                Return IDArtiklaUlaz
            Else
                Return dtPretvorbaArtikala.Rows(0).Item("IDArtikla")
            End If

        Catch ex As Exception
            ' The function ends without a Return after the message, so a failed lookup yields 0
            ' rather than the input ID.
            DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(6270, "GREŠKA PRI PRETVARANJU ARTIKLA"), ml_string(6271, "PRETVORBA ARTIKALA"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Function
    ''' <summary>
    ''' Returns the empty string when the article has no EAN rows, whether the query found nothing
    ''' or failed.
    ''' </summary>
    Public Function EANArtikla(ByVal IDArtikla As Int64) As String
        EANArtikla = ""
        Try
            Dim EanNasao As Boolean = False
            Dim dtEanPom As DataTable
            dtEanPom = SelectResult("Select * from EAN where IDArtikla=" & IDArtikla, Nothing, True)
            If dtEanPom.Rows.Count > 0 Then
                For i As Integer = 0 To dtEanPom.Rows.Count - 1
                    ' The first row flagged GlavniEAN wins. If no row is flagged, the first row's
                    ' EAN is used after the loop. For example, rows (A, False),(B, True) give B,
                    ' and rows (A, False),(B, False) give A.
                    If dtEanPom.Rows(i).Item("GlavniEAN") = True Then
                        EANArtikla = dtEanPom.Rows(i).Item("EAN")
                        EanNasao = True
                        Exit For
                    Else
                        EanNasao = False
                    End If
                Next
                If Not EanNasao Then
                    EANArtikla = dtEanPom.Rows(0).Item("EAN")
                End If
            End If
            dtEanPom = Nothing
            Return EANArtikla
        Catch ex As Exception
            DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(6272, "GREŠKA PRI UČITAVANJU EAN-A ZA IDARTIKLA ") & IDArtikla, "SmartOffice", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return EANArtikla
        End Try
    End Function
    Public Function SrediUREIRE(ByVal MT As Integer, ByVal Godina As Integer, ByVal BrojDokumenta As Int64, ByVal VrstaDokumenta As Integer, ByVal Partner As Int64, ByVal Datum As Date, ByVal Dospijece As Date, ByVal PDVIznos As Decimal, ByVal BruttoIznos As Decimal, ByVal Storno As Boolean, ByVal Opis As String, ByVal Odfakturiraj As Boolean) As Boolean
        Dim Ura As Integer = 0
        Dim sqlCon As SqlConnection = Nothing
        Try
            Dim sqlCommandStr As String = ""
            sqlCon = New SqlConnection(myConnection.ConnectionString)
            Dim SQLcmd As New SqlCommand(sqlCommandStr, sqlCon)
            Dim dtUreIre As DataTable = Nothing
            sqlCon.Open()
            ' Both listed document types set Ura to 0, and any other type keeps the initial 0.
            ' Every row this function looks up or inserts therefore has Ura=0.
            Select Case VrstaDokumenta
                Case 1
                    Ura = 0
                Case 11
                    Ura = 0
            End Select
            ' Existence is checked through SelectResultThread, separately from sqlCon, which is
            ' used only for the single write that follows.
            dtUreIre = SelectResultThread("Select * from UreIre where Ura=" & Ura & " and VrstaDokumenta=" & VrstaDokumenta & " and MT=" & MT & " and Broj=" & BrojDokumenta & " and Godina=" & Godina)
            If dtUreIre.Rows.Count = 0 Then
                ' Amounts go into the SQL text with commas replaced by dots, so 12,50 formatted
                ' under a comma-decimal culture becomes 12.50. Placeno starts at 0, PNB2 is built
                ' as 'Broj - Godina' and BrRacuna repeats the document number.
                SQLcmd.CommandText = "INSERT INTO UreIre (MT,Godina,URA,Broj,Partner,Datum,Dospijece,Opis,PDV,Iznos,Placeno,ZiroRn,PNB1,PNB2,BrRacuna,VrstaDokumenta) VALUES (" & MT & "," & Godina & "," & Ura & "," & BrojDokumenta & "," & Partner & ",'" & Format(Datum, "yyyy-MM-dd") & "','" & Format(Dospijece, "yyyy-MM-dd") & "',@Opis," & Replace(PDVIznos, ",", ".") & "," & Replace(BruttoIznos, ",", ".") & ",0,'','','" & BrojDokumenta & " - " & Godina & "'," & BrojDokumenta & "," & VrstaDokumenta & ")"
            Else
                ' An existing row is deleted when Odfakturiraj is set. Otherwise it is updated,
                ' keeping the stored Partner rather than the Partner argument.
                If Not Odfakturiraj Then
                    If Not Storno Then
                        SQLcmd.CommandText = "UPDATE UreIre set Partner=" & dtUreIre.Rows(0).Item("Partner") & ", " & " Datum='" & Format(Datum, "yyyy-MM-dd") & "', " & " Dospijece='" & Format(Dospijece, "yyyy-MM-dd") & "', " & " Opis=@Opis, " & " PDV=" & Replace(PDVIznos, ",", ".") & ", " & " Iznos=" & Replace(BruttoIznos, ",", ".") & " WHERE VrstaDokumenta=" & VrstaDokumenta & " and Godina=" & Godina & " and MT=" & MT & " and Broj=" & BrojDokumenta
                    Else
                        ' Storno subtracts BruttoIznos from the stored Iznos instead of
                        ' overwriting it, so a stored 100.00 with BruttoIznos 30.00 leaves 70.00.
                        ' PDV, dates and Opis are still overwritten.
                        SQLcmd.CommandText = "UPDATE UreIre set Partner=" & dtUreIre.Rows(0).Item("Partner") & ", " & " Datum='" & Format(Datum, "yyyy-MM-dd") & "', " & " Dospijece='" & Format(Dospijece, "yyyy-MM-dd") & "', " & " Opis=@Opis, " & " PDV=" & Replace(PDVIznos, ",", ".") & ", " & " Iznos=Iznos-" & Replace(BruttoIznos, ",", ".") & " WHERE VrstaDokumenta=" & VrstaDokumenta & " and Godina=" & Godina & " and MT=" & MT & " and Broj=" & BrojDokumenta
                    End If
                Else
                    SQLcmd.CommandText = "DELETE FROM UreIre WHERE VrstaDokumenta=" & VrstaDokumenta & " and Godina=" & Godina & " and MT=" & MT & " and Broj=" & BrojDokumenta
                End If
            End If
            ' @Opis is bound only after the command text is chosen, and a Nothing description is
            ' stored as an empty string. The DELETE text contains no @Opis, so the parameter has
            ' no effect there.
            SQLcmd.Parameters.AddWithValue("@Opis", If(Opis, ""))
            SQLcmd.ExecuteNonQuery()
            sqlCon.Close()
            Return True
        Catch ex As Exception
            ' Any failure closes the connection and reports False without showing a message,
            ' whether it comes from the lookup, the open or the write.
            If sqlCon IsNot Nothing Then sqlCon.Close()
            Return False
        End Try

    End Function
    Public Function RacunCheckDigit(ByVal Tekst As String) As Integer
        ' Hyphens are removed first, so '12-3' is treated as '123'. An empty or non-numeric
        ' remainder returns 0.
        Tekst = Replace(Tekst, "-", "")
        If Not IsNumeric(Tekst) Then
            RacunCheckDigit = 0
            Exit Function
        End If
        Dim i As Integer = 2
        Dim Suma As Double = 0
        ' Digits are weighted 2, 3, 4 and so on, starting at the rightmost digit and moving left.
        For j As Integer = Len(Tekst) To 1 Step -1
            Suma = Suma + Mid(Tekst, j, 1) * i
            i = i + 1
        Next
        Debug.Print(Suma \ Len(Tekst) & " : " & Suma / Len(Tekst))
        ' The divisor is the digit count. For '123' the sum is 3*2+2*3+1*4=16, which is not
        ' divisible by 3, so q=5 and the result is 3-(16-15)=2. A sum divisible by the length
        ' gives 0.
        If Suma \ Len(Tekst) = Suma / Len(Tekst) Then
            RacunCheckDigit = 0
        Else
            Dim q As Double = Suma \ Len(Tekst)
            RacunCheckDigit = Len(Tekst) - (Suma - q * Len(Tekst))
            ' Len minus a remainder between 1 and Len-1 reaches 10 only when the text has at least
            ' 11 digits, and that case is folded to 0.
            If RacunCheckDigit = 10 Then
                RacunCheckDigit = 0
            End If
        End If
    End Function
    ''' <summary>
    ''' Returns the article's VanjskiID as text. The -1 fallback is converted to the string "-1"
    ''' because the function returns String.
    ''' </summary>
    Public Function mIDArtiklaInfo(ByVal mIDArtikla As Int64) As String
        Dim SelectResultDT As DataTable
        Try
            SelectResultDT = SelectResult("Select VanjskiID from Artikli where ID=" & mIDArtikla, Nothing, True)
            If SelectResultDT.Rows.Count > 0 Then
                mIDArtiklaInfo = SelectResultDT.Rows(0).Item("VanjskiID")
            Else
                mIDArtiklaInfo = -1
            End If
            SelectResultDT = Nothing
        Catch ex As Exception
            SelectResultDT = Nothing
            mIDArtiklaInfo = -1
        End Try
    End Function
    ''' <summary>
    ''' Reads the IDArtiklaVanjski column, which is separate from VanjskiID, and returns -1 when the
    ''' article is missing or the query fails.
    ''' </summary>
    Public Function funkIDArtiklaVanjski(ByVal mIDArtikla As Int64) As Int64
        Dim SelectResultDT As DataTable
        Try
            SelectResultDT = SelectResult("Select IDArtiklaVanjski from Artikli where ID=" & mIDArtikla, Nothing, True)
            If SelectResultDT.Rows.Count > 0 Then
                funkIDArtiklaVanjski = SelectResultDT.Rows(0).Item("IDArtiklaVanjski")
            Else
                funkIDArtiklaVanjski = -1
            End If
            SelectResultDT = Nothing
        Catch ex As Exception
            SelectResultDT = Nothing
            funkIDArtiklaVanjski = -1
        End Try
    End Function
    ''' <summary>
    ''' Looks up a unit by its exact name. Apostrophes are doubled so the name stays inside the SQL
    ''' literal, and -1 marks a unit that was not found.
    ''' </summary>
    Public Function mIDJMJ(ByVal NazivJMJ As String) As Int64
        Dim SelectResultDT As DataTable
        Try
            SelectResultDT = SelectResult("Select IDJMJ from JMJ where NazivJMJ='" & Replace(NazivJMJ, "'", "''") & "'", Nothing, True)
            If SelectResultDT.Rows.Count > 0 Then
                mIDJMJ = SelectResultDT.Rows(0).Item("IDJMJ")
            Else
                mIDJMJ = -1
            End If
            SelectResultDT = Nothing
        Catch ex As Exception
            SelectResultDT = Nothing
            mIDJMJ = -1
        End Try
    End Function
    ''' <summary>
    ''' Inverse of mIDJMJ, returning an empty string when the unit ID is unknown or the query fails.
    ''' </summary>
    Public Function mNazivJMJ(ByVal IDJMJ As Int64) As String
        Dim SelectResultDT As DataTable
        Try
            SelectResultDT = SelectResult("Select NazivJMJ from JMJ where IDJMJ=" & IDJMJ, Nothing, True)
            If SelectResultDT.Rows.Count > 0 Then
                mNazivJMJ = SelectResultDT.Rows(0).Item("NazivJMJ")
            Else
                mNazivJMJ = ""
            End If
            SelectResultDT = Nothing
        Catch ex As Exception
            SelectResultDT = Nothing
            mNazivJMJ = ""
        End Try
    End Function
    ''' <summary>
    ''' Reverse of mIDArtiklaInfo: finds the internal ID from a VanjskiID value. If several articles
    ''' share that value, the first returned row wins.
    ''' </summary>
    Public Function mIDArtiklaTalvenor(ByVal InfoIDArtikla As String) As Int64
        Dim SelectResultDT As DataTable
        Try
            SelectResultDT = SelectResult("Select ID from Artikli where VanjskiID='" & Replace(InfoIDArtikla, "'", "''") & "'", Nothing, True)
            If SelectResultDT.Rows.Count > 0 Then
                mIDArtiklaTalvenor = SelectResultDT.Rows(0).Item("ID")
            Else
                mIDArtiklaTalvenor = -1
            End If
            SelectResultDT = Nothing
        Catch ex As Exception
            SelectResultDT = Nothing
            mIDArtiklaTalvenor = -1
        End Try
    End Function
    ''' <summary>
    ''' 200 is the type returned both for a missing article and for a failed query, so callers
    ''' cannot tell those two cases apart.
    ''' </summary>
    Public Function mVrstaArtikla(ByVal mIDArtikla As Int64) As Integer
        Dim SelectResultDT As DataTable
        Try
            SelectResultDT = SelectResult("Select Vrsta from Artikli where ID=" & mIDArtikla, Nothing, True)
            If SelectResultDT.Rows.Count > 0 Then
                mVrstaArtikla = SelectResultDT.Rows(0).Item("Vrsta")
            Else
                mVrstaArtikla = 200
            End If
            SelectResultDT = Nothing
        Catch ex As Exception
            SelectResultDT = Nothing
            mVrstaArtikla = 200
        End Try
    End Function
    ''' <summary>
    ''' Unknown articles get the fixed text "Artikl nema naziv" instead of an empty string.
    ''' </summary>
    Public Function mNazivArtiklaTalvenor(ByVal mIDArtikla As Int64) As String
        Dim SelectResultDT As DataTable
        Try
            SelectResultDT = SelectResult("Select Naziv from Artikli where ID=" & mIDArtikla, Nothing, True)
            If SelectResultDT.Rows.Count > 0 Then
                mNazivArtiklaTalvenor = SelectResultDT.Rows(0).Item("Naziv")
            Else
                mNazivArtiklaTalvenor = "Artikl nema naziv"
            End If
            SelectResultDT = Nothing
        Catch ex As Exception
            SelectResultDT = Nothing
            mNazivArtiklaTalvenor = "Artikl nema naziv"
        End Try
    End Function
    ''' <summary>
    ''' Returns Nothing, not "-1", when the MT has no row or the query fails.
    ''' </summary>
    Public Function InfoMT(ByVal mMT As Int64) As String
        Dim SelectResultDT As DataTable
        Try
            SelectResultDT = SelectResult("Select VanjskiID from MT where MT=" & mMT, Nothing, True)
            If SelectResultDT.Rows.Count > 0 Then
                InfoMT = SelectResultDT.Rows(0).Item("VanjskiID")
            Else
                InfoMT = Nothing
            End If
            SelectResultDT = Nothing
        Catch ex As Exception
            SelectResultDT = Nothing
            InfoMT = Nothing
        End Try
    End Function
    ''' <summary>
    ''' Same pattern as mIDArtiklaInfo, applied to PoreziPDV rows, with "-1" as the text fallback.
    ''' </summary>
    Public Function mPDVIDInfo(ByVal mPDVID As Integer) As String
        Dim SelectResultDT As DataTable
        Try
            SelectResultDT = SelectResult("Select VanjskiID from PoreziPDV where ID=" & mPDVID, Nothing, True)
            If SelectResultDT.Rows.Count > 0 Then
                mPDVIDInfo = SelectResultDT.Rows(0).Item("VanjskiID")
            Else
                mPDVIDInfo = -1
            End If
            SelectResultDT = Nothing
        Catch ex As Exception
            SelectResultDT = Nothing
            mPDVIDInfo = -1
        End Try
    End Function
    ''' <summary>
    ''' Reads only the first line of the file at mORAconn as the Oracle connection string, then
    ''' opens the shared mORAConnection. Any read or open error yields False.
    ''' </summary>
    Public Function ConnectDBORA() As Boolean
        Try
            Dim objReader As New System.IO.StreamReader(mORAconn)
            mORAConnectionString = objReader.ReadLine
            objReader.Close()
            mORAConnection.ConnectionString = mORAConnectionString
            mORAConnection.Open()
            ConnectDBORA = True
        Catch ex As Exception
            ConnectDBORA = False
        End Try
    End Function
    ''' <summary>
    ''' Runs the query on the shared mORAConnection, so ConnectDBORA must already have opened it.
    ''' </summary>
    Public Function SelectResultORA(ByVal SQL_Query As String) As DataTable
        Dim cmd As New System.Data.OracleClient.OracleCommand
        Dim myreader As System.Data.OracleClient.OracleDataReader = Nothing
        Try
            SelectResultDTORA = Nothing
            ' The result is also kept in the module-level SelectResultDTORA. Each call replaces it
            ' with a fresh table, so a previously returned table is not refilled by later calls.
            SelectResultDTORA = New DataTable("mTable")
            cmd.Connection = mORAConnection
            cmd.CommandText = SQL_Query
            ' A CommandTimeout of 0 lets a long query wait without any time limit.
            cmd.CommandTimeout = 0
            myreader = cmd.ExecuteReader
            SelectResultDTORA.Load(myreader)
            SelectResultORA = SelectResultDTORA
            myreader.Close()
            myreader = Nothing
            cmd.Dispose()
            cmd = Nothing
        Catch ex As Exception
            If myreader IsNot Nothing Then myreader.Close()
            If cmd IsNot Nothing Then cmd.Dispose()
            ' Failure returns Nothing rather than an empty table, so callers must check for
            ' Nothing before reading Rows.
            Return Nothing
        End Try
    End Function
    Public Function SmijemMjenjatiArtikl(ByVal IDArtikla As Int64) As Boolean
        Dim TempSelectResultDT As DataTable = Nothing
        Try

            ' The article counts as used if either Narudzbe or RacuniS references it. The union
            ' grouped by IDArtikla returns one row in that case and no rows otherwise.
            TempSelectResultDT = SelectResult(" select x.IDArtikla from (Select Narudzbe.IDArtikla from Narudzbe where IDArtikla=" & IDArtikla & " group by Narudzbe.IDArtikla UNION ALL Select distinct RacuniS.IDArtikla from RacuniS where IDArtikla=" & IDArtikla & " group by RacuniS.IDArtikla)x group by idartikla", Nothing, True)
            If TempSelectResultDT.Rows.Count > 0 Then
                Return False
            Else
                Return True
            End If
        Catch ex As Exception
            DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(6273, "GREŠKA PRI PROVJERI ARTIKALA !") & vbCrLf & vbCrLf & ex.Message, ml_string(3382, "GREŠKA"), MessageBoxButtons.OK, MessageBoxIcon.Error)
            ' An error is treated as "not allowed to change" after the message box, so a failed
            ' check blocks the edit.
            Return False
        End Try
    End Function
End Module
