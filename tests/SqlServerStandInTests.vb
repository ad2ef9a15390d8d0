Imports System.Data.SqlClient
Imports Xunit

''' <summary>
''' The SQL Server stand-in through System.Data.SqlClient: one test for each rule of T-SQL and
''' TDS that the program leans on.
''' </summary>
<RestoresProgramGlobals>
Public Class SqlServerStandInTests

    ''' <summary>
    ''' Returns an already opened connection; the caller owns it and disposes it through Using.
    ''' </summary>
    Private Shared Function Open() As SqlConnection
        Dim cn As New SqlConnection(TestDatabase.Start())
        cn.Open()
        Return cn
    End Function

    ''' <summary>
    ''' Returns the rows-affected count that ExecuteNonQuery reports for the whole batch.
    ''' </summary>
    Private Shared Function Run(cn As SqlConnection, sql As String, Optional tran As SqlTransaction = Nothing) As Integer
        Using cmd As New SqlCommand(sql, cn, tran)
            Return cmd.ExecuteNonQuery()
        End Using
    End Function

    ''' <summary>
    ''' The connection is already open, so Fill leaves it open after filling the new table.
    ''' </summary>
    Private Shared Function Table(cn As SqlConnection, sql As String) As DataTable
        Dim dt As New DataTable()
        Using da As New SqlDataAdapter(sql, cn)
            da.Fill(dt)
        End Using
        Return dt
    End Function

    ''' <summary>
    ''' Returns the first column of the first row with the server's type, so SCOPE_IDENTITY and
    ''' IDENT_CURRENT come back as Decimal, which is why tests below expect 2D and 3D.
    ''' </summary>
    Private Shared Function Scalar(cn As SqlConnection, sql As String, Optional tran As SqlTransaction = Nothing) As Object
        Using cmd As New SqlCommand(sql, cn, tran)
            Return cmd.ExecuteScalar()
        End Using
    End Function

    <Fact>
    Public Sub ConnectAndLoginOpenTheCatalogOfTheConnectionString()
        Using cn = Open()
            Assert.Equal(ConnectionState.Open, cn.State)
            ' DB_NAME() with no argument names the current catalog, which must be the one that
            ' cn.Database reports from the connection string.
            Assert.Equal(cn.Database, CStr(Scalar(cn, "SELECT DB_NAME()")))
        End Using
    End Sub

    <Fact>
    Public Sub ParametersOfEachTypeGoInAndComeBackTyped()
        Using cn = Open()
            Run(cn, "CREATE TABLE Stavke (Naziv nvarchar(50) NULL, Kolicina int NULL, Cijena decimal(18,2) NULL, Datum datetime NULL, Aktivan bit NOT NULL DEFAULT 0, Slika varbinary(max) NULL)")
            Using cmd As New SqlCommand("INSERT INTO Stavke (Naziv, Kolicina, Cijena, Datum, Aktivan, Slika) VALUES (@Naziv, @Kolicina, @Cijena, @Datum, @Aktivan, @Slika)", cn)
                cmd.Parameters.Add("@Naziv", SqlDbType.NVarChar, 50).Value = "Čaj"
                cmd.Parameters.Add("@Kolicina", SqlDbType.Int).Value = 7
                cmd.Parameters.Add("@Cijena", SqlDbType.Decimal).Value = 12.35D
                cmd.Parameters.Add("@Datum", SqlDbType.DateTime).Value = New DateTime(2024, 3, 5, 10, 11, 12)
                cmd.Parameters.Add("@Aktivan", SqlDbType.Bit).Value = True
                ' SqlDbType.Image goes into a varbinary(max) column, and the byte 255 checks that
                ' high bytes survive.
                cmd.Parameters.Add("@Slika", SqlDbType.Image).Value = New Byte() {1, 2, 255}
                Assert.Equal(1, cmd.ExecuteNonQuery())
            End Using
            ' AddWithValue infers int, bit and datetime from the .NET values, and each must still
            ' match the stored row.
            Using cmd As New SqlCommand("SELECT * FROM Stavke WHERE Kolicina = @k AND Aktivan = @a AND Datum = @d", cn)
                cmd.Parameters.AddWithValue("@k", 7)
                cmd.Parameters.AddWithValue("@a", True)
                cmd.Parameters.AddWithValue("@d", New DateTime(2024, 3, 5, 10, 11, 12))
                Dim dt As New DataTable()
                dt.Load(cmd.ExecuteReader())
                Assert.Equal(1, dt.Rows.Count)
                Dim r = dt.Rows(0)
                ' Each Assert.Equal compares Objects here, so the type must match as well as the
                ' value: String, Int32, Decimal, DateTime, Boolean and a Byte array.
                Assert.Equal("Čaj", r("Naziv"))
                Assert.Equal(7, r("Kolicina"))
                Assert.Equal(12.35D, r("Cijena"))
                Assert.Equal(New DateTime(2024, 3, 5, 10, 11, 12), r("Datum"))
                Assert.Equal(True, r("Aktivan"))
                Assert.Equal(New Byte() {1, 2, 255}, CType(r("Slika"), Byte()))
            End Using
        End Using
    End Sub

    <Fact>
    Public Sub TopWithIsNullConvertAndBothDateLiteralForms()
        Using cn = Open()
            Run(cn, "CREATE TABLE Racuni (ID int NOT NULL, Datum datetime NOT NULL, Iznos decimal(18,2) NULL)")
            Run(cn, "INSERT INTO Racuni VALUES (1, '2024-01-01 08:00:00', 10), (2, '2024-01-02 09:30:00', NULL), (3, '2024-01-03 10:00:00', 30), (4, '2024-01-05 12:00:00', 40)")
            ' Row 1 lies before the ISO lower bound, so TOP 2 after ORDER BY ID keeps rows 2 and
            ' 3. ISNULL turns row 2's NULL into 0, and style 104 writes its date as 02.01.2024.
            Dim dt = Table(cn, "SELECT TOP 2 ID, ISNULL(Iznos, 0) AS Iznos, CONVERT(varchar(10), Datum, 104) AS Dan FROM Racuni " &
                               "WHERE Datum >= '2024-01-02 00:00:00' AND Datum < '05.01.2024' ORDER BY ID")
            Assert.Equal(2, dt.Rows.Count)
            Assert.Equal(2, dt.Rows(0)("ID"))
            Assert.Equal(0D, CDec(dt.Rows(0)("Iznos")))
            Assert.Equal("02.01.2024", dt.Rows(0)("Dan"))
            Assert.Equal(3, dt.Rows(1)("ID"))
            ' A time with no date converts to datetime on the base day 1900-01-01.
            Assert.Equal(New DateTime(1900, 1, 1, 10, 30, 0), CDate(Scalar(cn, "SELECT CONVERT(datetime, '10:30:00')")))
        End Using
    End Sub

    <Fact>
    Public Sub PlusJoinsStringsAndArithmeticKeepsTypes()
        Using cn = Open()
            Run(cn, "CREATE TABLE Artikli (Sifra nvarchar(10) NULL, Naziv nvarchar(50) NULL, Kolicina int NULL)")
            Run(cn, "INSERT INTO Artikli VALUES ('A1', N'Kava', 2)")
            ' With nvarchar operands + concatenates the strings, while Kolicina + 3 stays int, so
            ' 5 comes back as Int32.
            Dim dt = Table(cn, "SELECT Naziv + ' (' + Sifra + ')' AS Opis, Kolicina + 3 AS Ukupno FROM Artikli")
            Assert.Equal("Kava (A1)", dt.Rows(0)("Opis"))
            Assert.Equal(5, dt.Rows(0)("Ukupno"))
            Run(cn, "CREATE TABLE Stavke (Popust decimal(18,2) NULL, Kolicina int NULL)")
            Run(cn, "INSERT INTO Stavke VALUES (10, 7)")
            ' Popust / 100 is decimal division (10/100 = 0.1), so the first column is 90 with
            ' extra scale and is rounded before the comparison. Kolicina / 2 is int division,
            ' which truncates 7/2 to 3.
            Dim dijeljenje = Table(cn, "SELECT 100 * (1 - Popust / 100) AS Iznos, Kolicina / 2 AS Pola FROM Stavke")
            Assert.Equal(90D, Math.Round(CDec(dijeljenje.Rows(0)("Iznos")), 2))
            Assert.Equal(3, dijeljenje.Rows(0)("Pola"))
        End Using
    End Sub

    <Fact>
    Public Sub IdentityGivesScopeIdentity()
        Using cn = Open()
            ' The CREATE TABLE is written the way a scripting tool writes it, with bracketed
            ' names, a clustered key, WITH options and ON [PRIMARY], and it has to parse.
            Run(cn, "CREATE TABLE [dbo].[Operateri]([IDOper] [bigint] IDENTITY(1,1) NOT NULL, [Ime] [nvarchar](50) NOT NULL, " &
                    "CONSTRAINT [PK_Operateri] PRIMARY KEY CLUSTERED ([IDOper] ASC) WITH (PAD_INDEX = OFF) ON [PRIMARY]) ON [PRIMARY]")
            Run(cn, "INSERT INTO Operateri (Ime) VALUES ('Ana')")
            ' Ana took identity 1, so Ivo gets 2, returned as Decimal although the column is
            ' bigint.
            Assert.Equal(2D, Scalar(cn, "INSERT INTO Operateri (Ime) VALUES ('Ivo'); SELECT SCOPE_IDENTITY()"))
            ' The lookup 'ivo' has to find 'Ivo', and the bigint arrives as Int64.
            Assert.Equal(2L, Scalar(cn, "SELECT IDOper FROM Operateri WHERE Ime = 'ivo'"))
        End Using
    End Sub

    <Fact>
    Public Sub IdentCurrentIsTheTablesLastIdentityOfAnySession()
        Using cn = Open(), drugi As New SqlConnection(cn.ConnectionString)
            drugi.Open()
            Run(cn, "CREATE TABLE Artikli (ID int IDENTITY(1,1) NOT NULL PRIMARY KEY, Naziv nvarchar(50) NULL)")
            Run(cn, "CREATE TABLE Dnevnik (ID int IDENTITY(1,1) NOT NULL PRIMARY KEY, Opis nvarchar(50) NULL)")
            ' On an empty table IDENT_CURRENT gives the seed, 1, and the lowercase name must still
            ' resolve.
            Assert.Equal(1D, Scalar(cn, "SELECT IDENT_CURRENT('artikli')"))
            Run(drugi, "INSERT INTO Artikli (Naziv) VALUES ('a'), ('b')")
            ' The other session took identities 1 and 2, and cn's insert into Dnevnik must not
            ' change Artikli's value, so isnull(2,0)+1 = 3.
            Run(cn, "INSERT INTO Dnevnik (Opis) VALUES ('x')")
            Assert.Equal(3D, Scalar(cn, "SELECT isnull(IDENT_CURRENT('artikli'),0)+1 as ID"))
        End Using
    End Sub

    <Fact>
    Public Sub WriteOfASecondConnectionGoesOnBesideAnOpenTransactionAndStays()
        Using cn = Open(), drugi As New SqlConnection(cn.ConnectionString)
            drugi.Open()
            Run(cn, "CREATE TABLE Racuni (ID int NOT NULL, Zakljuceno bit NOT NULL)")
            Run(cn, "CREATE TABLE UreIre (Broj int NOT NULL)")
            Run(cn, "INSERT INTO Racuni VALUES (1, 0), (2, 0)")
            Using t = cn.BeginTransaction()
                ' The transaction changes every existing row of Racuni and adds one, but it never
                ' touches UreIre.
                Run(cn, "UPDATE Racuni SET Zakljuceno = 1 WHERE ID = 1; DELETE FROM Racuni WHERE ID = 2; INSERT INTO Racuni VALUES (3, 1)", t)
                Dim sat = Stopwatch.StartNew()
                ' The write to UreIre must not wait on cn's locks. CommandTimeout turns a wait
                ' into an error, and the stopwatch requires the write to finish in under 3
                ' seconds.
                Using cmd As New SqlCommand("INSERT INTO UreIre VALUES (1)", drugi) With {.CommandTimeout = 5}
                    cmd.ExecuteNonQuery()
                End Using
                Assert.True(sat.Elapsed.TotalSeconds < 3, sat.Elapsed.ToString())
                ' The rollback undoes cn's three changes but not drugi's insert, which committed
                ' on its own.
                t.Rollback()
            End Using
            Assert.Equal(1, CInt(Scalar(drugi, "SELECT COUNT(*) FROM UreIre")))
            ' Rows 1 and 2 are back as inserted and row 3 is gone; a bit value concatenates as
            ' False.
            Assert.Equal("1:False 2:False", String.Join(" ", Table(cn, "SELECT ID, Zakljuceno FROM Racuni ORDER BY ID").Rows.Cast(Of DataRow)().Select(Function(r) r(0) & ":" & r(1))))
        End Using
    End Sub

    <Fact>
    Public Sub CastOfADecimalQuotientRoundsAsSqlServer()
        Using cn = Open()
            ' Their sum in floating point is 2549.9999999999995, and 100.0 * 2550.00 / 1600 is 159.375.
            Run(cn, "CREATE TABLE Prodaja (Brutto decimal(18,2) NOT NULL)")
            Run(cn, "INSERT INTO Prodaja VALUES (868.06), (1201.01), (480.93)")
            ' The CAST must round 159.375 half away from zero to 159.38, which needs the sum kept
            ' exact as decimal rather than the floating-point value noted above.
            Assert.Equal(159.38D, Scalar(cn, "SELECT CAST(100.0 * SUM(Brutto) / 1600 AS decimal(18,2)) FROM Prodaja"))
        End Using
    End Sub

    <Fact>
    Public Sub UpdateFromJoinChangesOnlyJoinedRows()
        Using cn = Open()
            Run(cn, "CREATE TABLE Artikli (ID int NOT NULL, Cijena decimal(18,2) NOT NULL)")
            Run(cn, "CREATE TABLE Promjene (IDArtikla int NOT NULL, Nova decimal(18,2) NOT NULL, Aktivno bit NOT NULL)")
            Run(cn, "INSERT INTO Artikli VALUES (1, 10), (2, 20), (3, 30)")
            Run(cn, "INSERT INTO Promjene VALUES (1, 11, 1), (2, 22, 0)")
            ' Only article 1 joins an active change, because article 2's change has Aktivno = 0
            ' and article 3 has none. One row is reported and the other prices stay 20 and 30.
            Dim n = Run(cn, "UPDATE a SET a.Cijena = p.Nova FROM Artikli a INNER JOIN Promjene p ON a.ID = p.IDArtikla WHERE p.Aktivno = 1")
            Assert.Equal(1, n)
            Dim dt = Table(cn, "SELECT Cijena FROM Artikli ORDER BY ID")
            Assert.Equal({11D, 20D, 30D}, dt.Rows.Cast(Of DataRow)().Select(Function(r) CDec(r(0))).ToArray())
        End Using
    End Sub

    <Fact>
    Public Sub AlterTableAddRunsOnlyWhenInformationSchemaLacksTheColumn()
        Using cn = Open()
            Run(cn, "CREATE TABLE Config (ID int NOT NULL)")
            Run(cn, "INSERT INTO Config VALUES (1)")
            ' The check names 'config' in lowercase although the table is Config. The lookup has
            ' to match it, or the second Run would try to add the column again.
            Dim upit As String = "IF NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'config' AND COLUMN_NAME = 'EndPLoyalty') " &
                                 "ALTER TABLE Config ADD EndPLoyalty nvarchar(100) NOT NULL DEFAULT ''"
            Run(cn, upit)
            Run(cn, upit)
            Assert.Equal(1, CInt(Scalar(cn, "SELECT COUNT(*) FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'Config' AND COLUMN_NAME = 'endployalty'")))
            ' The row that existed before the ALTER gets the DEFAULT '' of the new NOT NULL
            ' column.
            Assert.Equal("", Scalar(cn, "SELECT EndPLoyalty FROM Config"))
        End Using
    End Sub

    <Fact>
    Public Sub TransactionRolledBackLeavesNothingAndCommittedStays()
        Using cn = Open()
            Run(cn, "CREATE TABLE Dnevnik (Opis nvarchar(50) NULL)")
            Using t = cn.BeginTransaction()
                Run(cn, "INSERT INTO Dnevnik VALUES ('prvi')", t)
                ' Inside the transaction the same connection sees its own uncommitted row.
                Assert.Equal(1, CInt(Scalar(cn, "SELECT COUNT(*) FROM Dnevnik", t)))
                t.Rollback()
            End Using
            Assert.Equal(0, CInt(Scalar(cn, "SELECT COUNT(*) FROM Dnevnik")))
            Using t = cn.BeginTransaction()
                Run(cn, "INSERT INTO Dnevnik VALUES ('drugi')", t)
                t.Commit()
            End Using
            Assert.Equal("drugi", Scalar(cn, "SELECT Opis FROM Dnevnik"))
        End Using
    End Sub

    <Fact>
    Public Sub ErrorInSqlReachesTheCallerAsSqlExceptionAndTheConnectionGoesOn()
        Using cn = Open()
            ' A missing table raises a SqlException whose message names that table.
            Dim ex = Assert.Throws(Of SqlException)(Sub() Scalar(cn, "SELECT Naziv FROM NemaTablice"))
            Assert.Contains("NemaTablice", ex.Message)
            ' After the failed batch the same connection still runs commands.
            Assert.Equal(1, CInt(Scalar(cn, "SELECT 1")))
        End Using
    End Sub

    <Fact>
    Public Sub ProcedureWithNoCountAndTableVariableLeavesNeitherToTheNextCommand()
        Using cn = Open()
            Run(cn, "CREATE TABLE InventuraS (IDArtikla int NOT NULL, Kolicina decimal(18,3) NULL, NC decimal(18,2) NULL)")
            Run(cn, "INSERT INTO InventuraS VALUES (1, NULL, 2.5), (2, NULL, 4)")
            ' NOCOUNT ON stops the table-variable insert from reporting a count, so the
            ' procedure's only result is the SELECT, which gives 2.
            Run(cn, "CREATE PROCEDURE StanjeNC AS BEGIN SET NOCOUNT ON; DECLARE @nc TABLE (IDArtikla int, NC decimal(18,2)); " &
                    "INSERT INTO @nc SELECT IDArtikla, NC FROM InventuraS; SELECT COUNT(*) FROM @nc END")
            Using cmd As New SqlCommand("StanjeNC", cn) With {.CommandType = CommandType.StoredProcedure}
                Assert.Equal(2, CInt(cmd.ExecuteScalar()))
            End Using
            ' This command must report its own single updated row, so the procedure's NOCOUNT must
            ' not carry over to it.
            Using cmd As New SqlCommand("UPDATE InventuraS SET Kolicina = 3, NC = @NC WHERE IDArtikla = 1", cn)
                cmd.Parameters.AddWithValue("@NC", 7.25D)
                Assert.Equal(1, cmd.ExecuteNonQuery())
            End Using
            Assert.Equal(7.25D, CDec(Scalar(cn, "SELECT NC FROM InventuraS WHERE IDArtikla = 1")))
            ' A table variable ends with its batch too.
            Run(cn, "DECLARE @t TABLE (a int); INSERT INTO @t VALUES (1)")
            Assert.Throws(Of SqlException)(Sub() Scalar(cn, "SELECT COUNT(*) FROM @t"))
        End Using
    End Sub

    <Fact>
    Public Sub BackupWritesTheCatalogAndRestoreBringsBackItsRows()
        Using cn = Open()
            ' A unique name in the temp folder keeps runs from sharing a backup file; Finally
            ' deletes it.
            Dim file As String = IO.Path.Combine(IO.Path.GetTempPath(), "standin-" & Guid.NewGuid().ToString("N") & ".bak")
            Try
                Run(cn, "CREATE TABLE Artikli (ID int IDENTITY(1,1) NOT NULL PRIMARY KEY, Naziv nvarchar(50) NULL)")
                Run(cn, "INSERT INTO Artikli (Naziv) VALUES ('Kava'), ('Čaj')")
                Run(cn, "backup database [" & cn.Database & "] to disk='" & file & "'")
                Assert.True(IO.File.Exists(file))
                Run(cn, "DELETE FROM Artikli WHERE Naziv = 'Kava'")
                Run(cn, "CREATE TABLE Nova (a int)")
                ' The restore brings back the deleted Kava row and drops Nova, which was created
                ' after the backup.
                Run(cn, "RESTORE DATABASE [" & cn.Database & "] FROM disk='" & file & "'")
                Assert.Equal(2, CInt(Scalar(cn, "SELECT COUNT(*) FROM Artikli")))
                Assert.Equal(0, CInt(Scalar(cn, "SELECT COUNT(*) FROM INFORMATION_SCHEMA.TABLES WHERE TABLE_NAME = 'Nova'")))
                ' The identity state comes back with the rows, so after identities 1 and 2 the
                ' next insert gets 3.
                Assert.Equal(3D, Scalar(cn, "INSERT INTO Artikli (Naziv) VALUES ('Sok'); SELECT SCOPE_IDENTITY()"))
            Finally
                IO.File.Delete(file)
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub SlashedDatesAreMonthFirstAndTimesAloneAreOfDayZero()
        Using cn = Open()
            Run(cn, "CREATE TABLE MPRGlava (ID int NOT NULL, Datum datetime NULL, Sat datetime NULL)")
            Run(cn, "INSERT INTO MPRGlava VALUES (1, '2026-12-14 09:30:00', '09:30:00'), (2, '2026-11-30 10:00:00', '10:00:00')")
            ' Style 101 writes 12/14/2026, and casting it back must read the month first, which
            ' gives 14 December at midnight.
            Assert.Equal(New DateTime(2026, 12, 14), CDate(Scalar(cn, "SELECT cast(CONVERT(varchar, Datum, 101) as DateTime) FROM MPRGlava WHERE ID = 1")))
            ' Sat holds times alone on the base day, like the bounds, so only row 1's 09:30 falls
            ' between them.
            Assert.Equal(1, CInt(Scalar(cn, "SELECT COUNT(*) FROM MPRGlava WHERE Sat between '09:00:00' and '09:59:59'")))
            Using cmd As New SqlCommand("SELECT ID FROM MPRGlava WHERE Datum between @Od and @Do", cn)
                cmd.Parameters.Add("@Od", SqlDbType.DateTime).Value = New DateTime(2026, 12, 1)
                cmd.Parameters.Add("@Do", SqlDbType.DateTime).Value = New DateTime(2026, 12, 31, 23, 59, 59)
                Assert.Equal(1, CInt(cmd.ExecuteScalar()))
            End Using
        End Using
    End Sub

    <Fact>
    Public Sub DivisionOfDerivedTableColumnsFollowsTheirTypes()
        Using cn = Open()
            Run(cn, "CREATE TABLE MPRStavke (ID int NOT NULL, Kolicina decimal(18,3) NULL, MPC decimal(18,2) NULL, Popust decimal(18,2) NULL)")
            Run(cn, "INSERT INTO MPRStavke VALUES (1, 1, 9, 10)")
            ' The types must survive the derived table's aliases. PopustS is decimal, so
            ' 1*9*10/100 = 0.9 and 1*9*(1-0.1) = 8.1, while Broj is int and 1/2 truncates to 0.
            Dim dt = Table(cn, "SELECT SUM(x.Kolicina * x.MPC * x.PopustS / 100) AS PopustS, SUM(x.Kolicina * x.MPC * (1 - x.PopustS / 100)) AS Brutto, " &
                               "SUM(x.Broj / 2) AS Pola FROM (SELECT Kolicina, MPC, Popust AS PopustS, ID AS Broj FROM MPRStavke) x")
            Assert.Equal(0.9D, Math.Round(CDec(dt.Rows(0)("PopustS")), 2))
            Assert.Equal(8.1D, Math.Round(CDec(dt.Rows(0)("Brutto")), 2))
            Assert.Equal(0, CInt(dt.Rows(0)("Pola")))
        End Using
    End Sub

End Class
