' Provides the module's shared helpers: hex encoding of strings, audit logging, running a query on
' a linked company's database, emailing files, a file-lock probe, and last-change and last-lock
' checks for a location. SelectResultPovezanoPoduzece reads one PovezanaPoduzeca row and builds a
' primary and a secondary connection string from it. It tries the primary first and the secondary
' only if that fails. It runs the caller's SQL only after the remote Config's IDDB matches the
' stored one. LOG and ZadnjiLockDatum go through SelectResult and the shared myConnection, and
' ZadnjaPromjena goes through SelectFromSP; failures are shown in message boxes or swallowed, not
' rethrown.
Imports System.Text
Imports System.IO

Partial Module modSmartOffice

    ''' <summary>
    ''' Each byte of the encoded input becomes two uppercase hex digits, so the output is twice the
    ''' byte count: "A" under UTF-8 is byte 65 and gives "41", and an empty input gives an empty
    ''' string.
    ''' </summary>
    Public Function ConvertStringToHex(ByVal input As String, ByVal encoding As System.Text.Encoding) As String
        Dim stringBytes() As Byte = encoding.GetBytes(input)
        Dim sbBytes As StringBuilder = New StringBuilder(stringBytes.Length * 2)
        Dim b As Byte
        For Each b In stringBytes
            sbBytes.AppendFormat("{0:X2}", b)
        Next
        Return sbBytes.ToString()
    End Function

    ''' <summary>
    ''' Reverses ConvertStringToHex by reading the input two characters at a time as base-16 bytes
    ''' and decoding them with the same encoding; for example, "41" gives byte 65, which is "A" in
    ''' ASCII or UTF-8.
    ''' </summary>
    Public Function ConvertHexToString(ByVal hexInput As String, ByVal encoding As System.Text.Encoding) As String
        Dim numberChars As Integer = hexInput.Length
        Dim bytes() As Byte = New Byte(numberChars / 2 - 1) {}
        Dim i As Integer = 0
        Do While i < numberChars
            ' i only takes even values, so i / 2 is an exact index: i = 4 fills bytes(2) from
            ' characters 4 and 5.
            bytes(i / 2) = Convert.ToByte(hexInput.Substring(i, 2), 16)
            i += 2
        Loop
        Return encoding.GetString(bytes)
    End Function

    ''' <summary>
    ''' Writes one audit row for location MT and register Kasa; every error, including a missing MT
    ''' row, is swallowed, so a failed log never reaches the caller.
    ''' </summary>
    Public Sub LOG(ByVal MT As Integer, ByVal Kasa As Integer, ByVal Akcija As String)
        Dim App As String = "SO"
        Dim Sql As String = ""
        Dim Cnt As New SqlClient.SqlCommand("", myConnection)

        Dim dtMT As DataTable = Nothing
        Dim ID As Long = 0

        Try
            ' If MT has no row, Rows(0) below throws and the Catch skips the insert.
            dtMT = SelectResult("Select Centrala from MT where MT=" & MT, Nothing, True)

            ' MT and Kasa are each zero-padded to three digits and followed by the twelve-digit
            ' yyMMddHHmmss time, so MT 5 and Kasa 12 give an ID starting 005012; two calls for the
            ' same pair within one second produce the same ID.
            ID = MT.ToString.PadLeft(3, "0"c) & Kasa.ToString.PadLeft(3, "0"c) & Convert.ToInt64((Date.Now.ToString("yyMMddHHmmss")))

            ' gUserName and Akcija have single quotes doubled so they can sit inside SQL string
            ' literals, Centrala is stored as 1 or 0, and SmartCommStatus is always written as 1.
            Sql = " INSERT INTO LOG (ID,Centrala,MT,Kasa,Godina,Datum,Operater,Aplikacija,Akcija,PC,SmartCommStatus) " & _
                  "Values (" & ID & "," & IIf(dtMT.Rows(0).Item("Centrala"), 1, 0) & "," & MT & "," & Kasa & "," & Year(Date.Now) & _
                                     ",'" & Format(Date.Now, "yyyy-MM-dd HH:mm:ss") & "','" & Replace(gUserName, "'", "''") & "','" & _
                                     App & "','" & Replace(Akcija, "'", "''") & "','" & My.Computer.Name & "',1)"
            Cnt.CommandText = Sql
            Cnt.ExecuteNonQuery()
        Catch ex As Exception

        End Try


    End Sub

    ''' <summary>
    ''' Returns mSQL's result from the linked company's database. It returns Nothing if neither
    ''' server connects, if the remote Config is empty, if the IDDB differs, or if any exception
    ''' occurs; a warning is shown in every case except the empty Config.
    ''' </summary>
    Function SelectResultPovezanoPoduzece(ByVal IDPovezanihPoduzeca As Long, ByVal mSQL As String) As DataTable
        Dim lvConnection As New SqlClient.SqlConnection
        Dim lvConnection2 As New SqlClient.SqlConnection
        Try
            Dim dtPovezanaP As DataTable
            Dim sql As String
            Dim sqlIDDB As String

            dtPovezanaP = Nothing

            Dim connectionString As String = ""
            Dim connectionString2 As String = ""
            sqlIDDB = ""

            Dim confDB_Connected As Boolean = False
            Dim cmd As SqlClient.SqlCommand = Nothing
            Dim rs As SqlClient.SqlDataReader

            Dim dtConfigIDDB As DataTable
            Dim dtReport As DataTable

            ' An unknown ID leaves no row, so the Rows(0) reads below throw and land in the Catch
            ' with an error message.
            dtPovezanaP = SelectResult("Select * from PovezanaPoduzeca where ID=" & IDPovezanihPoduzeca, Nothing, True)


            sqlIDDB = dtPovezanaP.Rows(0)("iddb")
            ' A port of 0 leaves only the server name; Server "srv" with Port 1433 gives "Data
            ' Source=srv,1433".
            connectionString = "Data Source=" & dtPovezanaP.Rows(0)("Server") & IIf(dtPovezanaP.Rows(0)("Port") = 0, "", "," & dtPovezanaP.Rows(0)("Port")) & _
                                    ";Initial Catalog=" & dtPovezanaP.Rows(0)("Baza") & _
                                    ";Persist Security Info=True;User ID=" & dtPovezanaP.Rows(0)("KorisnickoIme") & _
                                    ";Password=" & dtPovezanaP.Rows(0)("Lozinka") & ";Connect Timeout=10"
            ' The fallback uses Server2 and Port2 but the same database name and credentials as
            ' the primary.
            connectionString2 = "Data Source=" & dtPovezanaP.Rows(0)("Server2") & IIf(dtPovezanaP.Rows(0)("Port2") = 0, "", "," & dtPovezanaP.Rows(0)("Port2")) & _
                                    ";Initial Catalog=" & dtPovezanaP.Rows(0)("Baza") & _
                                    ";Persist Security Info=True;User ID=" & dtPovezanaP.Rows(0)("KorisnickoIme") & _
                                    ";Password=" & dtPovezanaP.Rows(0)("Lozinka") & ";Connect Timeout=10"

            lvConnection.ConnectionString = connectionString

            ' cmd is bound to whichever connection opened, and the secondary is tried only when
            ' QuickOpen reports that the primary failed.
            If clsTrySQLConnect.QuickOpen(lvConnection, 5) Then
                confDB_Connected = True
                cmd = New SqlClient.SqlCommand("", lvConnection)
            Else

                ' A primary left open or still connecting is closed before the secondary is
                ' attempted.
                If lvConnection.State = ConnectionState.Open Or lvConnection.State = ConnectionState.Connecting Then
                    lvConnection.Close()
                End If

                lvConnection2.ConnectionString = connectionString2

                If clsTrySQLConnect.QuickOpen(lvConnection2, 5) Then
                    confDB_Connected = True
                    cmd = New SqlClient.SqlCommand("", lvConnection2)
                End If
            End If

            If confDB_Connected Then

                cmd.CommandText = "Select IDDB from Config"
                dtConfigIDDB = New DataTable
                rs = cmd.ExecuteReader
                dtConfigIDDB.Load(rs)
                rs.Close()
                rs = Nothing

                If dtConfigIDDB.Rows.Count > 0 Then
                    ' The first Config row's IDDB must equal the iddb stored for the linked
                    ' company before mSQL runs.
                    If dtConfigIDDB.Rows(0)("iddb") = sqlIDDB Then

                        cmd.CommandText = mSQL
                        dtReport = New DataTable
                        rs = cmd.ExecuteReader
                        dtReport.Load(rs)
                        rs.Close()
                        rs = Nothing


                        Return dtReport
                    Else
                        poruka_radim(True, "", "")
                        DevExpress.XtraEditors.XtraMessageBox.Show(MLString.ml_string(4221, "IDDB UDALJENE LOKACIJE NE ODGOVARA IDDB POVEZANIH PODUZEĆA"), MLString.ml_string(4568, "PROVJERA"), MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        Return Nothing
                    End If
                Else

                    ' An empty Config table returns Nothing without any message to the user.
                    If lvConnection.State = ConnectionState.Open Then lvConnection.Close()
                    If lvConnection2.State = ConnectionState.Open Then lvConnection2.Close()

                    Return Nothing

                End If

            Else

                poruka_radim(True, "", "")
                DevExpress.XtraEditors.XtraMessageBox.Show(MLString.ml_string(4223, "GREŠKA PRI KONEKCIJI NA UDALJENU LOKACIJU"), MLString.ml_string(6307, "KONEKCIJA"), MessageBoxButtons.OK, MessageBoxIcon.Warning)
                If lvConnection.State = ConnectionState.Open Then lvConnection.Close()

                Return Nothing

            End If

        Catch ex As Exception
            poruka_radim(True, "", "")
            DevExpress.XtraEditors.XtraMessageBox.Show(MLString.ml_string(3811, "GREŠKA !") & vbCrLf & vbCrLf & mSQL & vbCrLf & vbCrLf & ex.Message, "SelectResultPovezanoPoduzece", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return Nothing
        Finally
            ' Both connections are disposed on every path, including after Return dtReport, which
            ' is safe because DataTable.Load has already copied the rows.
            lvConnection.Dispose()
            lvConnection2.Dispose()
        End Try

    End Function

    ''' <summary>
    ''' Sends one message to mEmailTo, with a CC to gUserEmail and a BCC to mEmailAdresa when those
    ''' are non-empty; any failure is shown through MsgBox and the mail is not sent.
    ''' </summary>
    Public Sub EmailSlanje(ByVal mfilename As String, ByVal mEmailTo As String, ByVal mBody As String, ByVal mSubject As String)
        Dim fs As System.IO.FileStream
        Dim emlAttachment As System.Net.Mail.Attachment = Nothing
        Dim mailObj As New System.Net.Mail.MailMessage
        Dim SmtpMail As New System.Net.Mail.SmtpClient("mail.reports.example")

        Try
            With mailObj
                .From = New System.Net.Mail.MailAddress("slanje_prometa@reports.example", "SMART REPORT (" & mNazivKorisnika & ")", System.Text.Encoding.UTF8)

                .To.Add(mEmailTo)
                If gUserEmail <> "" Then .CC.Add(gUserEmail)


                If mEmailAdresa <> "" Then .Bcc.Add(mEmailAdresa)

                .Subject = mSubject

                .Body = mBody

                ' Each semicolon-separated path becomes an attachment named after its last
                ' backslash, so "C:\a\x.pdf;C:\b\y.xls" attaches x.pdf and y.xls; an empty
                ' segment, such as from a trailing semicolon, makes OpenRead throw.
                For ii As Integer = 0 To mfilename.Split(";"c).Count - 1
                    fs = System.IO.File.OpenRead(mfilename.Split(";"c)(ii))
                    emlAttachment = New System.Net.Mail.Attachment(fs, mfilename.Split(";"c)(ii).Substring(mfilename.Split(";"c)(ii).LastIndexOf("\") + 1))
                    .Attachments.Add(emlAttachment)
                Next

            End With

            With SmtpMail
                ' The port comes from the shared mSMTPServerPORT, and the connection is sent
                ' without SSL.
                .Port = mSMTPServerPORT
                .Credentials = New System.Net.NetworkCredential("slanje_prometa@reports.example", "SMTP_PASSWORD_PLACEHOLDER")
                .EnableSsl = False
                .Send(mailObj)
            End With
            emlAttachment.Dispose()
        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            ' Disposing the MailMessage also disposes every attachment and its file stream.
            mailObj.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Returns True only when the file exists but cannot be opened with an exclusive read-write
    ''' lock; for a missing file or a successful open, it falls through to the Boolean default,
    ''' False.
    ''' </summary>
    Function FileInUse(ByVal sFile As String) As Boolean
        If File.Exists(sFile) Then
            Try
                Dim ff As Short
                ff = FreeFile()
                FileOpen(ff, sFile, OpenMode.Binary, OpenAccess.ReadWrite, OpenShare.LockReadWrite)
                FileClose(ff)
            Catch
                Return True
            End Try
        End If
    End Function

    ''' <summary>
    ''' The result only tells whether SelectFromSP returned a table from ZadnjaPromjenaMT; the
    ''' table's contents are not inspected.
    ''' </summary>
    Function ZadnjaPromjena(ByVal _MT As Long, ByVal _datum As Date, Optional sqlConnection As SqlClient.SqlConnection = Nothing, Optional ByVal DatumDo As Date = #12:00:00 AM#) As Boolean

        ' A supplied DatumDo is widened to 23:59:59 of its day through a formatted string
        ' converted back to Date; when DatumDo is omitted, DateSerial(1900, 1, 1) is sent.
        If DatumDo <> #12:00:00 AM# Then
            DatumDo = Format(DatumDo, "yyyy-MM-dd 23:59:59")
        Else
            DatumDo = DateSerial(1900, 1, 1)
        End If

        Dim mPar(2) As SqlClient.SqlParameter
        mPar(0) = New SqlClient.SqlParameter("@MT", SqlDbType.BigInt)
        mPar(0).Value = _MT
        mPar(1) = New SqlClient.SqlParameter("@datum", SqlDbType.DateTime)
        mPar(1).Value = _datum
        mPar(2) = New SqlClient.SqlParameter("@datumDo", SqlDbType.DateTime)
        mPar(2).Value = DatumDo


        Dim dt As DataTable = SelectFromSP("ZadnjaPromjenaMT", mPar, sqlConnection)
        If Not IsNothing(dt) Then
            Return True
        Else
            Return False
        End If

    End Function

    ''' <summary>
    ''' The newest LockDatum for MT comes from the first row of the descending sort; no rows or any
    ''' error returns the fallback string "2000-01-01", converted to Date.
    ''' </summary>
    Function ZadnjiLockDatum(ByVal MT As Long) As Date
        Dim dt As DataTable = Nothing
        Try
            dt = SelectResult("Select LockDatum from Lock where MT = " & MT & " order by LockDatum desc", Nothing, True)

            If dt.Rows.Count > 0 Then
                ZadnjiLockDatum = dt.Rows(0).Item("LockDatum")
            Else
                ZadnjiLockDatum = "2000-01-01"
            End If

        Catch ex As Exception
            ZadnjiLockDatum = "2000-01-01"

        End Try
    End Function
End Module
