' Copies data from an Access database, read through ADODB on cnAccess, into SQL Server tables on
' myConnection, one method per target table group. Each method empties its target tables with
' TRUNCATE, opens a recordset on the source table, counts its rows, and then inserts one
' parameterized row per source row while moving a progress bar. All methods share the form-level
' rsAccess field and each replaces it with a new Recordset, so only one import can use it at a
' time. Errors are shown in a message box, after which the recordset is closed if open and the
' field is set to Nothing; the functions then return False, and TablicaZ returns nothing.
Imports ADODB
Imports System.Data.SqlClient

Partial Public Class frmImportAccess
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Imports sales locations from Skladista. Each location gets one MT row and four MTPP rows,
    ''' and each source row gets one Brivovik row. Returns False after showing the error; the tables
    ''' truncated so far stay empty or partly filled.
    ''' </summary>
    Private Function MT() As Boolean
        ' One command object is reused for every statement here, so Parameters is cleared before
        ' each reuse because the same parameter names recur.
        Dim cmdTMP As New SqlClient.SqlCommand("", myConnection)
        Dim i As Integer, iSif As Integer
        Dim cRowsImport As Long, cRowsWork As Long

        rsAccess = New ADODB.Recordset
        ' prviMT marks that the current row starts a new location; it starts True so the first row
        ' always creates MT and MTPP rows.
        Dim prviMT As Boolean = True

        Try
            cmdTMP.CommandText = "TRUNCATE TABLE MT"
            cmdTMP.ExecuteNonQuery()
            cmdTMP.CommandText = "TRUNCATE TABLE MTPP"
            cmdTMP.ExecuteNonQuery()
            cmdTMP.CommandText = "TRUNCATE TABLE Brivovik"
            cmdTMP.ExecuteNonQuery()

            cRowsImport = 0

            ProgressBar8.Value = 0
            ' Sorting by Broj keeps all rows of one location together, which the change test below
            ' depends on: for Broj values 5,5,7 the MT and MTPP inserts run on the first row (5)
            ' and the third row (7) only.
            rsAccess.Open("Select * from Skladista order by Broj,BrojBrivovik", cnAccess, CursorTypeEnum.adOpenDynamic, LockTypeEnum.adLockOptimistic)
            If Not rsAccess.EOF Then
                ' MoveLast followed by RecordCount gives the full row count used as the loop bound
                ' and progress maximum, and MoveFirst then returns to the start; with an empty
                ' source EOF is already true, the count stays 0 and the loop body never runs.
                rsAccess.MoveLast()
                cRowsImport = rsAccess.RecordCount()
                rsAccess.MoveFirst()
            End If

            ProgressBar8.Maximum = cRowsImport
            If Not rsAccess.EOF Then
                ' iSif is seeded with the first location so that the first row is not treated as a
                ' change.
                iSif = CInt(rsAccess.Fields("Broj").Value)
            End If
            ' The loop runs for the count taken up front rather than testing EOF, and each pass
            ' ends with MoveNext.
            For cRowsWork = 0 To cRowsImport - 1
                ProgressBar8.Value = cRowsWork
                ' DoEvents lets the form repaint the progress bar during a long import; other UI
                ' events can also run while the loop is in progress.
                My.Application.DoEvents()

                If rsAccess.Fields("Broj").Value <> iSif Then
                    prviMT = True
                End If

                If prviMT = True Then
                    iSif = CInt(rsAccess.Fields("Broj").Value)

                    ' The user and date are concatenated as literals; Date.Now.Date drops the
                    ' time, so the stored date is today with time 00:00:00.
                    cmdTMP.CommandText = "INSERT INTO MT (MT,NazivMT,Vrsta,UserOrg,DatumOrg) VALUES(" & _
                    "@Broj,@Naziv,@Vrsta,'" & _
                        "Prijenos access" & "','" & _
                        Format(Date.Now.Date, "yyyy-MM-dd HH:mm:ss") & "')"
                    cmdTMP.Parameters.Clear()
                    cmdTMP.Parameters.AddWithValue("@Broj", rsAccess.Fields("Broj").Value)
                    cmdTMP.Parameters.AddWithValue("@Naziv", rsAccess.Fields("Naziv").Value & "")
                    cmdTMP.Parameters.AddWithValue("@Vrsta", rsAccess.Fields("Vrsta").Value)
                    cmdTMP.ExecuteNonQuery()

                    prviMT = False

                    ' Every new location gets four MTPP rows with PPID 1 to 4, all with the same
                    ' fixed Stopa, PrerStopa and Aktivno = 1.
                    For i = 1 To 4
                        cmdTMP.CommandText = "INSERT INTO MTPP (MT,PPID,Stopa,PrerStopa,UserOrg,DatumOrg,Aktivno) VALUES(" & _
                        "@Broj," & _
                        i & ",3,0.0291262135," & _
                        "'Prijenos access','" & _
                        Format(Date.Now.Date, "yyyy-MM-dd HH:mm:ss") & "',1)"
                        cmdTMP.Parameters.Clear()
                        cmdTMP.Parameters.AddWithValue("@Broj", rsAccess.Fields("Broj").Value)
                        cmdTMP.ExecuteNonQuery()
                    Next
                End If

                ' A Brivovik row is written for every source row, including the row that also
                ' created the location.
                cmdTMP.CommandText = "INSERT INTO Brivovik (MT,BrBrivovik,NazivBrivovik,UserOrg,DatumOrg) VALUES(" & _
                    "@Broj,@BrojBrivovik,@NazivBrivovik,'" & _
                    "Prijenos access" & "','" & _
                    Format(Date.Now.Date, "yyyy-MM-dd HH:mm:ss") & "')"
                cmdTMP.Parameters.Clear()
                cmdTMP.Parameters.AddWithValue("@Broj", rsAccess.Fields("Broj").Value)
                cmdTMP.Parameters.AddWithValue("@BrojBrivovik", rsAccess.Fields("BrojBrivovik").Value)
                ' Commas in the name are replaced with dots before insertion.
                cmdTMP.Parameters.AddWithValue("@NazivBrivovik", Replace(rsAccess.Fields("NazivBrivovik").Value, ",", "."))
                cmdTMP.ExecuteNonQuery()

                rsAccess.MoveNext()
            Next
            ' The loop's last value is count minus one, so the bar is set to full explicitly.
            ProgressBar8.Value = ProgressBar8.Maximum

            rsAccess.Close()
            MT = True
        Catch ex As Exception
            CMessageBox.Show(ex.Message, "MT", MessageBoxButtons.OK, MessageBoxIcon.Error)
            ' Close runs only when the recordset is open, since the failure may have happened
            ' before or during Open.
            If rsAccess.State <> ObjectStateEnum.adStateClosed Then rsAccess.Close()
            rsAccess = Nothing
            ' No transaction is used, so rows inserted before the failure remain.
            MT = False
        End Try
    End Function

    ''' <summary>
    ''' Copies each Access Cjenik row into the SQL Server Cjenik table, mapping OrgJed to MT,
    ''' BrojArtikla to IDArtikla and Prodaja, HappyHour and Fakturna to MPC1, MPC2 and NC.
    ''' </summary>
    Private Function Cjenik() As Boolean
        Dim cmdTMP As New SqlCommand("", myConnection)
        Dim cRowsImport As Long, cRowsWork As Long

        rsAccess = New ADODB.Recordset

        Try
            cmdTMP.CommandText = "TRUNCATE TABLE Cjenik"
            cmdTMP.ExecuteNonQuery()

            cRowsImport = 0

            ProgressBar5.Value = 0
            ' There is no ORDER BY, so rows are inserted in whatever order the recordset returns.
            rsAccess.Open("Select * from Cjenik ", cnAccess, CursorTypeEnum.adOpenDynamic, LockTypeEnum.adLockOptimistic)
            If Not rsAccess.EOF Then
                rsAccess.MoveLast()
                cRowsImport = rsAccess.RecordCount()
                rsAccess.MoveFirst()
            End If
            ProgressBar5.Maximum = cRowsImport

            For cRowsWork = 0 To cRowsImport - 1
                ProgressBar5.Value = cRowsWork
                My.Application.DoEvents()

                ' Creation and activation both get the same literal user and today's date at
                ' midnight.
                cmdTMP.CommandText = "INSERT INTO Cjenik(MT,Kasa,IDArtikla,MPC1,MPC2,NC,Rabat,UserKreiranja,DatumKreiranja,UserAktiviranja,DatumAktiviranja) VALUES(" & _
                "@OrgJed,@Kasa,@BrojArtikla,@Prodaja,@HappyHour,@Fakturna,@Rabat," & _
                "'Prijenos access','" & Format(Date.Now.Date, "yyyy-MM-dd HH:mm:ss") & "'," & _
                "'Prijenos access','" & Format(Date.Now.Date, "yyyy-MM-dd HH:mm:ss") & "')"
                cmdTMP.Parameters.Clear()
                cmdTMP.Parameters.AddWithValue("@OrgJed", rsAccess.Fields("OrgJed").Value)
                cmdTMP.Parameters.AddWithValue("@Kasa", rsAccess.Fields("Kasa").Value)
                cmdTMP.Parameters.AddWithValue("@BrojArtikla", rsAccess.Fields("BrojArtikla").Value)
                ' Replace converts the number to text using the current culture, so under a
                ' comma-decimal culture 12.5 becomes "12,5" and then "12.5"; the parameter is
                ' therefore sent as a string.
                cmdTMP.Parameters.AddWithValue("@Prodaja", Replace(rsAccess.Fields("Prodaja").Value, ",", "."))
                cmdTMP.Parameters.AddWithValue("@HappyHour", Replace(rsAccess.Fields("HappyHour").Value, ",", "."))
                cmdTMP.Parameters.AddWithValue("@Fakturna", Replace(rsAccess.Fields("Fakturna").Value, ",", "."))
                cmdTMP.Parameters.AddWithValue("@Rabat", Replace(rsAccess.Fields("Rabat").Value, ",", "."))
                cmdTMP.ExecuteNonQuery()

                rsAccess.MoveNext()
            Next
            ProgressBar5.Value = ProgressBar5.Maximum

            rsAccess.Close()
            Cjenik = True
        Catch ex As Exception
            CMessageBox.Show(ex.Message, "Cjenik", MessageBoxButtons.OK, MessageBoxIcon.Error)
            If rsAccess.State <> ObjectStateEnum.adStateClosed Then rsAccess.Close()
            rsAccess = Nothing
            Cjenik = False
        End Try
    End Function

    ''' <summary>
    ''' Copies each Access Menu row into MenuDesigner, mapping IDMenija to IDMenu, with Kolicina
    ''' converted to dot-decimal text as in Cjenik.
    ''' </summary>
    Private Function MenuDesigner() As Boolean
        Dim cmdTMP As New SqlCommand("", myConnection)
        Dim cRowsImport As Long, cRowsWork As Long

        rsAccess = New ADODB.Recordset

        Try
            cmdTMP.CommandText = "TRUNCATE TABLE MenuDesigner"
            cmdTMP.ExecuteNonQuery()

            cRowsImport = 0

            ProgressBar7.Value = 0
            rsAccess.Open("Select * from Menu ", cnAccess, CursorTypeEnum.adOpenDynamic, LockTypeEnum.adLockOptimistic)
            If Not rsAccess.EOF Then
                rsAccess.MoveLast()
                cRowsImport = rsAccess.RecordCount()
                rsAccess.MoveFirst()
            End If
            ProgressBar7.Maximum = cRowsImport

            ' As in the other imports, the loop is bound by the row count read before it starts.
            For cRowsWork = 0 To cRowsImport - 1
                ProgressBar7.Value = cRowsWork
                My.Application.DoEvents()

                cmdTMP.CommandText = "INSERT INTO MenuDesigner(IDMenu,IDArtikla,Kolicina) VALUES(" & _
                "@IDMenija,@BrojArtikla,@Kolicina)"
                cmdTMP.Parameters.Clear()
                cmdTMP.Parameters.AddWithValue("@IDMenija", rsAccess.Fields("IDMenija").Value)
                cmdTMP.Parameters.AddWithValue("@BrojArtikla", rsAccess.Fields("BrojArtikla").Value)
                cmdTMP.Parameters.AddWithValue("@Kolicina", Replace(rsAccess.Fields("Kolicina").Value, ",", "."))
                cmdTMP.ExecuteNonQuery()

                rsAccess.MoveNext()
            Next
            ProgressBar7.Value = ProgressBar7.Maximum

            rsAccess.Close()
            MenuDesigner = True
        Catch ex As Exception
            CMessageBox.Show(ex.Message, "MenuDesigner", MessageBoxButtons.OK, MessageBoxIcon.Error)
            If rsAccess.State <> ObjectStateEnum.adStateClosed Then rsAccess.Close()
            rsAccess = Nothing
            MenuDesigner = False
        End Try
    End Function

    ''' <summary>
    ''' Copies the Access Z table into Z; being a Sub, it gives its caller no success flag, and
    ''' errors are only shown to the user.
    ''' </summary>
    Private Sub TablicaZ()
        Dim cmdTMP As New SqlClient.SqlCommand("", myConnection)
        Dim cRowsImport As Long, cRowsWork As Long
        Dim qDatumZakljucaja As Date
        Dim user As String

        rsAccess = New ADODB.Recordset

        Try
            cmdTMP.CommandText = "TRUNCATE TABLE Z"
            cmdTMP.ExecuteNonQuery()

            cRowsImport = 0

            ProgressBar14.Value = 0
            rsAccess.Open("Select * from Z ", cnAccess, CursorTypeEnum.adOpenDynamic, LockTypeEnum.adLockOptimistic)
            If Not rsAccess.EOF Then
                rsAccess.MoveLast()
                cRowsImport = rsAccess.RecordCount()
                rsAccess.MoveFirst()
            End If

            ProgressBar14.Maximum = cRowsImport
            For cRowsWork = 0 To cRowsImport - 1
                ' A missing closing date becomes 1 January 1900, so a formatted date string is
                ' always sent.
                If IsDBNull(rsAccess.Fields("DatumZatvaranja").Value) Then
                    qDatumZakljucaja = DateSerial(1900, 1, 1)
                Else
                    qDatumZakljucaja = rsAccess.Fields("DatumZatvaranja").Value
                End If
                ' user is reset for each row so a value from the previous row can never carry
                ' over; a missing closing user is stored as an empty string.
                user = ""
                If IsDBNull(rsAccess.Fields("UserZatvaranja").Value) Then
                    user = ""
                Else
                    user = rsAccess.Fields("UserZatvaranja").Value
                End If

                ProgressBar14.Value = cRowsWork
                My.Application.DoEvents()

                ' Otvoreno is written into the SQL text as a literal 1 when the field equals True
                ' and 0 otherwise, rather than as a parameter.
                cmdTMP.CommandText = "INSERT INTO Z(Z,MT,Datum,DatumOtvaranja,DatumZatvaranja,Otvoreno,UserOtvaranja,UserZatvaranja,Godina) VALUES(" & _
                "@Z,@MT,@Datum,@DatumOtvaranja,@DatumZatvaranja," & _
                IIf(rsAccess.Fields("Otvoreno").Value = True, 1, 0) & "," & _
                "@UserOtvaranja,@UserZatvaranja,@Godina)"
                cmdTMP.Parameters.Clear()
                cmdTMP.Parameters.AddWithValue("@Z", rsAccess.Fields("Z").Value)
                cmdTMP.Parameters.AddWithValue("@MT", rsAccess.Fields("MT").Value)
                ' Dates are sent as text in yyyy-MM-dd HH:mm:ss form for SQL Server to convert to
                ' the column type.
                cmdTMP.Parameters.AddWithValue("@Datum", Format(rsAccess.Fields("Datum").Value, "yyyy-MM-dd HH:mm:ss"))
                cmdTMP.Parameters.AddWithValue("@DatumOtvaranja", Format(rsAccess.Fields("DatumOtvaranja").Value, "yyyy-MM-dd HH:mm:ss"))
                cmdTMP.Parameters.AddWithValue("@DatumZatvaranja", Format(qDatumZakljucaja, "yyyy-MM-dd HH:mm:ss"))
                cmdTMP.Parameters.AddWithValue("@UserOtvaranja", CStr(rsAccess.Fields("UserOtvaranja").Value))
                cmdTMP.Parameters.AddWithValue("@UserZatvaranja", user)
                ' Godina is derived from the year part of Datum, not read from the source.
                cmdTMP.Parameters.AddWithValue("@Godina", Year(rsAccess.Fields("Datum").Value))
                cmdTMP.ExecuteNonQuery()

                rsAccess.MoveNext()
            Next
            ProgressBar14.Value = ProgressBar14.Maximum

            rsAccess.Close()
        Catch ex As Exception
            ' On failure rsAccess is released; on success it is closed but left assigned.
            CMessageBox.Show(ex.Message, "Z", MessageBoxButtons.OK, MessageBoxIcon.Error)
            If rsAccess.State <> ObjectStateEnum.adStateClosed Then rsAccess.Close()
            rsAccess = Nothing
        End Try
    End Sub

End Class
