Imports System.Data.SqlClient
Imports SmartOffice
Imports Xunit

''' <summary>
''' The stored procedures that KreirajSQLProcedure creates, run on the SQL Server stand-in through
''' the program's own calls (SelectFromSP).
''' </summary>
<RestoresProgramGlobals>
Partial Public Class StoredProcedureTests

    ''' <summary>A new catalog made from the schema script with the procedures; myConnection opened on it.</summary>
    Private Shared Sub NovaBaza()
        Dim dir As String = IO.Path.GetDirectoryName(New Uri(GetType(StoredProcedureTests).Assembly.CodeBase).LocalPath)
        While Not IO.File.Exists(IO.Path.Combine(dir, "src", "Baza", "SmartOffice.sql"))
            dir = IO.Path.GetDirectoryName(dir)
        End While
        modSmartOffice.myConnection = New SqlConnection(TestDatabase.Start(IO.Path.Combine(dir, "src", "Baza", "SmartOffice.sql")))
        modSmartOffice.myConnection.Open()
        mod_sql_procedures.KreirajSQLProcedure(True)
    End Sub

    Private Shared Sub Izvrsi(sql As String)
        Using cmd As New SqlCommand(sql, modSmartOffice.myConnection)
            cmd.ExecuteNonQuery()
        End Using
    End Sub

    Private Shared Function NoviArtikl(sifra As String) As Long
        Izvrsi("INSERT INTO Artikli (Naziv, Vrsta, Aktivan, Sifra) VALUES ('" & sifra & "', 2, 1, '" & sifra & "')")
        Return CLng(modSmartOffice.SelectResult("SELECT ID FROM Artikli WHERE Sifra = '" & sifra & "'", Nothing, True).Rows(0)("ID"))
    End Function

    Private Shared Sub Primka(id As Long, datum As String, kolicina As Decimal, nc As Decimal)
        Izvrsi("INSERT INTO PrimkeG (MT, Godina, BrojPrimke, Datum, Zakljuceno, Storno, VrstaSkladista, DatumZaklj) VALUES (1, 2026, 1, '" & datum & "', 1, 0, 'U', '" & datum & "')")
        Izvrsi("INSERT INTO PrimkeS (IDGlave, Kolicina, IDArtikla, BrStavke, NC) SELECT MAX(ID), " & Str(kolicina) & ", " & id & ", 1, " & Str(nc) & " FROM PrimkeG")
    End Sub

    Private Shared Sub Prodaja(id As Long, datum As String, kolicina As Decimal)
        Izvrsi("INSERT INTO MPRGlava (Datum, MT, Godina, DatumRacuna) VALUES ('" & datum & "', 1, 2026, '" & datum & "')")
        Izvrsi("INSERT INTO MPRStavke (ID, Kolicina, IDArtikla, BrStavke) SELECT MAX(ID), " & Str(kolicina) & ", " & id & ", 1 FROM MPRGlava")
    End Sub

    ''' <summary>
    ''' 10 at 5.00, 5 sold, 10 at 8.00: the moving average (VrstaNC 1) is (5 * 5 + 10 * 8) / 15 = 7,
    ''' the plain average of the inflows (VrstaNC 2) (50 + 80) / 20 = 6.5; the stock is 15 either way.
    ''' </summary>
    <Fact>
    Public Sub StockWithPurchasePriceOnADateFollowsVrstaNC()
        NovaBaza()
        Dim id As Long = NoviArtikl("SOK")
        Primka(id, "2026-03-01 10:00:00", 10, 5)
        Prodaja(id, "2026-03-02 12:00:00", 5)
        Primka(id, "2026-03-03 10:00:00", 10, 8)
        ' A receipt after the date asked for does not count.
        Primka(id, "2026-03-09 10:00:00", 10, 20)
        Dim staro As Integer = modSmartOffice.mVrstaNC
        Try
            modSmartOffice.mVrstaNC = 1
            Dim dt As DataTable = modSmartOffice.mStanjeINCNaDanNEW(1, id, New Date(2026, 3, 5, 23, 59, 59), 1)
            Assert.Equal(15D, CDec(dt.Rows(0)("Saldo")))
            Assert.Equal(7D, Math.Round(CDec(dt.Rows(0)("NC")), 3))
            Assert.Equal(105D, Math.Round(CDec(dt.Rows(0)("Iznos")), 2))

            modSmartOffice.mVrstaNC = 2
            dt = modSmartOffice.mStanjeINCNaDanNEW(1, id, New Date(2026, 3, 5, 23, 59, 59), 1)
            Assert.Equal(6.5D, Math.Round(CDec(dt.Rows(0)("NC")), 3))
        Finally
            modSmartOffice.mVrstaNC = staro
        End Try
    End Sub

    ''' <summary>
    ''' AzurirajNCNew writes into each sale line the moving average in force on its date: 5 before
    ''' the second receipt, 7 after it.
    ''' </summary>
    <Fact>
    Public Sub AzurirajNCWritesThePriceInForceIntoTheSaleLines()
        NovaBaza()
        Dim id As Long = NoviArtikl("SOK")
        Primka(id, "2026-03-01 10:00:00", 10, 5)
        Prodaja(id, "2026-03-02 12:00:00", 5)
        Primka(id, "2026-03-03 10:00:00", 10, 8)
        Prodaja(id, "2026-03-04 12:00:00", 1)
        Dim staro As Integer = modSmartOffice.mVrstaNC
        Try
            modSmartOffice.mVrstaNC = 1
            modSmartOffice.AzurirajNCNew(1, New Date(2026, 1, 1), New Date(2026, 12, 31))
        Finally
            modSmartOffice.mVrstaNC = staro
        End Try
        Dim dt As DataTable = modSmartOffice.SelectResult("SELECT s.NC FROM MPRGlava g INNER JOIN MPRStavke s ON g.ID = s.ID ORDER BY g.Datum", Nothing, True)
        Assert.Equal(5D, CDec(dt.Rows(0)("NC")))
        Assert.Equal(7D, CDec(dt.Rows(1)("NC")))
    End Sub

    ''' <summary>
    ''' Stocktake preparation stops on open documents of the MT, store kind and year up to its
    ''' date; a closed one or one of the other store kind is not listed.
    ''' </summary>
    <Fact>
    Public Sub OpenDocumentsBeforeAStocktakeAreListed()
        NovaBaza()
        Izvrsi("INSERT INTO OtpisG (MT, Godina, BrojOtpisa, Datum, Zakljuceno, Storno, VrstaSkladista) VALUES (1, 2026, 7, '2026-03-04 10:00:00', 0, 0, 'U')")
        Izvrsi("INSERT INTO OtpisG (MT, Godina, BrojOtpisa, Datum, Zakljuceno, Storno, VrstaSkladista) VALUES (1, 2026, 8, '2026-03-04 11:00:00', 1, 0, 'U')")
        Izvrsi("INSERT INTO PrimkeG (MT, Godina, BrojPrimke, Datum, Zakljuceno, Storno, VrstaSkladista) VALUES (1, 2026, 3, '2026-03-04 10:00:00', 0, 0, 'T')")
        Dim dt As DataTable = modSmartOffice.NezakljuceniDokumenti(1, New Date(2026, 3, 5), "U", 2026)
        Assert.Equal(1, dt.Rows.Count)
        Assert.Equal(7, CInt(dt.Rows(0)("brojdok")))
    End Sub

End Class
