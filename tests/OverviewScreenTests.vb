' Integration tests for the main window's overviews, transfers and messages, each run against a
' fresh catalog built from the schema script. NovaBaza assigns the shared
' modSmartOffice.myConnection, and every helper (Izvrsi, Id, Artikl, Primka, Racun) goes through
' that global unless given a connection, so each test must call NovaBaza first. Tests either call
' a screen's Shared query function directly and check the returned DataTable, or open the form,
' set its controls, click Prikaži and read the grid's DataSource. The expected figures follow from
' the quantities and prices the helpers insert, mostly in March 2026.
Imports System.Data.SqlClient
Imports SmartOffice
Imports Xunit

''' <summary>
''' The overviews, transfers and messages of the main window, each through its own query
''' code on a new database of the SQL Server stand-in made from the schema script.
''' </summary>
<RestoresProgramGlobals>
Public Class OverviewScreenTests

    ''' <summary>
    ''' Finds the schema script by walking up from the test assembly's folder until a directory
    ''' holds src\Baza\SmartOffice.sql. If no ancestor holds it, GetDirectoryName eventually returns
    ''' Nothing and Path.Combine throws instead of looping forever.
    ''' </summary>
    Private Shared Function Skripta() As String
        ' CodeBase gives the assembly's original location rather than a shadow-copied one, so the
        ' walk starts inside the source tree.
        Dim dir As String = IO.Path.GetDirectoryName(New Uri(GetType(OverviewScreenTests).Assembly.CodeBase).LocalPath)
        While Not IO.File.Exists(IO.Path.Combine(dir, "src", "Baza", "SmartOffice.sql"))
            dir = IO.Path.GetDirectoryName(dir)
        End While
        Return IO.Path.Combine(dir, "src", "Baza", "SmartOffice.sql")
    End Function

    ''' <summary>A new catalog from the schema script (MT 1, Odjel 1) with myConnection open on it; a second MT, two articles of Odjel 1, two suppliers.</summary>
    Private Shared Sub NovaBaza()
        ' TestDatabase.Start returns a connection string for a new catalog built from the script.
        ' Replacing the global myConnection means every screen and helper in the test works on
        ' this catalog.
        modSmartOffice.myConnection = New SqlConnection(TestDatabase.Start(Skripta()))
        modSmartOffice.myConnection.Open()
        ' The inserts below build the minimum most tests share: MT 2 next to the script's MT 1,
        ' articles S1 (SOK) and S2 (VODA) in Odjel 1, and suppliers DOB A and DOB B.
        Izvrsi("INSERT INTO MT (MT, NazivMT, Aktivan) VALUES (2, 'MT 2', 1)")
        Izvrsi("INSERT INTO Artikli (Naziv, Vrsta, Aktivan, Sifra, Odjel) VALUES ('SOK', 2, 1, 'S1', 1)")
        Izvrsi("INSERT INTO Artikli (Naziv, Vrsta, Aktivan, Sifra, Odjel) VALUES ('VODA', 2, 1, 'S2', 1)")
        ' Only S1 gets a main EAN, 3850001, which the transfer and CSV export tests expect to see
        ' again.
        Izvrsi("INSERT INTO EAN (EAN, IDArtikla, GlavniEAN) SELECT '3850001', ID, 1 FROM Artikli WHERE Sifra = 'S1'")
        Izvrsi("INSERT INTO Adresar (NazivTvrtke, Dobavljac) VALUES ('DOB A', 1)")
        Izvrsi("INSERT INTO Adresar (NazivTvrtke, Dobavljac) VALUES ('DOB B', 1)")
    End Sub

    ''' <summary>
    ''' Runs a statement with no result on the given connection, or on the global myConnection when
    ''' conn is Nothing. The remote-database tests pass a second connection here.
    ''' </summary>
    Private Shared Sub Izvrsi(sql As String, Optional conn As SqlConnection = Nothing)
        Using cmd As New SqlCommand(sql, If(conn, modSmartOffice.myConnection))
            cmd.ExecuteNonQuery()
        End Using
    End Sub

    ''' <summary>
    ''' Returns the first column of the first row as Long. It throws if the query returns no rows,
    ''' and it also reads plain numbers such as Placeno or MT, not only IDs.
    ''' </summary>
    Private Shared Function Id(sql As String) As Long
        Return CLng(modSmartOffice.SelectResult(sql, Nothing, True).Rows(0)(0))
    End Function

    ''' <summary>
    ''' Looks up an article's ID by its Sifra on the current global connection, so after a
    ''' connection swap it reads whichever catalog myConnection points at.
    ''' </summary>
    Private Shared Function Artikl(sifra As String) As Long
        Return Id("SELECT ID FROM Artikli WHERE Sifra = '" & sifra & "'")
    End Function

    ''' <summary>A closed receipt of one line.</summary>
    Private Shared Sub Primka(mt As Integer, dobavljac As String, datum As String, sifra As String, kolicina As Decimal, nc As Decimal, Optional mpc As Decimal = 0, Optional pdv As Decimal = 0)
        ' Inserts a closed header (Zakljuceno 1, Storno 0, warehouse 'U') with year 2026 and
        ' number 1, using the supplier's ID found by name. If the name is not in Adresar, no
        ' header is inserted and the line below attaches to the previous header.
        Izvrsi("INSERT INTO PrimkeG (MT, Godina, BrojPrimke, Datum, PartnerID, Zakljuceno, Storno, VrstaSkladista, DatumZaklj) SELECT " & mt & ", 2026, 1, '" & datum & "', ID, 1, 0, 'U', '" & datum & "' FROM Adresar WHERE NazivTvrtke = '" & dobavljac & "'")
        ' The line attaches to MAX(ID) of PrimkeG, which is the header just inserted as long as
        ' nothing else writes PrimkeG in between. Str writes decimals with a period whatever the
        ' culture, so 0.6 stays valid SQL. The VAT rate is fixed at 25.
        Izvrsi("INSERT INTO PrimkeS (IDGlave, Kolicina, IDArtikla, BrStavke, NC, MPC, PDVStopa, PDVIznos) SELECT MAX(ID), " & Str(kolicina) & ", " & Artikl(sifra) & ", 1, " & Str(nc) & ", " & Str(mpc) & ", 25, " & Str(pdv) & " FROM PrimkeG")
    End Sub

    ''' <summary>A retail receipt of one line, paid with one payment type.</summary>
    Private Shared Sub Racun(mt As Integer, datum As String, sifra As String, kolicina As Decimal, mpc As Decimal, placanje As Integer)
        ' Each receipt's BrRacuna is 'R' followed by its date text, so two receipts at different
        ' times never share a number.
        Izvrsi("INSERT INTO MPRGlava (Datum, MT, Kasa, Godina, BrRacuna, DatumRacuna) VALUES ('" & datum & "', " & mt & ", 1, 2026, 'R" & datum & "', '" & datum & "')")
        ' The line and payment attach to MAX(ID) of MPRGlava, the header just added. Iznos is
        ' quantity times price, e.g. 2 × 5 = 10. The article's Sifra doubles as NazivArtikla,
        ' which is why later grids show 'S1'.
        Izvrsi("INSERT INTO MPRStavke (ID, Kolicina, IDArtikla, BrStavke, MPC, Iznos, NazivArtikla) SELECT MAX(ID), " & Str(kolicina) & ", " & Artikl(sifra) & ", 1, " & Str(mpc) & ", " & Str(kolicina * mpc) & ", '" & sifra & "' FROM MPRGlava")
        ' One payment row carries the whole amount. Tests that need a split receipt later update
        ' this row and add another, so the payments still total the receipt.
        Izvrsi("INSERT INTO MPRPlacanja (ID, IDPlacanja, Iznos, Datum) SELECT MAX(ID), " & placanje & ", " & Str(kolicina * mpc) & ", '" & datum & "' FROM MPRGlava")
    End Sub

    ''' <summary>
    ''' The period used by most tests. All March data sits on 2–6 March, so none of it depends on
    ''' how a screen treats the last day.
    ''' </summary>
    Private Shared ReadOnly Ozujak As Date = New Date(2026, 3, 1)
    Private Shared ReadOnly KrajOzujka As Date = New Date(2026, 3, 31)

    ''' <summary>
    ''' Supplier DOB A has two receipts of S1 (10 and 4 pieces at cost 2, retail 5), which collapse
    ''' into one row: quantity 14, cost 14 × 2 = 28, retail value 14 × 5 = 70. With 0, 0 (no MT or
    ''' supplier filter), both articles appear. April has no receipts, so it gives no rows.
    ''' </summary>
    <Fact>
    Public Sub PregledUlazaRobeSumsTheReceiptLinesPerArticleForTheSupplier()
        NovaBaza()
        Primka(1, "DOB A", "2026-03-02 10:00:00", "S1", 10, 2, 5, 1)
        Primka(1, "DOB A", "2026-03-05 10:00:00", "S1", 4, 2, 5, 1)
        Primka(1, "DOB B", "2026-03-06 10:00:00", "S2", 7, 1, 3, 0.6D)

        Dim dobA As Long = Id("SELECT ID FROM Adresar WHERE NazivTvrtke = 'DOB A'")
        Dim dt As DataTable = frm_pregled_ulaza_robe.UlazRobe(1, dobA, Ozujak, KrajOzujka)
        Assert.Equal(1, dt.Rows.Count)
        Assert.Equal(14D, CDec(dt.Rows(0)("kolicina")))
        Assert.Equal(28D, CDec(dt.Rows(0)("nc")))
        Assert.Equal(70D, CDec(dt.Rows(0)("mpv")))
        Assert.Equal(2, frm_pregled_ulaza_robe.UlazRobe(0, 0, Ozujak, KrajOzujka).Rows.Count)
        Assert.Equal(0, frm_pregled_ulaza_robe.UlazRobe(0, 0, New Date(2026, 4, 1), New Date(2026, 4, 30)).Rows.Count)
    End Sub

    ''' <summary>
    ''' MT 1 receives 10 S1 and returns 3, giving a net of 7 and a purchase value of 7 × 2 = 14. The
    ''' 5 pieces received in MT 2 are outside the filter. With -1 for MT, the expected count rises
    ''' to two rows, as S1 now has receipts in both MTs.
    ''' </summary>
    <Fact>
    Public Sub PregledNabavePoArtiklimaTakesTheReturnsOffTheReceipts()
        NovaBaza()
        Primka(1, "DOB A", "2026-03-02 10:00:00", "S1", 10, 2)
        Primka(2, "DOB A", "2026-03-03 10:00:00", "S1", 5, 2)
        ' The return header uses PartnerID 1 directly and has no date column besides DatumZaklj,
        ' so the period filter must fall on that closing date for the return to count.
        Izvrsi("INSERT INTO PovratG (MT, BrojPovrata, PartnerID, Zakljuceno, Storno, DatumZaklj) VALUES (1, 1, 1, 1, 0, '2026-03-04 10:00:00')")
        Izvrsi("INSERT INTO PovratS (IDGlave, BrStavke, IDArtikla, Kolicina, NC) SELECT MAX(ID), 1, " & Artikl("S1") & ", 3, 2 FROM PovratG")

        Dim dt As DataTable = frmPregledNabavePoArtiklima.NabavaPoArtiklima(1, -1, 0, Ozujak, KrajOzujka)
        Assert.Equal(1, dt.Rows.Count)
        Assert.Equal(10D, CDec(dt.Rows(0)("UkupnoPrimke")))
        Assert.Equal(3D, CDec(dt.Rows(0)("UkupnoPovrat")))
        Assert.Equal(7D, CDec(dt.Rows(0)("UkupnoNabava")))
        Assert.Equal(14D, CDec(dt.Rows(0)("NBV")))
        Assert.Equal(2, frmPregledNabavePoArtiklima.NabavaPoArtiklima(-1, -1, 0, Ozujak, KrajOzujka).Rows.Count)
    End Sub

    ''' <summary>
    ''' Filtering on S1 leaves DOB A at 10 × 2 = 20 and DOB B at 5 × 3 = 15. DOB B's S2 receipt is
    ''' excluded, and the rows are expected in supplier order, DOB A first.
    ''' </summary>
    <Fact>
    Public Sub PregledNabavePoDobavljacuIArtikluGivesOneRowPerSupplierAndArticle()
        NovaBaza()
        Primka(1, "DOB A", "2026-03-02 10:00:00", "S1", 10, 2)
        Primka(1, "DOB B", "2026-03-03 10:00:00", "S1", 5, 3)
        Primka(1, "DOB B", "2026-03-04 10:00:00", "S2", 1, 1)

        Dim dt As DataTable = frmPregledNabavePoDobavljacuIArtiklu.NabavaPoDobavljacuIArtiklu(0, 0, Artikl("S1"), Ozujak, KrajOzujka)
        Assert.Equal(2, dt.Rows.Count)
        Assert.Equal("DOB A", dt.Rows(0)("Dobavljac"))
        Assert.Equal(20D, CDec(dt.Rows(0)("Iznos")))
        Assert.Equal(15D, CDec(dt.Rows(1)("Iznos")))
    End Sub

    ''' <summary>
    ''' Everything is paid with type 1. MT 1 totals 2 × 5 + 1 × 3 = 13 over two receipts, and MT 2
    ''' totals 4 × 3 = 12 over one, so the result has one row per MT and type, in MT order.
    ''' </summary>
    <Fact>
    Public Sub PregledPrometaPoVrstamaPlacanjaSumsThePaymentsPerMTAndType()
        NovaBaza()
        Racun(1, "2026-03-02 12:00:00", "S1", 2, 5, 1)
        Racun(1, "2026-03-03 12:00:00", "S2", 1, 3, 1)
        Racun(2, "2026-03-03 13:00:00", "S2", 4, 3, 1)

        Dim dt As DataTable = frmPregledPrometaPoVrstamaPlacanjaSC.PrometPoVrstamaPlacanja(0, Ozujak, KrajOzujka)
        Assert.Equal(2, dt.Rows.Count)
        Assert.Equal(13D, CDec(dt.Rows(0)("Iznos")))
        Assert.Equal(2, CInt(dt.Rows(0)("BrojRacuna")))
        Assert.Equal(12D, CDec(dt.Rows(1)("Iznos")))
    End Sub

    ''' <summary>Pregledi > Fin. pregled po smjenama: a receipt of two lines paid in cash and by card credits each payment type with its own amount.</summary>
    <Fact>
    Public Sub PregledPoSmjenamaFinCreditsEachPaymentTypeOfASplitReceiptWithItsOwnAmount()
        ' Turns the one-line receipt into two lines (10 + 3 = 13) paid 6 by type 1 and 7 by type
        ' 2. If the lines were joined to the payments, each type would be counted twice.
        NovaBaza()
        Racun(1, "2026-03-02 12:00:00", "S1", 2, 5, 1)
        Izvrsi("INSERT INTO MPRStavke (ID, Kolicina, IDArtikla, BrStavke, MPC, Iznos, NazivArtikla) SELECT MAX(ID), 1, " & Artikl("S2") & ", 2, 3, 3, 'S2' FROM MPRGlava")
        ' No WHERE is needed, because this catalog has only the one payment row at this point.
        Izvrsi("UPDATE MPRPlacanja SET Iznos = 6")
        Izvrsi("INSERT INTO MPRPlacanja (ID, IDPlacanja, Iznos, Datum) SELECT MAX(ID), 2, 7, '2026-03-02 12:00:00' FROM MPRGlava")

        Using pregled As New frmPregledPoSmjenamaFin
            pregled.Show()
            pregled.cboMT.SelectedValue = 1L
            pregled.dtpDatumOd.Value = Ozujak
            pregled.dtpDatumDo.Value = KrajOzujka
            pregled.btnPrikazi.PerformClick()
            Dim dt As DataTable = CType(pregled.dgv2.DataSource, DataTable)
            ' The payment-type names are read from the database, and the pairs are sorted so the
            ' row order of the grid does not matter.
            Assert.Equal({"Gotovina 6", "Kartice 7"}, dt.Rows.Cast(Of DataRow).Select(Function(r) r("NazivPlacanja") & " " & Format(r("IznosPlacanja"), "0.##")).OrderBy(Function(x) x).ToArray())
        End Using
    End Sub

    ''' <summary>
    ''' The second receipt has -2 pieces. Pointing its StornoVezaID at the first receipt makes it
    ''' the cancelling one, so only it is listed, with -2 × 5 = -10. Its lines are then fetched by
    ''' the header ID the list returns.
    ''' </summary>
    <Fact>
    Public Sub PregledStornoRacunaListsTheCancellingReceiptsAndTheirLines()
        NovaBaza()
        Racun(1, "2026-03-02 12:00:00", "S1", 2, 5, 1)
        Racun(1, "2026-03-02 12:10:00", "S1", -2, 5, 1)
        Izvrsi("UPDATE MPRGlava SET StornoVezaID = (SELECT MIN(ID) FROM MPRGlava) WHERE ID = (SELECT MAX(ID) FROM MPRGlava)")

        Dim dt As DataTable = frmPregledStornoRacuna.StornoRacuni(1, Ozujak, KrajOzujka)
        Assert.Equal(1, dt.Rows.Count)
        Assert.Equal(-10D, CDec(dt.Rows(0)("Iznos")))
        Dim stavke As DataTable = frmPregledStornoRacuna.Stavke(False, CLng(dt.Rows(0)("ID")), 1, 1)
        Assert.Equal(-2D, CDec(stavke.Rows(0)("Kolicina")))
    End Sub

    ''' <summary>
    ''' S1 is priced 5 in MT 1 and 6 in MT 2, while S2 is 3 in both. The full comparison therefore
    ''' has two rows and the differences-only one has just S1. Column names combine the MT number
    ''' and name, e.g. "1 MT 1".
    ''' </summary>
    <Fact>
    Public Sub UsporedniPregledProdajnihCijenaShowsEachMTsPriceSideBySide()
        NovaBaza()
        Izvrsi("INSERT INTO Cjenik (MT, IDArtikla, Kasa, MPC1) VALUES (1, " & Artikl("S1") & ", 1, 5)")
        Izvrsi("INSERT INTO Cjenik (MT, IDArtikla, Kasa, MPC1) VALUES (2, " & Artikl("S1") & ", 1, 6)")
        Izvrsi("INSERT INTO Cjenik (MT, IDArtikla, Kasa, MPC1) VALUES (1, " & Artikl("S2") & ", 1, 3)")
        Izvrsi("INSERT INTO Cjenik (MT, IDArtikla, Kasa, MPC1) VALUES (2, " & Artikl("S2") & ", 1, 3)")

        Dim dt As DataTable = frmUsporedniPregledProdajnihCijena.UsporedbaCijena(-1, False)
        Assert.Equal(2, dt.Rows.Count)
        Dim razlike As DataTable = frmUsporedniPregledProdajnihCijena.UsporedbaCijena(-1, True)
        Assert.Equal(1, razlike.Rows.Count)
        Assert.Equal(5D, CDec(razlike.Rows(0)("1 MT 1")))
        Assert.Equal(6D, CDec(razlike.Rows(0)("2 MT 2")))
    End Sub

    ''' <summary>
    ''' Each sale of S1 carries a norm row consuming S2 at 0.5 per piece: MT 1 sold 2 (2 × 0.5 = 1)
    ''' and MT 2 sold 4 (4 × 0.5 = 2), so the single ingredient row reads 1, 2 and a total of 3.
    ''' </summary>
    <Fact>
    Public Sub UsporedniPregledUtroskaSastojkaSumsTheNormsOfTheSalesPerMT()
        NovaBaza()
        Racun(1, "2026-03-02 12:00:00", "S1", 2, 5, 1)
        ' MPRNorm rows attach to the receipt just created by Racun through MAX(ID), so this insert
        ' must come right after its Racun call.
        Izvrsi("INSERT INTO MPRNorm (ID, IDSastojka, Kolicina, Normativ, IDArtikla) SELECT MAX(ID), " & Artikl("S2") & ", 2, 0.5, " & Artikl("S1") & " FROM MPRGlava")
        Racun(2, "2026-03-03 12:00:00", "S1", 4, 5, 1)
        Izvrsi("INSERT INTO MPRNorm (ID, IDSastojka, Kolicina, Normativ, IDArtikla) SELECT MAX(ID), " & Artikl("S2") & ", 4, 0.5, " & Artikl("S1") & " FROM MPRGlava")

        Dim dt As DataTable = frmUsporedniPregledUtroskaSastojka.UsporedbaUtroska(Ozujak, KrajOzujka)
        Assert.Equal(1, dt.Rows.Count)
        Assert.Equal(1D, CDec(dt.Rows(0)("1 MT 1")))
        Assert.Equal(2D, CDec(dt.Rows(0)("2 MT 2")))
        Assert.Equal(3D, CDec(dt.Rows(0)("Ukupno")))
    End Sub

    ''' <summary>
    ''' KreirajSQLProcedure(True) creates the database procedures the stock list relies on, and it
    ''' must run before the list is read. Book stock is 10 received minus 3 sold = 7, and the price
    ''' 5 comes from the Cjenik row for MT 1.
    ''' </summary>
    <Fact>
    Public Sub InventurnaListaBezPripremeListsTheBookStockOfTheMT()
        NovaBaza()
        mod_sql_procedures.KreirajSQLProcedure(True)
        Primka(1, "DOB A", "2026-03-02 10:00:00", "S1", 10, 2)
        Racun(1, "2026-03-03 12:00:00", "S1", 3, 5, 1)
        Izvrsi("INSERT INTO Cjenik (MT, IDArtikla, Kasa, MPC1) VALUES (1, " & Artikl("S1") & ", 1, 5)")

        Dim dt As DataTable = frmInventura_ListaBezPripreme.InventurnaLista(1, "U", 0)
        Assert.Equal(1, dt.Rows.Count)
        Assert.Equal("SOK", dt.Rows(0)("Naziv"))
        Assert.Equal(7D, CDec(dt.Rows(0)("Kolicina")))
        Assert.Equal(5D, CDec(dt.Rows(0)("MPC")))
    End Sub

    ''' <summary>Pregledi > Voditelj > Stanje skladišta: the differences saved for an article in two cost centres give one row with the chosen cost centre's difference.</summary>
    <Fact>
    Public Sub StanjeSkladistaShowsOnlyTheChosenCostCentresSavedDifference()
        ' The procedures and the InventuraSkladistaZaliha table from modUpdateBaze come first. The
        ' Z row and the two inventories (both closed on 1 February) frame the period. S1 has a
        ' saved difference of -2 in MT 1 and 5 in MT 2, and choosing MT 1 must show only -2.
        NovaBaza()
        mod_sql_procedures.KreirajSQLProcedure(True)
        modUpdateBaze.InventuraSkladistaZaliha(modSmartOffice.myConnection)
        Izvrsi("INSERT INTO Z (Z, MT, Datum, DatumOtvaranja, DatumZatvaranja, Godina) VALUES (9, 1, '2026-03-01', '2026-03-01', '2026-03-01 22:00:00', 2026)")
        Izvrsi("INSERT INTO InventuraSkladista (MT, DatumZaklj) VALUES (1, '2026-02-01'), (2, '2026-02-01')")
        Izvrsi("INSERT INTO InventuraSkladistaZaliha (MT, IDArtikla, Zaliha) VALUES (1, " & Artikl("S1") & ", -2), (2, " & Artikl("S1") & ", 5)")

        Using stanje As New frmStanjeSkladista
            stanje.Show()
            stanje.cboMT.SelectedValue = 1L
            stanje.btnPrikazi.PerformClick()
            ' There may be more rows in the grid, so the row of S1 is picked by its IDArtikla
            ' cell.
            Dim redovi = stanje.DataGridView2.Rows.Cast(Of DataGridViewRow).Where(Function(r) CLng(r.Cells("IDArtikla").Value) = Artikl("S1")).ToArray()
            Assert.Equal({"-2"}, redovi.Select(Function(r) Format(r.Cells("Razlika").Value, "0.##")).ToArray())
        End Using
    End Sub

    ''' <summary>Stanje skladišta: Enter on a row, then Cancel in the input box, leaves the row's count (book stock 0, saved difference -2) as it was.</summary>
    <Fact>
    Public Sub StanjeSkladistaCancelledCountKeepsTheRowsCount()
        ' Same setup as the previous test with MT 1 only, so exactly one row exists for S1 and
        ' Single can be used.
        NovaBaza()
        mod_sql_procedures.KreirajSQLProcedure(True)
        modUpdateBaze.InventuraSkladistaZaliha(modSmartOffice.myConnection)
        Izvrsi("INSERT INTO Z (Z, MT, Datum, DatumOtvaranja, DatumZatvaranja, Godina) VALUES (9, 1, '2026-03-01', '2026-03-01', '2026-03-01 22:00:00', 2026)")
        Izvrsi("INSERT INTO InventuraSkladista (MT, DatumZaklj) VALUES (1, '2026-02-01')")
        Izvrsi("INSERT INTO InventuraSkladistaZaliha (MT, IDArtikla, Zaliha) VALUES (1, " & Artikl("S1") & ", -2)")

        Using stanje As New frmStanjeSkladista
            stanje.Show()
            stanje.cboMT.SelectedValue = 1L
            stanje.btnPrikazi.PerformClick()
            Dim red = stanje.DataGridView2.Rows.Cast(Of DataGridViewRow).Single(Function(r) CLng(r.Cells("IDArtikla").Value) = Artikl("S1"))
            stanje.DataGridView2.CurrentCell = red.Cells("NazivArtikla")
            ' OnKeyDown is Protected on Control, so it is invoked through reflection to deliver
            ' Enter to the grid as if typed. Ishod.Prati runs the action with Cancel as the dialog
            ' answer. Its Forme list is expected to include the "Novo stanje" input form.
            Dim unos As Ishod = Ishod.Prati(Sub() GetType(Control).GetMethod("OnKeyDown", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(stanje.DataGridView2, New Object() {New KeyEventArgs(Keys.Enter)}), odgovor:=DialogResult.Cancel)
            Assert.Contains(unos.Forme, Function(f) f.Text = "Novo stanje")
            Assert.Equal(-2D, CDec(red.Cells("Popis").Value))
        End Using
    End Sub

    ''' <summary>A second catalog from the schema script, as a remote location; its row in UdaljeneKonekcije.</summary>
    Private Shared Function UdaljenaBaza(citajZalihu As Boolean) As SqlConnection
        ' A second call to TestDatabase.Start builds another catalog from the same script. Its
        ' connection details are written into the local UdaljeneKonekcije table, so the screens
        ' find it as a remote location.
        Dim cs As New SqlConnectionStringBuilder(TestDatabase.Start(Skripta()))
        ' The table is created in the local catalog through the global myConnection, and only if
        ' it does not exist yet.
        Izvrsi("IF OBJECT_ID('UdaljeneKonekcije') IS NULL CREATE TABLE UdaljeneKonekcije (ID bigint IDENTITY(1,1) NOT NULL, Naziv nvarchar(100) NOT NULL DEFAULT '', " & _
               "Server nvarchar(100) NOT NULL DEFAULT '', Port int NOT NULL DEFAULT 0, Server2 nvarchar(100) NOT NULL DEFAULT '', Port2 int NOT NULL DEFAULT 0, " & _
               "Baza nvarchar(100) NOT NULL DEFAULT '', KorisnickoIme nvarchar(100) NOT NULL DEFAULT '', Lozinka nvarchar(100) NOT NULL DEFAULT '', " & _
               "MT bigint NOT NULL DEFAULT 0, BrBrivovik bigint NOT NULL DEFAULT 0, CitajZalihu bit NOT NULL DEFAULT 0, SlanjeDirektnaKomunikacija bit NOT NULL DEFAULT 0)")
        ' DataSource is expected as "host,port". Without a comma, adresa(1) does not exist and the
        ' insert below throws.
        Dim adresa() As String = cs.DataSource.Split(","c)
        ' The row names the catalog, user and password from the builder, with MT 1 and direct
        ' communication on. CitajZalihu decides whether the stock of this location is read.
        Izvrsi("INSERT INTO UdaljeneKonekcije (Naziv, Server, Port, Baza, KorisnickoIme, Lozinka, MT, CitajZalihu, SlanjeDirektnaKomunikacija) VALUES ('UDALJENA', '" & _
               adresa(0) & "', " & adresa(1) & ", '" & cs.InitialCatalog & "', '" & cs.UserID & "', '" & cs.Password & "', 1, " & If(citajZalihu, 1, 0) & ", 1)")
        ' The caller gets an open connection to the remote catalog and is responsible for closing
        ' it.
        Dim conn As New SqlConnection(cs.ConnectionString)
        conn.Open()
        Return conn
    End Function

    <Fact>
    Public Sub ZalihaNaUdaljenimLokacijamaReadsTheStockOfTheRemoteDatabase()
        ' The local myConnection is kept so that it can be restored after the remote catalog has
        ' been filled.
        NovaBaza()
        Dim lokalno As SqlConnection = modSmartOffice.myConnection
        Dim udaljeno As SqlConnection = UdaljenaBaza(True)
        ' The remote location has its own articles, documents and stock procedure.
        modSmartOffice.myConnection = udaljeno
        ' While myConnection points at the remote catalog, the procedure creation, the article,
        ' the supplier and a receipt of 9 pieces at cost 2 all land there, not locally.
        mod_sql_procedures.KreirajSQLProcedure(True)
        Izvrsi("INSERT INTO Artikli (Naziv, Vrsta, Aktivan, Sifra, Odjel) VALUES ('SOK', 2, 1, 'S1', 1)")
        Izvrsi("INSERT INTO Adresar (NazivTvrtke, Dobavljac) VALUES ('DOB A', 1)")
        Primka(1, "DOB A", "2026-03-02 10:00:00", "S1", 9, 2)
        modSmartOffice.myConnection = lokalno
        ' The screen opens the remote database on its own connection.
        udaljeno.Close()
        ' ClearPool discards the pooled physical connection, so nothing from the test's remote
        ' session is reused.
        SqlConnection.ClearPool(udaljeno)

        ' Artikl("S1") now runs on the local catalog again, so the ID passed is the local one. A
        ' single row with an empty Status, stock 9 and value 9 × 2 = 18 is expected.
        Dim dt As DataTable = frmZalihaNaUdaljenimLokacijama.ZalihaNaUdaljenimLokacijama(Artikl("S1"))
        Assert.Equal(1, dt.Rows.Count)
        Assert.Equal("", dt.Rows(0)("Status"))
        Assert.Equal(9D, CDec(dt.Rows(0)("Zaliha")))
        Assert.Equal(18D, CDec(dt.Rows(0)("Iznos")))
    End Sub

    <Fact>
    Public Sub InfoPorukeListsTheUnreadMessagesReceivedByTheMT()
        NovaBaza()
        ' The test builds IPoruke itself with every column NOT NULL, so each insert below supplies
        ' all fifteen values.
        Izvrsi("CREATE TABLE IPoruke (ID bigint NOT NULL, Godina int NOT NULL, MTSalje int NOT NULL, MTPrima int NOT NULL, MTSaljeNaziv nvarchar(100) NOT NULL, " & _
               "MTPrimaNaziv nvarchar(100) NOT NULL, DatumKreiranja datetime NOT NULL, DatumSlanja datetime NOT NULL, DatumCitanja datetime NOT NULL, Kreirao nvarchar(200) NOT NULL, " & _
               "Procitao nvarchar(200) NOT NULL, PredmetPoruke nvarchar(100) NOT NULL, Poruka nvarchar(max) NOT NULL, DaniUTjednu int NOT NULL, SmartCommStatus int NOT NULL)")
        ' Each entry holds ID, sending MT, receiving MT, subject and SmartCommStatus. PRVA and
        ' DRUGA go from 2 to 1, TRECA from 1 to 2. PRVA and DRUGA differ only in status (0 against
        ' 3), so that column alone separates unread from read.
        For Each p In {"1, 2, 1, 'PRVA', 0", "2, 2, 1, 'DRUGA', 3", "3, 1, 2, 'TRECA', 0"}
            Dim v() As String = p.Split(","c)
            ' The ID also sets the creation day, 2026-03-01 to 03. The subject text keeps its
            ' leading space from the split, which SQL ignores inside the VALUES list.
            Izvrsi("INSERT INTO IPoruke VALUES (" & v(0) & ", 2026, " & v(1) & ", " & v(2) & ", 'A', 'B', '2026-03-0" & v(0) & "', '1900-01-01', '1900-01-01', 'admin', '', " & v(3) & ", 'tekst', 0, " & v(4) & ")")
        Next

        ' Received by MT 1 gives PRVA and DRUGA, and only PRVA when unread ones alone are asked
        ' for. Sent by MT 1 gives TRECA.
        Assert.Equal(2, frmInfoPoruke.Poruke(1, True, False).Rows.Count)
        Dim neprocitane As DataTable = frmInfoPoruke.Poruke(1, True, True)
        Assert.Equal(1, neprocitane.Rows.Count)
        Assert.Equal("PRVA", neprocitane.Rows(0)("PredmetPoruke"))
        Assert.Equal("TRECA", frmInfoPoruke.Poruke(1, False, False).Rows(0)("PredmetPoruke"))
    End Sub

    <Fact>
    Public Sub DirektnaKomunikacijaSendsTheArticlesAndUnitsToTheRemoteDatabase()
        NovaBaza()
        Dim udaljeno As SqlConnection = UdaljenaBaza(False)
        ' The remote catalog starts with its own article STARI. After sending, only SOK and VODA
        ' are expected there, with the local IDs, so the transfer replaces the remote articles
        ' rather than adding to them.
        Izvrsi("INSERT INTO Artikli (Naziv, Vrsta, Aktivan, Sifra) VALUES ('STARI', 2, 1, 'X9')", udaljeno)
        ' 'lit' is added locally. 'kom' is not inserted anywhere here, so it comes with the schema
        ' script, and the remote JMJ list is expected to read kom then lit.
        Izvrsi("INSERT INTO JMJ (NazivJMJ, Aktivan) VALUES ('lit', 1)")

        Using frm As New frmDirektnaKomunikacija
            ' Each send returns True on success. JMJ is sent before the articles.
            Assert.True(frm.Slanje_JMJ(udaljeno, -1, True, True))
            Assert.True(frm.Slanje_Artikli(udaljeno, -1, True, True, 0, 0))
        End Using

        Dim artikli As DataTable = modSmartOffice.SelectResult("SELECT ID, Naziv FROM Artikli ORDER BY ID", udaljeno, False)
        Assert.Equal({"SOK", "VODA"}, artikli.Rows.Cast(Of DataRow).Select(Function(r) CStr(r("Naziv"))).ToArray())
        Assert.Equal(Artikl("S1"), CLng(artikli.Rows(0)("ID")))
        ' The EAN table travels with the articles, so S1's main EAN 3850001 reaches the remote
        ' catalog.
        Assert.Equal("3850001", modSmartOffice.SelectResult("SELECT EAN FROM EAN", udaljeno, False).Rows(0)("EAN"))
        Assert.Equal({"kom", "lit"}, modSmartOffice.SelectResult("SELECT NazivJMJ FROM JMJ ORDER BY IDJMJ", udaljeno, False).Rows.Cast(Of DataRow).Select(Function(r) CStr(r("NazivJMJ"))).ToArray())
    End Sub

    <Fact>
    Public Sub PrijenosPodatakaBoltanoWritesTheSalesOfThePeriodAsCSV()
        NovaBaza()
        Racun(1, "2026-03-02 12:00:00", "S1", 2, 5, 1)
        Racun(1, "2026-03-02 14:00:00", "S1", 1, 5, 1)
        ' A unique folder under the temp path keeps parallel or repeated runs from reading each
        ' other's files.
        Dim dir As String = IO.Path.Combine(IO.Path.GetTempPath(), "boltano-" & Guid.NewGuid().ToString("N"))

        ' Two sales of S1 on 2 March (2 and 1 pieces at 5) merge into one data line after a header
        ' line: date, MT, Sifra, EAN, name, quantity 3 and amount 15. The file is read as Windows
        ' code page 1250.
        Dim datoteka As String = frmPrijenosPodatakaBoltano.Izvoz(1, Ozujak, KrajOzujka, dir)
        Dim linije() As String = IO.File.ReadAllLines(datoteka, System.Text.Encoding.GetEncoding(1250))
        Assert.Equal(2, linije.Length)
        Assert.StartsWith("02.03.2026;1;S1;3850001;SOK;3", linije(1))
        ' Removing ",00" and ".00" makes the amount check independent of the decimal separator, so
        ' 15,00 and 15.00 both end in ";15".
        Assert.EndsWith(";15", linije(1).Replace(",00", "").Replace(".00", ""))
        ' An April period has no sales, so no file is written and the returned path is empty.
        Assert.Equal("", frmPrijenosPodatakaBoltano.Izvoz(1, New Date(2026, 4, 1), New Date(2026, 4, 30), dir))
    End Sub

    <Fact>
    Public Sub PrijenosPodatakaNielsenWritesNoFileForAnEmptyPeriod()
        NovaBaza()
        Dim dir As String = IO.Path.Combine(IO.Path.GetTempPath(), "nielsen-" & Guid.NewGuid().ToString("N"))
        ' With no sales at all, Izvoz returns an empty path and does not even create the target
        ' folder.
        Assert.Equal("", frmPrijenosPodatakaNielsen.Izvoz(1, Ozujak, KrajOzujka, dir))
        Assert.False(IO.Directory.Exists(dir))
    End Sub

    ''' <summary>Pregledi > Dokumenti > Rekapitulacija dokumenata, "Svi dokumenti": a receipt and a write-off of the MT and period.</summary>
    <Fact>
    Public Sub RekapitulacijaSviDokumentiListsTheDocumentsOfEveryKind()
        NovaBaza()
        ' Both documents use warehouse 'T', matching the rbTrgovina choice below.
        Izvrsi("INSERT INTO PrimkeG (MT, Godina, BrojPrimke, Datum, PartnerID, Zakljuceno, Storno, VrstaSkladista) SELECT 1, 2026, 5, '2026-03-02 10:00:00', ID, 1, 0, 'T' FROM Adresar WHERE NazivTvrtke = 'DOB A'")
        Izvrsi("INSERT INTO PrimkeS (IDGlave, Kolicina, IDArtikla, BrStavke, NC, MPC) SELECT MAX(ID), 2, " & Artikl("S1") & ", 1, 3, 5 FROM PrimkeG")
        ' The write-off's Napomena appears in the name column. Uk follows the retail price: the
        ' receipt is 2 × 5 = 10 (not 2 × 3), and the write-off is 1 × 2 = 2.
        Izvrsi("INSERT INTO OtpisG (MT, Godina, BrojOtpisa, Datum, Napomena, Zakljuceno, Storno, VrstaSkladista) VALUES (1, 2026, 6, '2026-03-03 10:00:00', 'LOM', 1, 0, 'T')")
        Izvrsi("INSERT INTO OtpisS (IDGlave, Kolicina, IDArtikla, BrStavke, NC, MPC) SELECT MAX(ID), 1, " & Artikl("S2") & ", 1, 1, 2 FROM OtpisG")
        ' This April write-off lies outside the period and must not appear.
        Izvrsi("INSERT INTO OtpisG (MT, Godina, BrojOtpisa, Datum, Napomena, Zakljuceno, Storno, VrstaSkladista) VALUES (1, 2026, 7, '2026-04-03 10:00:00', 'TRAVANJ', 1, 0, 'T')")

        Using rekapitulacija As New frmRekapitulacijaDokumenata
            rekapitulacija.Show()
            rekapitulacija.rbTrgovina.Checked = True
            rekapitulacija.rbSviDokumenti.Checked = True
            rekapitulacija.cboMT.SelectedValue = 1L
            rekapitulacija.dtpDatumOd.Value = Ozujak
            rekapitulacija.dtpDatumDo.Value = KrajOzujka
            rekapitulacija.btnPrikazi.PerformClick()
            Dim dt As DataTable = CType(rekapitulacija.dgvRekapitulacija.DataSource, DataTable)
            Assert.Equal({"5 DOB A 10", "6 LOM 2"}, dt.Rows.Cast(Of DataRow).Select(Function(r) r("Broj") & " " & r("NazivTvrtke") & " " & Format(r("Uk"), "0")).ToArray())
        End Using
    End Sub

    ''' <summary>Pregledi > Prodaja > Korištenje konzumacije: the hotel's rooms are listed, and one room filters the consumption.</summary>
    <Fact>
    Public Sub KoristenjeKonzumacijeListsTheRoomsAndFiltersByOne()
        NovaBaza()
        ' The column UpdateBaze adds.
        Izvrsi("ALTER TABLE H_Glava ADD HotelRezervacijaID bigint NOT NULL DEFAULT (0)")
        ' Two rooms, each with one consumption header and line. Choosing room 2 must leave only
        ' VODA.
        Izvrsi("INSERT INTO Hotel_Smjestaj (ID, Oznaka) VALUES (1, '101'), (2, '102')")
        Izvrsi("INSERT INTO H_Glava (ID, MT, Kasa, Datum, IDSobe, NazivSobe) VALUES (1, 1, 1, '2026-03-02 12:00:00', 1, '101'), (2, 1, 1, '2026-03-03 12:00:00', 2, '102')")
        Izvrsi("INSERT INTO H_Stavke (ID, BrStavke, NazivArtikla, Kolicina, MPC, Iznos) VALUES (1, 1, 'SOK', 1, 5, 5), (2, 1, 'VODA', 2, 3, 6)")

        Using konzumacija As New frmPregledKonzumacija
            konzumacija.Show()
            Dim sobe As DataTable = CType(konzumacija.cboSobe.DataSource, DataTable)
            ' The room list is checked without rows of IDSobe 0, so any extra entry with that ID
            ' does not break the comparison.
            Assert.Equal({"101", "102"}, sobe.Rows.Cast(Of DataRow).Where(Function(r) CInt(r("IDSobe")) <> 0).Select(Function(r) CStr(r("NazivSobe"))).ToArray())
            ' MT 0 means no MT filter. rbNeNaplaceno picks consumption not yet charged, which
            ' these headers are.
            konzumacija.cboMT.SelectedValue = 0L
            konzumacija.cboSobe.SelectedValue = 2
            konzumacija.rbNeNaplaceno.Checked = True
            konzumacija.dtpDatumOd.Value = Ozujak
            konzumacija.dtpDatumDo.Value = KrajOzujka
            konzumacija.btnPrikazi.PerformClick()
            Dim dt As DataTable = CType(konzumacija.dgvPregledKonzumacija.DataSource, DataTable)
            Assert.Equal({"VODA"}, dt.Rows.Cast(Of DataRow).Select(Function(r) CStr(r("NazivArtikla"))).ToArray())
        End Using
    End Sub

    <Fact>
    Public Sub B2BPodaciFailsWhenTheB2BServiceCannotBeReached()
        ' No B2B service is reachable from the test run, so any exception counts as the expected
        ' outcome.
        Assert.ThrowsAny(Of Exception)(Function() frm_b2b_podaci.Dokumenti("12345678901", 0))
    End Sub

    ''' <summary>Pregledi > Prodaja detaljno: every MT gets a row with its own rates, and a receipt paid in two ways counts its taxes once.</summary>
    <Fact>
    Public Sub PregledRealizacijeDetaljnoGivesEachMTItsRatesAndCountsTheTaxesOfAReceiptOnce()
        NovaBaza()
        ' MT 1 has rates 3 and 5, and MT 2 only a first rate of 4. Each MT must still get its own
        ' row, with zeros where it had no sales.
        Izvrsi("INSERT INTO MTPP (MT, PPID, Stopa) VALUES (1, 1, 3), (1, 2, 5), (2, 1, 4)")
        Racun(1, "2026-03-02 12:00:00", "S1", 2, 5, 1)
        ' The receipt of 10 is split into payments of 6 and 4. The taxes (VAT base 8, tax 2, and
        ' the extra 3% on base 8) must be counted once, not once per payment row, which would give
        ' 16 and 4.
        Izvrsi("UPDATE MPRPlacanja SET Iznos = 6")
        Izvrsi("INSERT INTO MPRPlacanja (ID, IDPlacanja, Iznos, Datum) SELECT MAX(ID), 2, 4, '2026-03-02 12:00:00' FROM MPRGlava")
        Izvrsi("INSERT INTO MprPorezi (ID, BrStavke, VrstaPoreza, PorezID, Stopa, Osnovica, IznosPoreza) SELECT MAX(ID), 1, 0, 1, 25, 8, 2 FROM MPRGlava")
        Izvrsi("INSERT INTO MprPorezi (ID, BrStavke, VrstaPoreza, PorezID, Stopa, Osnovica, IznosPoreza) SELECT MAX(ID), 1, 1, 1, 3, 8, 0.24 FROM MPRGlava")

        Using pregled As New frmPregledRealizacije_Detaljno
            pregled.Show()
            pregled.cboMT.SelectedValue = 0L
            pregled.dtpDatumOd.Value = Ozujak
            pregled.dtpDatumDo.Value = KrajOzujka
            pregled.btnPrikazi.PerformClick()
            Dim dt As DataTable = CType(pregled.DataGridView1.DataSource, DataTable)
            ' The expected rows are MT 1 with rates 3 and 5, gross 10, base 8, VAT 2 and base 8
            ' for the first rate, and MT 2 with rate 4 and zeros.
            Assert.Equal({"1 3 5 10 8 2 8", "2 4 0 0 0 0 0"}, dt.Rows.Cast(Of DataRow).Select(Function(r) String.Join(" ", {r("MT"), r("StopaPP1"), r("StopaPP2"), r("Brutto"), r("OsnPDV25"), r("PDV25"), r("OsnovicaPP1")}.Select(Function(v) Format(v, "0.##")))).ToArray())
        End Using
    End Sub

    ''' <summary>Pregledi > Promet po vrstama plaćanja, printed after Prikaži: the report lists the totals per payment type and its per-day subreport the days.</summary>
    <Fact>
    Public Sub PregledFin2PrintsTheTotalsWithTheDaysInTheirSubreport()
        NovaBaza()
        Racun(1, "2026-03-02 12:00:00", "S1", 2, 5, 1)
        Racun(1, "2026-03-03 12:00:00", "S2", 1, 3, 1)

        Using pregled As New frmPregledFin2
            pregled.Show()
            pregled.cboMT.SelectedValue = 0L
            pregled.dtpOd.Value = Ozujak
            pregled.dtpDo.Value = KrajOzujka
            pregled.btnPrikazi.PerformClick()
            ' Printing opens the shared frmCR instance. Ishod.ToString() serves as the failure
            ' message for the first assertion. The report is read before the form is closed.
            Dim ishod As Ishod = Ishod.Prati(Sub() pregled.btnIspis.PerformClick())
            Dim ispis = CType(SmartOffice.My.MyProject.Forms.frmCR.CrystalReportViewer1.ReportSource, CrystalDecisions.CrystalReports.Engine.ReportDocument)
            SmartOffice.My.MyProject.Forms.frmCR.Close()
            ' The daily breakdown belongs only in the subreport: the main table must not carry a
            ' Datum column, while subrptFinPoDanima must.
            Assert.False(ispis.Tables(0).Columns.Contains("Datum"), ishod.ToString())
            Assert.True(ispis.Subreports("subrptFinPoDanima").Tables(0).Columns.Contains("Datum"))
        End Using
    End Sub

    ''' <summary>Pregledi > Prodaja po satima, both hours 08:00: a sale at 08:00 counts in the day it opens, not also in the day before.</summary>
    <Fact>
    Public Sub PregledPrometaPoSatimaCountsASaleOnTheDaysBoundaryOnce()
        NovaBaza()
        ' The single sale is exactly at 08:00 on 2 March, the boundary between the 1 March and 2
        ' March days when both hours are 08:00.
        Racun(1, "2026-03-02 08:00:00", "S1", 2, 5, 1)

        Using pregled As New frmPregledPrometaPoSatima1
            pregled.Show()
            pregled.cboMT.SelectedValue = 1L
            pregled.dtpDatumOd.Value = Ozujak
            pregled.dtpDatumDo.Value = New Date(2026, 3, 2)
            pregled.dtpDatumOdSat1.Value = New Date(2026, 3, 1, 8, 0, 0)
            pregled.dtpDatumOdSat2.Value = New Date(2026, 3, 1, 8, 0, 0)
            pregled.btnPrikazi.PerformClick()
            Dim dt As DataTable = CType(pregled.dgvPregledPoSatima1.DataSource, DataTable)
            ' Two rows are expected, 1 March with 0 and 2 March with 10 (2 × 5), so the boundary
            ' sale belongs only to the day it opens.
            Assert.Equal({"0", "10"}, dt.Rows.Cast(Of DataRow).Select(Function(r) Format(r("Iznos"), "0")).ToArray())
        End Using
    End Sub

    ''' <summary>Pregledi > Promet po naplatnim mjestima, hotel: the reception's payments stand in one row, whatever the number of MTs.</summary>
    <Fact>
    Public Sub PregledPrometaPoNaplatnimMjestimaGivesTheReceptionOneRow()
        NovaBaza()
        ' The column UpdateBaze adds.
        Izvrsi("ALTER TABLE H_Glava ADD HotelRezervacijaID bigint NOT NULL DEFAULT (0)")
        ' The header has MT 0, register 99999999 and a reservation ID, with one payment of 50.
        ' Ticking chkHotel must list it as a single "Recepcija" row.
        Izvrsi("INSERT INTO H_Glava (ID, MT, Kasa, Datum, HotelRezervacijaID) VALUES (1, 0, 99999999, '2026-03-02 12:00:00', 7)")
        Izvrsi("INSERT INTO H_Placanja (ID, IDPlacanja, Iznos) VALUES (1, 1, 50)")

        Using pregled As New frmPregledPrometaPoNaplatnimMjestima
            pregled.Show()
            pregled.chkHotel.Checked = True
            pregled.dtpOd.Value = Ozujak
            pregled.dtpDo.Value = KrajOzujka
            pregled.btnPrikazi.PerformClick()
            Dim dt As DataTable = CType(pregled.dg1.DataSource, DataTable)
            Assert.Equal({"Recepcija 50"}, dt.Rows.Cast(Of DataRow).Select(Function(r) r("NazivBrivovik") & " " & Format(r("Ukupno"), "0")).ToArray())
        End Using
    End Sub

    ''' <summary>Pregledi > Robno-materijalni pregled of open receipts without representation: a receipt paid in two ways counts its line once, at its price per piece.</summary>
    <Fact>
    Public Sub PregledRealizacijeRobnoCountsAnOpenReceiptPaidInTwoWaysOnce()
        NovaBaza()
        ' An open bill (RacuniG, not MPRGlava) with 2 S1 at 10, paid 12 + 8. The expected row has
        ' quantity 2, total 20 and an average price of 10, where joining the two payment rows
        ' would have doubled quantity and total.
        Izvrsi("INSERT INTO RacuniG (Datum, MT, Kasa) VALUES ('2026-03-02 12:00:00', 1, 1)")
        Izvrsi("INSERT INTO RacuniS (ID, Kolicina, IDArtikla, BrStavke, MPC, NazivArtikla) SELECT MAX(ID), 2, " & Artikl("S1") & ", 1, 10, 'S1' FROM RacuniG")
        Izvrsi("INSERT INTO RacuniPorezi (ID, BrStavke, VrstaPoreza, PorezID, Stopa) SELECT MAX(ID), 1, 0, 1, 25 FROM RacuniG")
        Izvrsi("INSERT INTO RacuniP (ID, IDPlacanja, Iznos) SELECT MAX(ID), 1, 12 FROM RacuniG UNION ALL SELECT MAX(ID), 2, 8 FROM RacuniG")

        Using pregled As New frmPregledRealizacijeRobno
            pregled.Show()
            pregled.rbNezakljuceni.Checked = True
            pregled.rbBezRep.Checked = True
            pregled.dtpDatumOd.Value = Ozujak
            pregled.dtpDatumDo.Value = KrajOzujka
            pregled.btnPrikazi.PerformClick()
            Dim dt As DataTable = CType(pregled.dgvPregledRobno.DataSource, DataTable)
            Assert.Equal({"2 20 10"}, dt.Rows.Cast(Of DataRow).Select(Function(r) String.Join(" ", {r("Kolicina"), r("MPC"), r("ProsProdaja")}.Select(Function(v) Format(v, "0.##")))).ToArray())
        End Using
    End Sub

    ''' <summary>Pregledi > Prodaja nezaključena, printed after Prikaži: a bill paid in two ways counts its taxes once.</summary>
    <Fact>
    Public Sub PregledFinancijskiTMPCountsTheTaxesOfABillPaidInTwoWaysOnce()
        NovaBaza()
        ' The bill has no lines, only two payments and one tax row of base 8 and tax 2. The
        ' printed tax subreport must show that tax row once.
        Izvrsi("INSERT INTO RacuniG (MT, Kasa, Datum) VALUES (1, 1, '2026-03-02 12:00:00')")
        Izvrsi("INSERT INTO RacuniP (ID, IDPlacanja, Iznos) SELECT MAX(ID), 1, 6 FROM RacuniG")
        Izvrsi("INSERT INTO RacuniP (ID, IDPlacanja, Iznos) SELECT MAX(ID), 2, 4 FROM RacuniG")
        Izvrsi("INSERT INTO RacuniPorezi (ID, Stopa, Osnovica, IznosPoreza) SELECT MAX(ID), 25, 8, 2 FROM RacuniG")

        Using pregled As New frmPregledFinancijskiTMP
            pregled.Show()
            pregled.cboMT.SelectedValue = 0L
            pregled.dtpOd.Value = Ozujak
            pregled.dtpDo.Value = KrajOzujka
            pregled.btnPrikazi.PerformClick()
            ' Ishod.Prati wraps the print click so a dialog it raises does not stop the test. The
            ' report is then read from frmCR.
            Ishod.Prati(Sub() pregled.btnIspis.PerformClick())
            Dim ispis = CType(SmartOffice.My.MyProject.Forms.frmCR.CrystalReportViewer1.ReportSource, CrystalDecisions.CrystalReports.Engine.ReportDocument)
            SmartOffice.My.MyProject.Forms.frmCR.Close()
            Dim porezi As DataTable = ispis.Subreports("rptFinMPRZakljuceno").Tables(0)
            Assert.Equal({"25 8 2"}, porezi.Rows.Cast(Of DataRow).Select(Function(r) String.Join(" ", {r("Stopa"), r("Osnovica"), r("IznosPoreza")}.Select(Function(v) Format(v, "0.##")))).ToArray())
        End Using
    End Sub

    ''' <summary>Pregledi > Kalkulacije po artiklu: all cost centres list the calculations of every cost centre.</summary>
    <Fact>
    Public Sub KalkulacijePoArtikluForAllCostCentresListsEachCostCentresCalculations()
        NovaBaza()
        ' The only calculation is in MT 2. With MT 0 (all) and year 2026, the grid is expected to
        ' show exactly that one row.
        Izvrsi("INSERT INTO KalkulacijeG (MT, Godina, Broj, Datum, Zakljuceno, Storno, DatumZaklj) VALUES (2, 2026, 4, '2026-03-02', 1, 0, '2026-03-02')")
        Izvrsi("INSERT INTO KalkulacijeS (ID, IDArtikla) SELECT MAX(ID), " & Artikl("S1") & " FROM KalkulacijeG")

        Using pregled As New frmPregledKalkulacijaPoArtiklu
            pregled.Show()
            pregled.cboMT.SelectedValue = 0L
            pregled.nudGodina.Value = 2026
            pregled.nudIDArtikla.Value = Artikl("S1")
            pregled.btnPrikazi.PerformClick()
            Assert.Equal(1, pregled.dgvPregled.RowCount)
        End Using
    End Sub

    ''' <summary>Pregledi > Robno materijalni pregled without representation, at one VAT rate: a receipt paid in two ways counts its lines once, and only its lines of that rate.</summary>
    <Fact>
    Public Sub RobnoMaterijalniPregledCountsALineOnceAndOnlyAtTheChosenRate()
        NovaBaza()
        ' S1 (2 × 5 = 10) is taxed at 25 with PorezID 1, and S2 (1 × 3) at 13 with PorezID 2. The
        ' receipt is paid 6 + 7.
        Racun(1, "2026-03-02 12:00:00", "S1", 2, 5, 1)
        Izvrsi("INSERT INTO MPRStavke (ID, Kolicina, IDArtikla, BrStavke, MPC, Iznos, NazivArtikla) SELECT MAX(ID), 1, " & Artikl("S2") & ", 2, 3, 3, 'S2' FROM MPRGlava")
        Izvrsi("UPDATE MPRPlacanja SET Iznos = 6")
        Izvrsi("INSERT INTO MPRPlacanja (ID, IDPlacanja, Iznos, Datum) SELECT MAX(ID), 2, 7, '2026-03-02 12:00:00' FROM MPRGlava")
        Izvrsi("INSERT INTO MprPorezi (ID, BrStavke, VrstaPoreza, PorezID, Stopa, Osnovica, IznosPoreza) SELECT MAX(ID), 1, 0, 1, 25, 8, 2 FROM MPRGlava")
        Izvrsi("INSERT INTO MprPorezi (ID, BrStavke, VrstaPoreza, PorezID, Stopa, Osnovica, IznosPoreza) SELECT MAX(ID), 2, 0, 2, 13, 2.65, 0.35 FROM MPRGlava")

        Using pregled As New frmPregledRealizacijeRobno
            pregled.Show()
            pregled.dtpDatumOd.Value = Ozujak
            pregled.dtpDatumDo.Value = KrajOzujka
            pregled.rbBezRep.Checked = True
            ' The VAT combo is set to the row of its own data source whose ID is 1, so the
            ' selected value has the type the combo expects.
            pregled.cboPDV.SelectedValue = CType(pregled.cboPDV.DataSource, DataTable).Select("ID = 1")(0)("ID")
            pregled.btnPrikazi.PerformClick()
            Dim dt As DataTable = CType(pregled.dgvPregledRobno.DataSource, DataTable)
            ' Only the S1 line matches the chosen rate, once despite the two payments, giving 2
            ' pieces and 10. The total box must agree.
            Assert.Equal({"2 10"}, dt.Rows.Cast(Of DataRow).Select(Function(r) Format(r("Kolicina"), "0.##") & " " & Format(r("MPC"), "0.##")).ToArray())
            Assert.Equal(10D, pregled.nudUkupno.Value)
        End Using
    End Sub

    ''' <summary>Pregledi > Korištenje reprezentacije: a receipt paid with two representation rows of one card counts its articles once.</summary>
    <Fact>
    Public Sub KoristenjeReprezentacijeCountsTheArticlesOfAReceiptPaidInTwoRowsOnce()
        NovaBaza()
        ' A payment type 3 with Vrsta 2 and card K1 are added so the receipt can be paid by that
        ' type. Both payment rows (6 and 4) carry Sifra K1.
        Izvrsi("INSERT INTO VrstePlacanja (ID, Naziv, Vrsta, Aktivno) VALUES (3, 'REPKA', 2, 1)")
        Izvrsi("INSERT INTO RepkaKartice (Sifra, Ime) VALUES ('K1', 'IVO')")
        Racun(1, "2026-03-02 12:00:00", "S1", 2, 5, 3)
        Izvrsi("UPDATE MPRPlacanja SET Iznos = 6, Sifra = 'K1'")
        Izvrsi("INSERT INTO MPRPlacanja (ID, IDPlacanja, Iznos, Datum, Sifra) SELECT MAX(ID), 3, 4, '2026-03-02 12:00:00', 'K1' FROM MPRGlava")

        Using repka As New frmPregledRepke
            repka.Show()
            repka.cboMT.SelectedValue = 1L
            repka.cboVrstaRepke.SelectedValue = 3
            repka.dtpDatumOd.Value = Ozujak
            repka.dtpDatumDo.Value = KrajOzujka
            repka.btnPrikazi.PerformClick()
            repka.dgvRepka.Rows(0).Selected = True
            ' OnClick is Protected, so it is invoked through reflection on the grid with its first
            ' row selected, which fills dgvRepkaStavke with that card's items.
            GetType(Control).GetMethod("OnClick", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(repka.dgvRepka, {EventArgs.Empty})
            Dim dt As DataTable = CType(repka.dgvRepkaStavke.DataSource, DataTable)
            Assert.Equal({"S1 2 10"}, dt.Rows.Cast(Of DataRow).Select(Function(r) r("Naziv artikla") & " " & Format(r("Količina"), "0.##") & " " & Format(r("MPC"), "0.##")).ToArray())
        End Using
    End Sub

    ''' <summary>Grafički pregled prodaje po satima for all cost centres: an hour adds up the sales of every MT.</summary>
    <Fact>
    Public Sub PregledPoSatimaGrafickiAddsUpAllMTsInAnHour()
        NovaBaza()
        Racun(1, "2026-03-02 12:00:00", "S1", 2, 5, 1)
        Racun(2, "2026-03-03 12:00:00", "S2", 4, 3, 1)
        ' Both receipts get the hour 12:15 in Sat, so with all MTs chosen the sales of both land
        ' in one hour.
        Izvrsi("UPDATE MPRGlava SET Sat = '12:15:00'")

        Using pregled As New frmPregledPoSatimaGraficki
            pregled.Show()
            pregled.cboMT.SelectedValue = 0L
            pregled.rbPromet.Checked = True
            pregled.dtpOd.Value = Ozujak
            pregled.dtpDo.Value = KrajOzujka
            pregled.btnPrikazi.PerformClick()
            Dim dt As DataTable = CType(pregled.Chart1.DataSource, DataTable)
            ' Row 12 of the chart data is expected to hold hour 12, adding up MT 1's 10 and MT 2's
            ' 4 × 3 = 12 into 22.
            Assert.Equal(22D, CDec(dt.Rows(12)("Iznos")))
        End Using
    End Sub

    ''' <summary>Obračun blagajne (BiH) for one register: a Z closed after midnight gives each of its days the taxes of that day's receipts only.</summary>
    <Fact>
    Public Sub ObracunBlagajneBIHGivesEachDayOfAZItsOwnTaxes()
        NovaBaza()
        ' Register 1 of MT 1 must exist for cboKasa to offer it.
        Izvrsi("INSERT INTO Brivovik (BrBrivovik, NazivBrivovik, MT) VALUES (1, 'KASA 1', 1)")
        ' The first receipt is at 23:00 on 2 March (tax 2 on base 8), the second at 01:00 on 3
        ' March (tax 1 on base 2). The later update puts both into Z 7.
        Racun(1, "2026-03-02 23:00:00", "S1", 2, 5, 1)
        Izvrsi("INSERT INTO MprPorezi (ID, BrStavke, VrstaPoreza, Stopa, Osnovica, IznosPoreza) SELECT MAX(ID), 1, 0, 17, 8, 2 FROM MPRGlava")
        Racun(1, "2026-03-03 01:00:00", "S2", 1, 3, 1)
        Izvrsi("INSERT INTO MprPorezi (ID, BrStavke, VrstaPoreza, Stopa, Osnovica, IznosPoreza) SELECT MAX(ID), 1, 0, 17, 2, 1 FROM MPRGlava")
        Izvrsi("UPDATE MPRGlava SET Z = 7")

        Using pregled As New frmPregledObracunaBlagajne_BIH
            pregled.Show()
            pregled.rbSrepkom.Checked = True
            pregled.cboKasa.SelectedValue = 1
            pregled.dtpDatumOd.Value = Ozujak
            pregled.dtpDatumDo.Value = KrajOzujka
            pregled.btnPrikazi.PerformClick()
            Dim dt As DataTable = CType(pregled.dgvPregledObracunaBlagajne.DataSource, DataTable)
            ' The rows split by day: 10 with base 8 and tax 2, then 3 with base 2 and tax 1.
            ' Neither day takes the other's taxes although they share a Z.
            Assert.Equal({"10 8 2", "3 2 1"}, dt.Rows.Cast(Of DataRow).Select(Function(r) String.Join(" ", {r("Iznos"), r("OsnPDV17"), r("PDV17")}.Select(Function(v) Format(v, "0.##")))).ToArray())
        End Using
    End Sub

    ''' <summary>Obračun blagajne analitika for one register without representation: each day of a Z closed after midnight gets its own figures, and a receipt paid in two rows counts its tax-exempt lines once.</summary>
    <Fact>
    Public Sub ObracunBlagajneAnalGivesEachDayOfAZItsOwnFigures()
        NovaBaza()
        Izvrsi("INSERT INTO Brivovik (BrBrivovik, NazivBrivovik, MT) VALUES (1, 'KASA 1', 1)")
        Racun(1, "2026-03-02 23:00:00", "S1", 2, 5, 1)
        ' This runs before the second receipt exists, so only the first header is marked
        ' tax-exempt. The zero-amount payment added next gives it two payment rows.
        Izvrsi("UPDATE MPRGlava SET BezPoreza = 1")
        Izvrsi("INSERT INTO MPRPlacanja (ID, IDPlacanja, Iznos, Datum) SELECT MAX(ID), 2, 0, '2026-03-02 23:00:00' FROM MPRGlava")
        Izvrsi("INSERT INTO MprPorezi (ID, BrStavke, VrstaPoreza, Stopa, Osnovica, IznosPoreza) SELECT MAX(ID), 1, 0, 25, 8, 2 FROM MPRGlava")
        Racun(1, "2026-03-03 01:00:00", "S2", 1, 3, 1)
        Izvrsi("INSERT INTO MprPorezi (ID, BrStavke, VrstaPoreza, Stopa, Osnovica, IznosPoreza) SELECT MAX(ID), 1, 0, 25, 2, 1 FROM MPRGlava")
        Izvrsi("UPDATE MPRGlava SET Z = 7")

        Using pregled As New frmPregledObracunaBlagajne_anal
            pregled.Show()
            pregled.rbBezRepke.Checked = True
            pregled.cboMT.SelectedValue = 1L
            pregled.cboKasa.SelectedValue = 1
            pregled.dtpDatumOd.Value = Ozujak
            pregled.dtpDatumDo.Value = KrajOzujka
            pregled.btnPrikazi.PerformClick()
            Dim dt As DataTable = CType(pregled.dgvPregledObracunaBlagajne.DataSource, DataTable)
            ' Day 1 shows 8 under BezPoreza, not 16, so the two payment rows do not double the
            ' exempt lines. Day 2 shows 0 because its receipt was never marked.
            Assert.Equal({"10 8 2 8", "3 2 1 0"}, dt.Rows.Cast(Of DataRow).Select(Function(r) String.Join(" ", {r("Iznos"), r("OsnPDV25"), r("PDV25"), r("BezPoreza")}.Select(Function(v) Format(v, "0.##")))).ToArray())
        End Using
    End Sub

    ''' <summary>Pregled zaliha po vrstama dokumenata for retail goods: the sales of the period take stock away, so their column is negative like the other outgoing columns.</summary>
    <Fact>
    Public Sub PregledZalihaPoVrstamaDokumenataCountsRetailSalesAsOutgoing()
        NovaBaza()
        Racun(1, "2026-03-02 12:00:00", "S1", 2, 5, 1)
        ' Vrsta 9 is set on every line, which is only the S1 line here.
        Izvrsi("UPDATE MPRStavke SET Vrsta = 9")

        ' XtraMessageBox.DialogShown is a Shared event, so the handler closes any message box the
        ' screen raises and stops it from blocking. The Finally removes it so other tests do not
        ' inherit it.
        Dim zatvori As EventHandler = Sub(dlg, ev) CType(dlg, Form).Close()
        AddHandler DevExpress.XtraEditors.XtraMessageBox.DialogShown, zatvori
        Try
            Using pregled As New frmPregledZalihaFinancijskiPoVrstamaDokumenata
                pregled.Show()
                pregled.rbTrgovina.Checked = True
                pregled.cboMT.SelectedValue = 1L
                pregled.dtpDatumOd.Value = Ozujak
                pregled.dtpDatum.Value = KrajOzujka
                pregled.btnPrikazi.PerformClick()
                Dim dt As DataTable = CType(pregled.dgvPregledZalihaFin.DataSource, DataTable)
                ' The sale of 2 × 5 is expected as -10 in the Racuni column, like the other
                ' outgoing columns.
                Assert.Equal(-10D, CDec(dt.Rows(0)("Racuni")))
            End Using
        Finally
            RemoveHandler DevExpress.XtraEditors.XtraMessageBox.DialogShown, zatvori
        End Try
    End Sub

    ''' <summary>Rekapitulacija dokumenata, catering, incoming transfers of MT 1: a transfer from MT 2 is filed under MT 1, the receiving place, and named after MT 2.</summary>
    <Fact>
    Public Sub RekapitulacijaIncomingCateringTransferIsFiledUnderTheReceivingPlace()
        NovaBaza()
        ' Otpremno 2 and Dopremno 1 make this an incoming transfer of MT 1. The value 10 comes
        ' from 2 × VPCInterna 5, not 2 × NC 3.
        Izvrsi("INSERT INTO MedjusklG (Otpremno, Dopremno, Godina, RBMedjuskl, Datum, Ulaz, Napomena, Zakljuceno, Storno, VrstaSkladista) VALUES (2, 1, 2026, 9, '2026-03-04 10:00:00', 1, 'ULAZ', 1, 0, 'U')")
        Izvrsi("INSERT INTO MedjusklS (IDGlave, BrStavke, IDArtikla, Kolicina, NC, VPCInterna) SELECT MAX(ID), 1, " & Artikl("S1") & ", 2, 3, 5 FROM MedjusklG")

        Using rekapitulacija As New frmRekapitulacijaDokumenata
            rekapitulacija.Show()
            rekapitulacija.rbUgostiteljstvo.Checked = True
            rekapitulacija.cboMT.SelectedValue = 1L
            rekapitulacija.rbMedjusklU.Checked = True
            rekapitulacija.dtpDatumOd.Value = Ozujak
            rekapitulacija.dtpDatumDo.Value = KrajOzujka
            rekapitulacija.btnPrikazi.PerformClick()
            Dim dt As DataTable = CType(rekapitulacija.dgvRekapitulacija.DataSource, DataTable)
            ' The row is filed under MT 1 with number 9 and is named after the sending MT,
            ' followed by its note.
            Assert.Equal({"1 9 MT 2 ( ULAZ ) 10"}, dt.Rows.Cast(Of DataRow).Select(Function(r) r("MT") & " " & r("Broj") & " " & r("NazivTvrtke") & " " & Format(r("Uk"), "0")).ToArray())
        End Using
    End Sub

    ''' <summary>Raw receipt header of an R-2 invoice to a customer on a 48-character printer: the legal note is printed whole, its tail on a second line.</summary>
    <Fact>
    Public Sub RawR2InvoiceHeaderOnA48CharacterPrinterKeepsTheWholeLegalNote()
        NovaBaza()
        Izvrsi("INSERT INTO Adresar (NazivTvrtke, Kupac) VALUES ('KUPAC D', 1)")
        ' The header routine and its settings are private members of modPOSIspisi, so they are
        ' reached through reflection. The three fields and mR12 are saved first and restored in
        ' the Finally, because they are module-wide state shared with every other test.
        Dim modul As Type = GetType(modPOSIspisi)
        Dim privatno = Reflection.BindingFlags.Static Or Reflection.BindingFlags.NonPublic
        Dim polja = {"mRawIspis", "myPrinter", "Prije_01072013"}
        Dim stare = polja.Select(Function(ime) modul.GetField(ime, privatno).GetValue(Nothing)).ToArray()
        Dim staraR12 As Integer = modSmartOffice.mR12
        Try
            ' Raw printing is on, the printer has 48 characters per line, and the third field is
            ' False. mR12 = 2 selects the R-2 path.
            Dim nove As Object() = {True, New modPOSIspisi.ESC_Sekvence With {.ZnakovaUredu = 48}, False}
            For i As Integer = 0 To 2
                modul.GetField(polja(i), privatno).SetValue(Nothing, nove(i))
            Next
            modSmartOffice.mR12 = 2
            ' ZaglavljeR1_virman takes the customer's Adresar ID and 1L. The header text is
            ' expected to contain the end of the legal note, which only appears if the wrapped
            ' tail is kept.
            Dim zaglavlje = CStr(modul.GetMethod("ZaglavljeR1_virman", privatno).Invoke(Nothing, {Id("SELECT ID FROM Adresar WHERE NazivTvrtke = 'KUPAC D'"), 1L}))
            Assert.Contains("Pravilnika o PDV-u", zaglavlje)
        Finally
            For i As Integer = 0 To 2
                modul.GetField(polja(i), privatno).SetValue(Nothing, stare(i))
            Next
            modSmartOffice.mR12 = staraR12
        End Try
    End Sub

    ''' <summary>URE/IRE with no cost centre chosen (all of them): a payment added to an invoice of MT 2 is kept under MT 2 and paid on that invoice.</summary>
    <Fact>
    Public Sub PregledUraIraForAllCostCentresPaysTheInvoiceUnderItsOwnMT()
        NovaBaza()
        ' Placanja gets a VrstaDokumenta column before the screen opens. The only invoice belongs
        ' to MT 2, document kind 4, amount 100.
        Izvrsi("ALTER TABLE Placanja ADD VrstaDokumenta int NOT NULL DEFAULT 0")
        Izvrsi("INSERT INTO UreIre (MT, Godina, VrstaDokumenta, Ura, Broj, Partner, Datum, Dospijece, Iznos) SELECT 2, 2026, 4, 1, 7, ID, '2026-03-02', '2026-03-02', 100 FROM Adresar WHERE NazivTvrtke = 'DOB A'")
        ' SaveSetting stores DefMT as "0" in the program's registry settings, so the screen starts
        ' with no MT chosen.
        SaveSetting("Bratenex", "OM", "DefMT", "0")
        Using pregled As New frmPregledUraIra
            pregled.Show()
            pregled.rbUlazni.Checked = True
            pregled.dtpOd.Value = Ozujak
            pregled.dtpDo.Value = KrajOzujka
            pregled.btnPrikaz.PerformClick()
            pregled.dgvFrmMain.Rows(0).Selected = True
            ' OnClick is Protected, so it is invoked through reflection on the selected first row
            ' to load that invoice before a payment of 40 is entered.
            GetType(Control).GetMethod("OnClick", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(pregled.dgvFrmMain, {EventArgs.Empty})
            pregled.nudIznosPlacanja.Value = 40
            Dim ishod As Ishod = Ishod.Prati(Sub() pregled.btnNovoPlacanje.PerformClick())
            ' Both facts are checked together: the invoice's Placeno becomes 40 and the new
            ' payment row carries the invoice's MT 2 rather than the empty choice. The Ishod text
            ' explains a failure.
            Assert.True(40L = Id("SELECT Placeno FROM UreIre") AndAlso 2L = Id("SELECT MT FROM Placanja"), ishod.ToString())
        End Using
    End Sub

    ''' <summary>Prodaja menu artikala for the cost-centre groups entry: the sales of the cost centres ticked in the picker are shown.</summary>
    <Fact>
    Public Sub ProdajaMenuArtikalaForTheGroupsEntryShowsTheTickedCostCentres()
        NovaBaza()
        ' A menu article (Vrsta 4) is sold once in MT 2 for 10. With MT 0 the screen opens the MT
        ' picker, the shared frmFindMT instance.
        Izvrsi("INSERT INTO Artikli (Naziv, Vrsta, Aktivan, Sifra, Odjel) VALUES ('MENU', 4, 1, 'M1', 1)")
        Racun(2, "2026-03-02 12:00:00", "M1", 1, 10, 1)
        Dim izbor = SmartOffice.My.MyProject.Forms.frmFindMT
        Using pregled As New frmPregledProdajeMenuArtikala, sat As New Timer With {.Interval = 50}
            ' The click blocks while the picker is open, so the timer, ticking every 50 ms, waits
            ' until the picker is visible, stops itself, ticks every MT and confirms. The timer
            ' must be started before the click.
            AddHandler sat.Tick, Sub()
                                     If Not izbor.Visible Then Return
                                     sat.Stop()
                                     izbor.chkOznaciSve.Checked = True
                                     izbor.btnOdaberi.PerformClick()
                                 End Sub
            pregled.Show()
            pregled.cboMT.SelectedValue = 0L
            pregled.dtpDatumOd.Value = Ozujak
            pregled.dtpDatumDo.Value = KrajOzujka
            sat.Start()
            pregled.btnPrikazi.PerformClick()
            ' With all MTs ticked, MT 2's menu sale gives one grid row.
            Assert.Equal(1, pregled.dgv.RowCount)
        End Using
    End Sub

End Class
