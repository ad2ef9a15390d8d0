' Each test writes data through one library API and reads it back to check that the data survived:
' ADODB recordsets on SmartOffice.mdb, the start-up upgrade UpdateBazeAccess, Excel automation,
' and SQL Server Compact. xUnit builds a new instance per test, so each test gets its own
' temporary directory from the constructor and loses it in Dispose. The upgrade test also
' redirects the global mSmartOfficeTalvenor to that directory and restores it in a Finally block.
Imports System.IO
Imports System.Data.SqlServerCe
Imports Xunit

''' <summary>
''' The stand-ins for outside libraries that do real work: ADODB over SQLite (the local connection
''' list SmartOffice.mdb, as the setup form and the start-up upgrade write it), Excel (cells to a
''' file and back) and SQL Server Compact over SQLite.
''' </summary>
<RestoresProgramGlobals>
Public Class LibraryStandInTests
    Implements IDisposable

    ''' <summary>
    ''' The 32 hex digits of the "N" format give each test instance its own directory, so no two
    ''' tests share a database or workbook file.
    ''' </summary>
    Private ReadOnly _dir As String = Path.Combine(Path.GetTempPath(), "libstandin_" & Guid.NewGuid().ToString("N"))

    Public Sub New()
        Directory.CreateDirectory(_dir)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Try
            ' The recursive delete removes every file a test created. Only an IOException, such as
            ' one for a file still held open, is swallowed, so cleanup does not fail the test;
            ' other exception types still propagate.
            Directory.Delete(_dir, True)
        Catch ex As IOException
        End Try
    End Sub

    ''' <summary>
    ''' The connection-list form adds a connection with AddNew/Fields/Update on an optimistic
    ''' recordset, changes it the same way, and lists Config with a read-only one.
    ''' </summary>
    <Fact>
    Public Sub AdodbRecordsetReadsBackTheConnectionTheSetupFormWrote()
        Dim cnAcc As New ADODB.Connection
        Dim rs As New ADODB.Recordset
        cnAcc.Open("Provider=Microsoft.ACE.OLEDB.12.0;Data Source=" & _dir & "\SmartOffice.mdb;Jet OLEDB:Database Password=x;")
        cnAcc.Execute("CREATE TABLE Config (ID int, Naziv text(50), Server text(50), Baza text(50), [User] text(50), [Password] text(50), KonekcijaAuth int)")

        Dim nudIDKonekcije As Decimal = 1D
        ' The Decimal 1D concatenates as "1", giving WHERE ID=1. EOF on this first open shows the
        ' table has no row yet, so AddNew inserts one.
        rs.Open("Select * from Config where ID=" & nudIDKonekcije, cnAcc, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockOptimistic)
        Assert.True(rs.EOF)
        rs.AddNew()
        rs.Fields("ID").Value = nudIDKonekcije
        rs.Fields("Naziv").Value = "Lokalna"
        rs.Fields("Server").Value = "127.0.0.1,1433"
        rs.Fields("Baza").Value = "Smart"
        rs.Fields("User").Value = "sa"
        rs.Fields("Password").Value = "tajna"
        rs.Fields("KonekcijaAuth").Value = 0
        rs.Update()
        rs.Close()

        ' Opening the same ID again finds the inserted row, so setting fields and calling Update
        ' changes it in place instead of adding a second row.
        rs.Open("Select * from Config where ID=" & nudIDKonekcije, cnAcc, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockOptimistic)
        Assert.False(rs.EOF)
        Assert.Equal(0, CInt(rs.Fields("KonekcijaAuth").Value))
        rs.Fields("Baza").Value = "Smart2"
        rs.Fields("KonekcijaAuth").Value = 1
        rs.Update()
        rs.Close()
        cnAcc.Close()

        ' Reopening on a fresh connection shows both the insert and the edit reached the file, not
        ' just the recordset.
        cnAcc.Open("Provider=Microsoft.ACE.OLEDB.12.0;Data Source=" & _dir & "\SmartOffice.mdb;Jet OLEDB:Database Password=x;")
        ' 3 and 1 are the numeric values of adOpenStatic and adLockReadOnly, matching the
        ' read-only listing.
        rs.Open("Select * from Config order by ID", cnAcc, 3, 1)
        Assert.False(rs.EOF)
        Assert.Equal(1, CInt(rs.Fields("ID").Value))
        Assert.Equal("Lokalna", rs.Fields("Naziv").Value)
        Assert.Equal("127.0.0.1,1433", rs.Fields("Server").Value)
        Assert.Equal("Smart2", rs.Fields("Baza").Value)
        ' The lowercase "user" still finds the column created as [User], so field lookup must
        ' ignore case.
        Assert.Equal("sa", rs.Fields("user").Value)
        Assert.Equal("tajna", rs.Fields("Password").Value)
        Assert.Equal(1, CInt(rs.Fields("KonekcijaAuth").Value))
        rs.MoveNext()
        Assert.True(rs.EOF)
        rs.Close()
        rs.Open("Select max(ID) as ID from Config", cnAcc, 3, 1)
        ' With one row of ID 1, max(ID) + 1 = 2, the number the next connection would get.
        Assert.Equal(2, rs.Fields("ID").Value + 1)
        rs.Close()
        cnAcc.Close()
    End Sub

    ''' <summary>
    ''' The start-up upgrade (modUpdateBazeAccess) brings a connection list of an older version up
    ''' to date with the Jet SQL it writes: columns added NOT NULL to a table that holds rows, each
    ''' filled with its default, and the dropped column gone.
    ''' </summary>
    <Fact>
    Public Sub StartUpUpgradeBringsAnOlderConnectionListUpToDate()
        ' The upgrade is expected to read SmartOffice.mdb from mSmartOfficeTalvenor, so the global
        ' points at this test's directory until the Finally block puts the old value back.
        Dim talvenor As String = mSmartOfficeTalvenor
        mSmartOfficeTalvenor = _dir
        Try
            Dim cn As New ADODB.Connection
            cn.Open("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & _dir & "\SmartOffice.mdb;")
            cn.Execute("CREATE TABLE Config (ID int, Naziv text(50), OdlazakUMinus int)")
            ' A row must already exist so that each added NOT NULL column has to be filled with
            ' its default.
            cn.Execute("INSERT INTO Config (ID, Naziv, OdlazakUMinus) VALUES (1, 'Lokalna', 1)")
            cn.Close()

            UpdateBazeAccess()

            cn.Open("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & _dir & "\SmartOffice.mdb;")
            Dim rs As New ADODB.Recordset
            rs.Open("Select * from Config", cn, 3, 1)
            Assert.Equal("Lokalna", rs.Fields("Naziv").Value)
            ' The expected defaults are 0, 1 and 2 for the numeric columns and an empty string for
            ' Iban.
            Assert.Equal(0, CInt(rs.Fields("FinStanjeNaSklKartici").Value))
            Assert.Equal(1, CInt(rs.Fields("IspisiNazivFirmeNaA4").Value))
            Assert.Equal(2, CInt(rs.Fields("VisinaMemoranduma").Value))
            Assert.Equal("", rs.Fields("Iban").Value)
            ' The dropped column no longer resolves by name, so the lookup throws.
            Assert.Throws(Of IndexOutOfRangeException)(Function() rs.Fields("OdlazakUMinus"))
            rs.Close()
            cn.Close()
        Finally
            mSmartOfficeTalvenor = talvenor
        End Try
    End Sub

    ''' <summary>Cells written the way the sales export writes them come back when the file is opened.</summary>
    <Fact>
    Public Sub ExcelCellsWrittenComeBack()
        Dim putanja As String = Path.Combine(_dir, "promet.xlsx")
        ' Excel is written here through late binding and read back below through the typed interop
        ' classes, so the file is checked through a second API.
        Dim excelApp As Object = CreateObject("Excel.Application")
        excelApp.Visible = False
        Dim excelBook As Object = excelApp.Workbooks.Add(System.Reflection.Missing.Value)
        Dim excelSheet As Object = excelBook.Sheets("sheet1")
        excelSheet.Cells(1, 1) = "Godina"
        excelSheet.Cells(1, 2) = "Art-naziv, opis"
        ' The text format "@" is set before the value, yet the assertion below still expects the
        ' number 2024.0.
        excelSheet.Cells(2, 1).NumberFormat = "@"
        excelSheet.Cells(2, 1) = 2024
        ' The doubled quotes in the VB literal put real quote characters into the cell.
        excelSheet.Cells(2, 2) = "Kava ""espresso"""
        excelSheet.Cells(2, 3) = 12.5D
        excelSheet.Range("A1:A65536").Columns.AutoFit()
        excelSheet.SaveAs(putanja)
        excelBook.Close()
        excelApp.Quit()

        Dim app As New Microsoft.Office.Interop.Excel.Application
        Dim workbook As Microsoft.Office.Interop.Excel.Workbook = app.Workbooks.Open(putanja)
        Dim names As New List(Of String)
        For Each worksheet As Object In workbook.Worksheets
            names.Add(worksheet.Name)
        Next
        ' The saved workbook is expected to hold exactly one worksheet, named after the file
        ' rather than sheet1.
        Assert.Equal({"promet"}, names)
        Dim sheet As Object = workbook.Sheets(1)
        Assert.Equal("Godina", sheet.Cells(1, 1).Value)
        Assert.Equal("Art-naziv, opis", sheet.Cells(1, 2).Value)
        Assert.Equal(2024.0, sheet.Cells(2, 1).Value)
        Assert.Equal("Kava ""espresso""", sheet.Cells(2, 2).Value)
        Assert.Equal(12.5, sheet.Cells(2, 3).Value)
        ' A cell never written reads back as Nothing.
        Assert.Null(sheet.Cells(3, 1).Value)
    End Sub

    ''' <summary>A row inserted with named parameters comes back from a scrollable result set.</summary>
    <Fact>
    Public Sub SqlCeRowInsertedComesBack()
        Dim cs As String = String.Format("DataSource=""{0}""; Password='{1}'", _dir & "\SmartOffice.sdf", "x")
        Dim eng As New SqlCeEngine(cs)
        eng.CreateDatabase()
        Dim cn As New SqlCeConnection(cs)
        If cn.State = ConnectionState.Closed Then cn.Open()
        Dim cm As New SqlCeCommand("create table CoolPeople (LastName nvarchar (40) not null, FirstName nvarchar (40), URL nvarchar (256) )", cn)
        cm.ExecuteNonQuery()
        cm = New SqlCeCommand("insert into CoolPeople (LastName, FirstName, URL) values (@lastname, @firstname, @url)", cn)
        ' The parameters are added in a different order from the SQL. Because they are matched by
        ' name, each value still lands in its own column.
        cm.Parameters.AddWithValue("@url", "http://example.org")
        cm.Parameters.AddWithValue("@firstname", "Ana")
        cm.Parameters.AddWithValue("@lastname", "Horvat")
        ' ExecuteNonQuery returns the number of rows affected, here the single insert.
        Assert.Equal(1, cm.ExecuteNonQuery())

        ' ResultSetOptions.Scrollable is what allows ReadFirst to jump to the first row.
        Dim results As SqlCeResultSet = New SqlCeCommand("select * from CoolPeople", cn).ExecuteResultSet(ResultSetOptions.Scrollable)
        Assert.True(results.HasRows)
        results.ReadFirst()
        Assert.Equal("Horvat", results.GetString(results.GetOrdinal("LastName")))
        Assert.Equal("Ana", results.GetString(results.GetOrdinal("FirstName")))
        ' Only one row exists, so reading past it returns False.
        Assert.False(results.Read())
        cn.Close()
        ' The database file already exists, so a second CreateDatabase on the same connection
        ' string throws.
        Assert.Throws(Of SqlCeException)(Sub() eng.CreateDatabase())
    End Sub

End Class
