' These are helpers for stock documents and imports. DatumZakljDok works out the timestamp a
' document gets when it is closed, placing it before or after an inventory of the same day and
' spreading documents of one day apart by milliseconds. Along the way it may flag an open
' inventory with AzurirajPripremu. PostojiLock and PostojiInventura check for Lock or closed
' InventuraG rows around a date, and both answer True when their query fails. DajZalihu passes its
' arguments to the stored procedure StanjeiNCnaDanNew, and DajIDizEAN maps a barcode to an article
' ID. ImportFromExcel reads a worksheet into a DataTable, through OLE DB or, on Mono, through
' Excel Interop and TablicaRadnogLista.
Imports System.Data.SqlClient
Imports System.Data.OleDb
Imports System.Data.DataTableExtensions
Imports System.Linq.Enumerable
Imports System.Data.DataRow

Imports Microsoft.Office.Interop

Partial Module modSmartOffice


    ''' <summary>
    ''' Returns the closing timestamp for a document of kind Dokument, which is one of 1 to 6 or 8.
    ''' The time of day depends on whether that day has an inventory, whether it is open or closed,
    ''' and the user's answer. Each document of the same kind already closed that day adds 10 ms.
    ''' Any failure inside the main Try returns 1900-01-01.
    ''' </summary>
    Public Function DatumZakljDok(Dokument As Integer, DatumDokumenta As DateTime, VrstaSkladista As String, MT As Long) As DateTime
        Dim dt As DataTable
        Dim brRedova As Integer = 0
        dt = Nothing
        ' Documents are counted only within this year, through the godina column.
        Dim xGodina As Integer = Year(DatumDokumenta)

        ' The kind picks the header table. Kinds 2 and 6 both use MedjusklG: kind 2 takes rows
        ' with ulaz=1 matched on dopremno, and kind 6 takes rows with ulaz=0 matched on otpremno.
        ' Any other kind leaves dt as Nothing.
        If Dokument = 1 Then
            ' CAST(FLOOR(CAST(... AS FLOAT)) AS datetime) drops the time part, so only closings on
            ' the same calendar day are counted. Quotes in VrstaSkladista are doubled before it is
            ' put into the string.
            dt = SelectResult("select count(*) br from PrimkeG where VrstaSkladista = '" + Replace(VrstaSkladista, "'", "''") + "' " + " and mt=" & MT & " and zakljuceno=1 and godina=" & xGodina & " and CAST(FLOOR(CAST(DatumZaklj AS FLOAT)) AS datetime) = '" & Format$(DatumDokumenta, "yyyy-MM-dd") & "'", Nothing, True)
        ElseIf Dokument = 2 Then
            dt = SelectResult("select count(*) br from MedjusklG where ulaz=1 and VrstaSkladista = '" + Replace(VrstaSkladista, "'", "''") + "' " + " and dopremno=" & MT & " and zakljuceno=1 and godina=" & xGodina & " and CAST(FLOOR(CAST(DatumZaklj AS FLOAT)) AS datetime) = '" & Format$(DatumDokumenta, "yyyy-MM-dd") & "'", Nothing, True)
        ElseIf Dokument = 3 Then
            dt = SelectResult("select count(*) br from ProizvodnjaG where VrstaSkladista = '" + Replace(VrstaSkladista, "'", "''") + "' " + " and mt=" & MT & " and zakljuceno=1 and godina=" & xGodina & " and CAST(FLOOR(CAST(DatumZaklj AS FLOAT)) AS datetime) = '" & Format$(DatumDokumenta, "yyyy-MM-dd") & "'", Nothing, True)
        ElseIf Dokument = 4 Then
            dt = SelectResult("select count(*) br from PovratG where VrstaSkladista = '" + Replace(VrstaSkladista, "'", "''") + "' " + " and mt=" & MT & " and zakljuceno=1 and godina=" & xGodina & " and CAST(FLOOR(CAST(DatumZaklj AS FLOAT)) AS datetime) = '" & Format$(DatumDokumenta, "yyyy-MM-dd") & "'", Nothing, True)
        ElseIf Dokument = 5 Then
            dt = SelectResult("select count(*) br from OtpisG where VrstaSkladista = '" + Replace(VrstaSkladista, "'", "''") + "' " + " and mt=" & MT & " and zakljuceno=1 and godina=" & xGodina & " and CAST(FLOOR(CAST(DatumZaklj AS FLOAT)) AS datetime) = '" & Format$(DatumDokumenta, "yyyy-MM-dd") & "'", Nothing, True)
        ElseIf Dokument = 6 Then
            dt = SelectResult("select count(*) br from MedjusklG where ulaz=0 and VrstaSkladista = '" + Replace(VrstaSkladista, "'", "''") + "' " + " and otpremno=" & MT & " and zakljuceno=1 and godina=" & xGodina & " and CAST(FLOOR(CAST(DatumZaklj AS FLOAT)) AS datetime) = '" & Format$(DatumDokumenta, "yyyy-MM-dd") & "'", Nothing, True)
        ElseIf Dokument = 8 Then
            dt = SelectResult("select count(*) br from VPRGlava where VrstaSkladista = '" + Replace(VrstaSkladista, "'", "''") + "' " + " and mt=" & MT & " and zakljuceno=1 and godina=" & xGodina & " and CAST(FLOOR(CAST(DatumZaklj AS FLOAT)) AS datetime) = '" & Format$(DatumDokumenta, "yyyy-MM-dd") & "'", Nothing, True)
        End If

        Try
            ' Each closed document shifts the result by 10 ms, so three earlier closings of kind 2
            ' on a day without an inventory give 00:00:02.030. If dt is Nothing or the query
            ' returned nothing usable, the exception is swallowed and the offset stays 0.
            brRedova = CInt(dt.Rows(0).Item("br") * 10)
        Catch ex As Exception
        End Try

        Dim dtDokument As DataTable = Nothing

        Dim sqlStrSQL As String = ""

        ' The UPDATEs below run on the shared myConnection. ExecuteNonQuery throws if it is not
        ' open, and the Catch then turns that into the 1900 result.
        Dim sqlComm As SqlCommand = New SqlCommand("", myConnection)

        Dim DatumNeZakljDok As DateTime

        Try
            If Dokument <> 8 Then
                ' Looks for a kind-1 inventory dated on the document's day. For kind 8 the
                ' warehouse kind is not part of the match.
                dtDokument = SelectResult("Select ID,Datum from InventuraG where MT=" & MT & " and VrstaSkladista='" & Replace(VrstaSkladista, "'", "''") & "' and CAST(FLOOR(CAST(Datum AS FLOAT)) AS datetime) ='" & Format$(DatumDokumenta, "yyyy-MM-dd") & "' and VrstaInventure=1 order by Datum DESC", Nothing, True)
            Else
                dtDokument = SelectResult("Select ID,Datum from InventuraG where MT=" & MT & " and CAST(FLOOR(CAST(Datum AS FLOAT)) AS datetime) ='" & Format$(DatumDokumenta, "yyyy-MM-dd") & "' and VrstaInventure=1 order by Datum DESC", Nothing, True)
            End If

            ' With no inventory that day, kinds 1-3 go to the first seconds of the day and kinds
            ' 4-6 to its last seconds, so their order within the day stays fixed.
            If dtDokument.Rows.Count = 0 Then
                If Dokument = 1 Then
                    ' Format$ yields a string, which is converted back to a DateTime when it is
                    ' assigned.
                    DatumNeZakljDok = Format$(DatumDokumenta, "yyyy-MM-dd 00:00:01")
                ElseIf Dokument = 2 Then
                    DatumNeZakljDok = Format$(DatumDokumenta, "yyyy-MM-dd 00:00:02")
                ElseIf Dokument = 3 Then
                    DatumNeZakljDok = Format$(DatumDokumenta, "yyyy-MM-dd 00:00:03")
                ElseIf Dokument = 4 Then
                    DatumNeZakljDok = Format$(DatumDokumenta, "yyyy-MM-dd 23:59:58")
                ElseIf Dokument = 5 Then
                    DatumNeZakljDok = Format$(DatumDokumenta, "yyyy-MM-dd 23:59:57")
                ElseIf Dokument = 6 Then
                    DatumNeZakljDok = Format$(DatumDokumenta, "yyyy-MM-dd 23:59:56")
                End If

                ' Looks for an open, not cancelled inventory on a later day. The descending order
                ' makes row 0 the latest one, and only that one is flagged for refresh.
                dtDokument = SelectResult("Select ID,Datum from InventuraG where MT=" & MT & " and VrstaSkladista='" & Replace(VrstaSkladista, "'", "''") & "' and Zakljuceno=0 and Storno=0 and CAST(FLOOR(CAST(Datum AS FLOAT)) AS datetime) >'" & Format$(DatumDokumenta, "yyyy-MM-dd") & "' and VrstaInventure=1 order by Datum DESC", Nothing, True)

                If dtDokument.Rows.Count > 0 Then
                    sqlStrSQL = "UPDATE InventuraG set AzurirajPripremu=1 where ID=" & dtDokument.Rows(0).Item("ID")
                    sqlComm.CommandText = sqlStrSQL
                    sqlComm.ExecuteNonQuery()
                End If

                ' Debug.Print only writes in debug builds, so the returned value is the same
                ' either way.
                Debug.Print(Format(DatumNeZakljDok.AddMilliseconds(brRedova), "dd.MM.yyyy HH:mm:ss:fff"))
                Return DatumNeZakljDok.AddMilliseconds(brRedova)
            Else
                ' An inventory exists that day, so the code first checks whether an open, not
                ' cancelled one is among them.
                dtDokument = SelectResult("Select ID,Datum from InventuraG where MT=" & MT & " and VrstaSkladista='" & Replace(VrstaSkladista, "'", "''") & "' and Zakljuceno=0 and Storno=0 and CAST(FLOOR(CAST(Datum AS FLOAT)) AS datetime) ='" & Format$(DatumDokumenta, "yyyy-MM-dd") & "' and VrstaInventure=1 order by Datum DESC", Nothing, True)

                If dtDokument.Rows.Count > 0 Then
                    ' Yes places the document before the inventory and flags the inventory for
                    ' refresh. No places it after the inventory, and the inventory is not flagged.
                    If (DevExpress.XtraEditors.XtraMessageBox.Show(MLString.ml_string(6308, "POSTOJI NEZAKLJUČENI DOKUMENT INVENTURE !") & vbCrLf & vbCrLf & MLString.ml_string(6309, "ŽELITE LI DOKUMENT ZAKLJUČITI S DATUMOM PRIJE INVENTURE ?"), MLString.ml_string(4109, "VAŽNO"), MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes) Then
                        If Dokument = 1 Then
                            DatumNeZakljDok = Format$(DatumDokumenta, "yyyy-MM-dd 00:00:01")
                        ElseIf Dokument = 2 Then
                            DatumNeZakljDok = Format$(DatumDokumenta, "yyyy-MM-dd 00:00:02")
                        ElseIf Dokument = 3 Then
                            DatumNeZakljDok = Format$(DatumDokumenta, "yyyy-MM-dd 00:00:03")
                        ElseIf Dokument = 4 Then
                            ' Kinds 4-6 go 2, 3 or 4 seconds before the inventory's own time. An
                            ' inventory at 10:00:00 gives 09:59:58, 09:59:57 or 09:59:56 before
                            ' the millisecond offset.
                            DatumNeZakljDok = DateAdd(DateInterval.Second, -2, dtDokument.Rows(0).Item("Datum"))
                        ElseIf Dokument = 5 Then
                            DatumNeZakljDok = DateAdd(DateInterval.Second, -3, dtDokument.Rows(0).Item("Datum"))
                        ElseIf Dokument = 6 Then
                            DatumNeZakljDok = DateAdd(DateInterval.Second, -4, dtDokument.Rows(0).Item("Datum"))
                        End If

                        sqlStrSQL = "UPDATE InventuraG set AzurirajPripremu=1 where ID=" & dtDokument.Rows(0).Item("ID")
                        sqlComm.CommandText = sqlStrSQL
                        sqlComm.ExecuteNonQuery()

                    Else
                        If Dokument = 1 Then
                            ' Kinds 1-3 go Dokument seconds after the inventory, so an inventory
                            ' at 10:00:00 gives 10:00:01, 10:00:02 or 10:00:03.
                            DatumNeZakljDok = DateAdd(DateInterval.Second, Dokument, CType(dtDokument.Rows(0).Item("Datum"), DateTime))
                        ElseIf Dokument = 2 Then
                            DatumNeZakljDok = DateAdd(DateInterval.Second, Dokument, CType(dtDokument.Rows(0).Item("Datum"), DateTime))
                        ElseIf Dokument = 3 Then
                            DatumNeZakljDok = DateAdd(DateInterval.Second, Dokument, CType(dtDokument.Rows(0).Item("Datum"), DateTime))
                        ElseIf Dokument = 4 Then
                            ' Kinds 4-6 keep the same end-of-day times as a day without an
                            ' inventory, which are after any inventory of that day.
                            DatumNeZakljDok = Format$(DatumDokumenta, "yyyy-MM-dd 23:59:58")
                        ElseIf Dokument = 5 Then
                            DatumNeZakljDok = Format$(DatumDokumenta, "yyyy-MM-dd 23:59:57")
                        ElseIf Dokument = 6 Then
                            DatumNeZakljDok = Format$(DatumDokumenta, "yyyy-MM-dd 23:59:56")
                        End If
                    End If

                    Return DatumNeZakljDok.AddMilliseconds(brRedova)
                Else

                    ' Only a closed inventory remains to check. Placement follows the No answer
                    ' above, without a prompt or an update.
                    dtDokument = SelectResult("Select ID,Datum from InventuraG where MT=" & MT & " and VrstaSkladista='" & Replace(VrstaSkladista, "'", "''") & "' and Zakljuceno=1 and Storno=0 and CAST(FLOOR(CAST(Datum AS FLOAT)) AS datetime) ='" & Format$(DatumDokumenta, "yyyy-MM-dd") & "' and VrstaInventure=1 order by Datum DESC", Nothing, True)

                    If dtDokument.Rows.Count > 0 Then
                        If Dokument = 1 Then
                            DatumNeZakljDok = DateAdd(DateInterval.Second, Dokument, CType(dtDokument.Rows(0).Item("Datum"), DateTime))
                        ElseIf Dokument = 2 Then
                            DatumNeZakljDok = DateAdd(DateInterval.Second, Dokument, CType(dtDokument.Rows(0).Item("Datum"), DateTime))
                        ElseIf Dokument = 3 Then
                            DatumNeZakljDok = DateAdd(DateInterval.Second, Dokument, CType(dtDokument.Rows(0).Item("Datum"), DateTime))
                        ElseIf Dokument = 4 Then
                            DatumNeZakljDok = Format$(DatumDokumenta, "yyyy-MM-dd 23:59:58")
                        ElseIf Dokument = 5 Then
                            DatumNeZakljDok = Format$(DatumDokumenta, "yyyy-MM-dd 23:59:57")
                        ElseIf Dokument = 6 Then
                            DatumNeZakljDok = Format$(DatumDokumenta, "yyyy-MM-dd 23:59:56")
                        End If
                        Return DatumNeZakljDok.AddMilliseconds(brRedova)
                    End If
                End If
            End If
        Catch ex As Exception
            ' 1900-01-01 is the error result for any query, conversion or update failure in the
            ' block above.
            Return DateSerial(1900, 1, 1)
        End Try

        ' The inventory of that day is cancelled or of another storage kind, so the times of a day
        ' without an inventory apply: kinds 1-3 at 00:00:01-03, kinds 4-6 at 23:59:58-56.
        Return CDate(Format$(DatumDokumenta, "yyyy-MM-dd") & If(Dokument <= 3, " 00:00:0" & Dokument, " 23:59:" & (62 - Dokument))).AddMilliseconds(brRedova)

    End Function

    ''' <summary>
    ''' True when a Lock row for this MT has a LockDatum on or after the document's day.
    ''' </summary>
    Public Function PostojiLock(ByVal datumDok As DateTime, ByVal MT As Long) As Boolean
        Dim isLock As Boolean = False
        Try

            ' Only the date part of datumDok is sent, so a lock dated on the same day counts as
            ' well.
            Dim dt As DataTable = SelectResult("Select * from Lock where LockDatum>='" & Format$(datumDok, "yyyy-MM-dd") & "' and MT = " & MT, Nothing, True)
            If dt.Rows.Count = 0 Then
                isLock = False
            Else
                isLock = True
            End If
            dt = Nothing
        Catch ex As Exception
            DevExpress.XtraEditors.XtraMessageBox.Show((MLString.ml_string(5738, "Greška pri učitavanju Lock perioda") & vbCrLf & vbCrLf & ex.Message), MLString.ml_string(5739, "Provjera da li postoji lock period"), MessageBoxButtons.OK, MessageBoxIcon.Error)
            ' A failed query is reported and treated as locked.
            Return True
        End Try

        Return isLock
    End Function

    ''' <summary>
    ''' True when a closed, not cancelled kind-1 inventory for this MT and warehouse kind is dated
    ''' strictly after datumDok.
    ''' </summary>
    Public Function PostojiInventura(ByVal datumDok As DateTime, ByVal MT As Long, ByVal VrstaSkladista As String) As Boolean

        Try
            ' Unlike the day-based checks in DatumZakljDok, the full time of datumDok takes part
            ' in this comparison.
            Dim dtInv As DataTable = SelectResult("Select ID from InventuraG where MT=" & MT & " and VrstaSkladista='" & Replace(VrstaSkladista, "'", "''") & "' and Datum > '" & Format$(datumDok, "yyyy-MM-dd HH:mm:ss") & "' and Zakljuceno=1 and Storno=0 and VrstaInventure=1 order by Datum DESC", Nothing, True)

            If dtInv.Rows.Count = 0 Then
                Return False
            Else
                Return True
            End If
        Catch ex As Exception
            DevExpress.XtraEditors.XtraMessageBox.Show((MLString.ml_string(6310, "Greška pri učitavanju inventure") & vbCrLf & vbCrLf & ex.Message), MLString.ml_string(6311, "Provjera da li postoji inventura"), MessageBoxButtons.OK, MessageBoxIcon.Error)
            ' A failed query is reported and answers True, as if an inventory existed.
            Return True
        End Try

    End Function

    ''' <summary>
    ''' Builds the nine parameters of StanjeiNCnaDanNew and returns its result set.
    ''' </summary>
    Public Function DajZalihu(ByVal xMT As Integer, ByVal xDatumOd As DateTime, ByVal xDatumDo As DateTime, ByVal xVrstaSklad As String, ByVal xIdArt As Long, ByVal xIdOdjel As Long, ByVal xHranaPice As Integer) As DataTable
        ' New SqlParameter(8) {} gives an upper bound of 8, so the array has nine slots, indexes 0
        ' to 8.
        Dim paramsSQL As SqlParameter() = New SqlParameter(8) {}
        paramsSQL(0) = New SqlParameter("@MT", SqlDbType.Int)
        paramsSQL(0).Value = xMT
        paramsSQL(1) = New SqlParameter("@dateEnd", SqlDbType.DateTime)
        ' The end date is moved to 23:59:59 so that all of xDatumDo's day is included.
        paramsSQL(1).Value = Format$(xDatumDo, "yyyy-MM-dd 23:59:59")
        paramsSQL(2) = New SqlParameter("@VrstaSkladista", SqlDbType.NVarChar)
        paramsSQL(2).Value = xVrstaSklad
        paramsSQL(3) = New SqlParameter("@IDArtikla", SqlDbType.BigInt)
        paramsSQL(3).Value = xIdArt
        paramsSQL(4) = New SqlParameter("@odjel", SqlDbType.BigInt)
        paramsSQL(4).Value = xIdOdjel
        paramsSQL(5) = New SqlParameter("@dateStart", SqlDbType.DateTime)
        ' The start is always January 1 of xDatumOd's year, so the day and month of xDatumOd are
        ' not used.
        paramsSQL(5).Value = DateSerial(Year(xDatumOd), 1, 1)
        paramsSQL(6) = New SqlParameter("@tip", SqlDbType.Int)
        ' @tip and @tip_nc come from the module-level values mStanjeArtikala and mVrstaNC, not
        ' from the arguments.
        paramsSQL(6).Value = mStanjeArtikala
        paramsSQL(7) = New SqlParameter("@tip_nc", SqlDbType.Int)
        paramsSQL(7).Value = mVrstaNC
        paramsSQL(8) = New SqlParameter("@hrana_pice", SqlDbType.Int)
        paramsSQL(8).Value = xHranaPice

        Return SelectFromSP("StanjeiNCnaDanNew", paramsSQL, Nothing)

    End Function
    ''' <summary>
    ''' Lets the user pick a file and returns the named worksheet, or the first one when _sheet is
    ''' empty, as a table. It returns Nothing when the dialog is cancelled.
    ''' </summary>
    Public Function ImportFromExcel(ByVal _sheet As String) As DataTable
        Dim MyList As New ArrayList()
        With New OpenFileDialog()
            .InitialDirectory = My.Computer.FileSystem.SpecialDirectories.MyDocuments


            .Filter = "All Files (*.*)|*.*|Excel files (*.xlsx)|*.xlsx|CSV Files (*.csv)|*.csv|XLS Files (*.xls)|*xls"
            If .ShowDialog = System.Windows.Forms.DialogResult.OK Then
                Dim workbook As Excel.Workbook = Nothing
                ' Excel itself is started only when no sheet name is given, to learn the worksheet
                ' names.
                If _sheet = "" Then
                    Dim ci As System.Globalization.CultureInfo
                    ci = System.Threading.Thread.CurrentThread.CurrentCulture
                    ' The Interop calls run under en-US, and the caller's culture is put back
                    ' after the names are read.
                    System.Threading.Thread.CurrentThread.CurrentCulture = New System.Globalization.CultureInfo("en-US")
                    Dim Exceel As New Microsoft.Office.Interop.Excel.Application
                    workbook = Exceel.Workbooks.Open(.FileName)
                    Dim worksheet As Object
                    For Each worksheet In workbook.Worksheets
                        MyList.Add(worksheet.Name)
                    Next worksheet
                    System.Threading.Thread.CurrentThread.CurrentCulture = ci
                End If
                Dim File As New IO.FileInfo(.FileName)
                Dim path As String = .FileName
                ' Jet 4.0 with Excel 8.0 reads the file through OLE DB, separately from the
                ' Interop instance.
                ' Mono has no OLE DB (its OleDbConnection throws from the constructor and again from
                ' the half-built object's finalizer): there the first worksheet is read through Excel.
                If workbook IsNot Nothing AndAlso Type.GetType("Mono.Runtime") IsNot Nothing Then Return TablicaRadnogLista(CType(workbook.Worksheets(1), Excel.Worksheet))
                Dim conn As New OleDb.OleDbConnection("provider=Microsoft.Jet.OLEDB.4.0;Data Source=" + path + ";Extended Properties=Excel 8.0;")
                Dim da As OleDb.OleDbDataAdapter
                ' With no name given, the first worksheet in workbook order is read.
                If _sheet = "" And MyList.Count > 0 Then
                    da = New OleDb.OleDbDataAdapter("select * from [" + MyList.Item(0) + "$]", conn)
                Else
                    da = New OleDb.OleDbDataAdapter("select * from [" & _sheet & "$]", conn)
                End If

                ' The default "Table" result is renamed to "dstable", the same name
                ' TablicaRadnogLista gives its table.
                da.TableMappings.Add("Table", "dstable")
                Dim Ds As New DataSet
                da.Fill(Ds)
                ImportFromExcel = Ds.Tables(0)
                conn.Close()
            Else : ImportFromExcel = Nothing
            End If
        End With
    End Function

    ''' <summary>
    ''' A worksheet as the OLE DB read gives it: the first row names the columns, the rows below it
    ''' down to the first empty one are the data.
    ''' </summary>
    Private Function TablicaRadnogLista(ByVal worksheet As Excel.Worksheet) As DataTable
        ' All columns are typed Object, so cell values stay as Excel returns them.
        Dim dt As New DataTable("dstable")
        Dim cells As Excel.Range = worksheet.Cells
        ' Row 1 is read left to right until the first empty cell. Each pass looks at the column
        ' just after those already added. A repeated header name makes Columns.Add throw a
        ' DuplicateNameException.
        While NullToString(cells(1, dt.Columns.Count + 1).Value) <> ""
            dt.Columns.Add(NullToString(cells(1, dt.Columns.Count + 1).Value), GetType(Object))
        End While
        Dim r As Integer = 2
        ' Data starts at row 2 and stops at the first row that is empty across all header columns.
        ' With no header cells, no rows are read and the table is empty.
        While dt.Columns.Count > 0 AndAlso Enumerable.Range(1, dt.Columns.Count).Any(Function(c) NullToString(cells(r, c).Value) <> "")
            ' Excel cells are 1-based, so column c maps to array slot c-1 in the row.
            dt.Rows.Add(Enumerable.Range(1, dt.Columns.Count).Select(Function(c) cells(r, c).Value).ToArray())
            r += 1
        End While
        Return dt
    End Function

    ''' <summary>
    ''' Returns the article ID of the first matching EAN row, or 0 when there is none.
    ''' </summary>
    Public Function DajIDizEAN(ByVal _ean As String) As Long
        DajIDizEAN = 0
        Dim dtEAN As DataTable
        dtEAN = SelectResult("Select idartikla from ean where ean='" & Replace(_ean, "'", "''") & "'", Nothing, True)

        If Not dtEAN Is Nothing AndAlso dtEAN.Rows.Count > 0 Then
            DajIDizEAN = dtEAN.Rows(0).Item("idartikla")
        End If

    End Function
    ''' <summary>
    ''' Both Nothing and DBNull become an empty string. Any other value uses its ToString.
    ''' </summary>
    Public Function NullToString(ByVal value As Object) As String
        Return If(IsNothing(value) OrElse IsDBNull(value), "", value.ToString())

    End Function

End Module
