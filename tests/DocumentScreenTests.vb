' Drives the program's document screens and batch routines against a new SQL Server catalog built
' from the schema script, then reads back the rows they leave. The plainer tests call a screen's
' Shared save or run method right after NovaBaza, and Izvrsi first adds whatever rows and columns
' that method needs. The other tests go through NaEkranu, which also runs UpdateBaze, opens
' today's fiscal day, sets the operator globals and shows the form. It then runs the job under
' Ishod.Prati, and the checks read the Poruke, Greske, Otvoreno and Forme of the result. Izvrsi
' runs on modSmartOffice.myConnection, which NovaBaza replaces for each test, so NovaBaza must run
' (directly or through NaEkranu) before any SQL helper.
Imports System.Data.SqlClient
Imports SmartOffice
Imports Xunit

''' <summary>
''' The documents and batch tools of the main window, each through its own save or run
''' code on a new database of the SQL Server stand-in made from the schema script. The columns and
''' tables that UpdateBaze adds for a real customer are added here as it adds them.
''' </summary>
<RestoresProgramGlobals>
Public Class DocumentScreenTests

    ''' <summary>
    ''' Finds the schema script by climbing from the test assembly's folder towards the root until
    ''' src\Baza\SmartOffice.sql exists below it, so the tests run from any output folder under the
    ''' source tree. CodeBase is read rather than Location because it names where the assembly was
    ''' loaded from, not a shadow copy a runner may have made.
    ''' </summary>
    Private Shared Function Skripta() As String
        Dim dir As String = IO.Path.GetDirectoryName(New Uri(GetType(DocumentScreenTests).Assembly.CodeBase).LocalPath)
        ' If no parent folder holds the script, GetDirectoryName of the root returns Nothing and
        ' the next Path.Combine throws ArgumentNullException, so a build outside the source tree
        ' fails here instead of looping forever.
        While Not IO.File.Exists(IO.Path.Combine(dir, "src", "Baza", "SmartOffice.sql"))
            dir = IO.Path.GetDirectoryName(dir)
        End While
        Return IO.Path.Combine(dir, "src", "Baza", "SmartOffice.sql")
    End Function

    ''' <summary>A new catalog with myConnection open on it (its VAT 1 is 25 %): two articles (S1, S2) with EANs.</summary>
    Private Shared Sub NovaBaza()
        ' TestDatabase.Start gives the connection string of a new catalog loaded from the script.
        ' Persist Security Info=True keeps the password in ConnectionString after Open, so any
        ' code that copies myConnection.ConnectionString to open a second connection can still log
        ' in.
        modSmartOffice.myConnection = New SqlConnection(TestDatabase.Start(Skripta()) & ";Persist Security Info=True")
        ' The connection is opened once and left open, and every Izvrsi call in the test runs on
        ' it. The next NovaBaza points the global at a new catalog.
        modSmartOffice.myConnection.Open()
        ' Both articles get Porez 1, the VAT of 25 % named in the summary above, so every VAT
        ' figure in the tests follows from it: 2.5 inside 12.5, 16.25 from 13, 27 on 108.
        Izvrsi("INSERT INTO Artikli (Naziv, Vrsta, Aktivan, Sifra, Odjel, Porez, PP, Ambalaza) VALUES ('SOK', 9, 1, 'S1', 1, 1, 0, 0)")
        Izvrsi("INSERT INTO Artikli (Naziv, Vrsta, Aktivan, Sifra, Odjel, Porez, PP, Ambalaza) VALUES ('VODA', 9, 1, 'S2', 1, 1, 0, 0)")
        ' Each article gets one EAN marked GlavniEAN = 1, which is how the screens that scan
        ' 3850001 or 3850002 reach S1 or S2. The INSERT … SELECT form picks up the identity ID the
        ' article was just given, since that ID is not known in advance.
        Izvrsi("INSERT INTO EAN (EAN, IDArtikla, GlavniEAN) SELECT '3850001', ID, 1 FROM Artikli WHERE Sifra = 'S1'")
        Izvrsi("INSERT INTO EAN (EAN, IDArtikla, GlavniEAN) SELECT '3850002', ID, 1 FROM Artikli WHERE Sifra = 'S2'")
    End Sub

    ''' <summary>
    ''' Runs one statement with no parameters and no transaction, so each call commits at once and
    ''' every later read sees it. Several statements can be joined with semicolons, as the
    ''' IDENTITY_INSERT batches do, and any SQL error throws and fails the test where it happens.
    ''' </summary>
    Private Shared Sub Izvrsi(sql As String)
        Using cmd As New SqlCommand(sql, modSmartOffice.myConnection)
            cmd.ExecuteNonQuery()
        End Using
    End Sub

    ''' <summary>
    ''' Reads a whole result through modSmartOffice.SelectResult. The checks then index the returned
    ''' rows by column name.
    ''' </summary>
    Private Shared Function Tablica(sql As String) As DataTable
        Return modSmartOffice.SelectResult(sql, Nothing, True)
    End Function

    ''' <summary>
    ''' Returns the first column of the first row. A query with no rows throws on Rows(0) instead of
    ''' giving Nothing, so a missing record fails at the read. A NULL comes back as DBNull, which
    ''' the surrounding CLng, CDec or CBool rejects.
    ''' </summary>
    Private Shared Function Vrijednost(sql As String) As Object
        Return Tablica(sql).Rows(0)(0)
    End Function

    ''' <summary>
    ''' Maps an article code (Sifra) to its identity ID. The code is pasted into the SQL text, so it
    ''' must hold no quote, and an unknown code throws through Vrijednost.
    ''' </summary>
    Private Shared Function Artikl(sifra As String) As Long
        Return CLng(Vrijednost("SELECT ID FROM Artikli WHERE Sifra = '" & sifra & "'"))
    End Function

    ''' <summary>
    ''' The document date for the tests that call Shared methods directly: noon on 10 March 2026. It
    ''' falls inside the March 2026 ranges passed to the batch routines and equals the header date
    ''' that Racun writes.
    ''' </summary>
    Private Shared ReadOnly Datum As Date = New Date(2026, 3, 10, 12, 0, 0)

    ''' <summary>A retail receipt of one line on 10 March at MT 1.</summary>
    Private Shared Function Racun(sifra As String, kolicina As Decimal) As Long
        ' Every call inserts a new header with the same receipt number R1 on till 1, so two calls
        ' in one test give two separate receipts. MAX(ID) then finds the header just made, because
        ' each test has its catalog to itself.
        Izvrsi("INSERT INTO MPRGlava (Datum, MT, Kasa, Godina, BrRacuna, DatumRacuna) VALUES ('2026-03-10 12:00:00', 1, 1, 2026, 'R1', '2026-03-10')")
        Dim id As Long = CLng(Vrijednost("SELECT MAX(ID) FROM MPRGlava"))
        ' The line's MPC and Iznos are fixed at 10 whatever the quantity, so only article and
        ' quantity matter to the routines under test. Str always writes a period as the decimal
        ' separator, so 1.5 reaches SQL as 1.5 under any culture. Its leading space for positive
        ' numbers is harmless inside the VALUES list.
        Izvrsi("INSERT INTO MPRStavke (ID, Kolicina, IDArtikla, BrStavke, MPC, Iznos, NazivArtikla) VALUES (" & id & ", " & Str(kolicina) & ", " & Artikl(sifra) & ", 1, 10, 10, '" & sifra & "')")
        Return id
    End Function

    <Fact>
    Public Sub InventuraUnosUGOStoresTheCountInTheBaseUnitAndClosesAtNC()
        NovaBaza()
        ' This test never runs UpdateBaze, so the SmartCommStatus column the upgraded catalog has
        ' is added by hand before the inventory routines touch InventuraG.
        Izvrsi("ALTER TABLE InventuraG ADD SmartCommStatus int NOT NULL DEFAULT 0")
        ' An open inventory header number 1 of MT 1 for 2026 on catering storage 'U', with
        ' VrstaInventure 1 and no lines until the next insert.
        Izvrsi("INSERT INTO InventuraG (Godina, MT, BrInventure, VrstaInventure, Datum, VrstaSkladista) VALUES (2026, 1, 1, 1, '2026-03-10', 'U')")
        Dim id As Long = CLng(Vrijednost("SELECT MAX(ID) FROM InventuraG"))
        ' The only line is S1 with 10 counted before at NC 2 and UdioJMJ 1, which makes the
        ' expected IznosPrije 10 × 2 = 20.
        Izvrsi("INSERT INTO InventuraS (ID, BrStavke, IDArtikla, KolicinaPrije, NC, UdioJMJ) VALUES (" & id & ", 1, " & Artikl("S1") & ", 10, 2, 1)")

        ' The count 3 entered with 2 as the unit share is expected back as UnesenaKolicina 3 and
        ' as KolicinaPoslije 3 × 2 = 6 in the base unit, with True returned. S2 has no line in
        ' this inventory, so its call is expected to return False and store nothing.
        Assert.True(frmInventuraUnosUGO.SpremiKolicinu(id, Artikl("S1"), 3, 2, "3850001"))
        Assert.False(frmInventuraUnosUGO.SpremiKolicinu(id, Artikl("S2"), 1, 1, "3850002"))
        ' Locking is expected to set Zakljuceno and total the header at NC: 10 × 2 = 20 before, 6
        ' × 2 = 12 after.
        frmInventuraUnosUGO.ZakljuciInventuru(id, 5)

        Dim s As DataRow = Tablica("SELECT * FROM InventuraS WHERE ID = " & id).Rows(0)
        Assert.Equal(6D, CDec(s("KolicinaPoslije")))
        Assert.Equal(3D, CDec(s("UnesenaKolicina")))
        Dim g As DataRow = Tablica("SELECT * FROM InventuraG WHERE ID = " & id).Rows(0)
        Assert.True(CBool(g("Zakljuceno")))
        Assert.Equal(20D, CDec(g("IznosPrije")))
        Assert.Equal(12D, CDec(g("IznosPoslije")))
    End Sub

    <Fact>
    Public Sub ZapisnikMakesAManualRecordWithTheNextNumberAndOneLinePerArticle()
        NovaBaza()
        ' Two columns that an upgraded catalog has. RucnoKreiran is the flag that tells a record
        ' keyed on the Zapisnik screen from one written by the price-change run in the next test.
        Izvrsi("ALTER TABLE ZapisnikG ADD SmartCommStatus int NOT NULL DEFAULT 0")
        Izvrsi("ALTER TABLE ZapisnikG ADD RucnoKreiran bit NOT NULL DEFAULT 0")
        ' An existing record number 4 of MT 1 in 2026 (trade storage 'T'), so the next number for
        ' that MT and year is expected to be 5.
        Izvrsi("INSERT INTO ZapisnikG (MT, Godina, BrojZapisnika, Datum, VrstaSkladista) VALUES (1, 2026, 4, '2026-03-01', 'T')")

        ' broj goes in as 0 and comes back as 5, so the method sets it through a ByRef parameter
        ' and the caller learns the new record's number that way.
        Dim broj As Long = 0
        Dim id As Long = frmZapisnik.SpremiStavku(0, 1, 2026, broj, Datum, 1, 1, Artikl("S1"), "3850001", 5, 7, 10, 12.5D)
        id = frmZapisnik.SpremiStavku(id, 1, 2026, broj, Datum, 1, 2, Artikl("S2"), "3850002", 2, 1, 3, 2.5D)

        Assert.Equal(5L, broj)
        Dim g As DataRow = Tablica("SELECT * FROM ZapisnikG WHERE ID = " & id).Rows(0)
        Assert.True(CBool(g("RucnoKreiran")))
        Assert.False(CBool(g("Zakljuceno")))
        Assert.Equal(5, CInt(g("BrojZapisnika")))
        Dim s As DataTable = Tablica("SELECT * FROM ZapisnikS WHERE IDZapisnika = " & id & " ORDER BY BrStavke")
        Assert.Equal(2, s.Rows.Count)
        Assert.Equal(12.5D, CDec(s.Rows(0)("NovaMPC")))
        Assert.Equal(2.5D, CDec(s.Rows(0)("PDVIznos")))
        Assert.Equal(7D, CDec(s.Rows(0)("StaraNC")))
        Assert.Equal(-1D, CDec(s.Rows(1)("Zaliha")) * (CDec(s.Rows(1)("NovaMPC")) - CDec(s.Rows(1)("StaraMPC"))))
    End Sub

    <Fact>
    Public Sub IzradaNivelacijeWritesOneRecordNotMarkedManual()
        NovaBaza()
        Izvrsi("ALTER TABLE ZapisnikG ADD SmartCommStatus int NOT NULL DEFAULT 0")
        Izvrsi("ALTER TABLE ZapisnikG ADD RucnoKreiran bit NOT NULL DEFAULT 0")
        ' The table carries the columns the price-change run reads, typed as a grid would give
        ' them: EAN as String, IDArtikla as Long, and the stock and prices as Decimal.
        Dim dt As New DataTable
        For Each c In {"IDArtikla", "EAN", "Zaliha", "NC", "StaraMPC", "NovaMPC"}
            dt.Columns.Add(c, If(c = "EAN", GetType(String), If(c = "IDArtikla", GetType(Long), GetType(Decimal))))
        Next
        ' S1 goes up from 10 to 11 and S2 down from 3 to 2. Both are expected as lines of one
        ' record.
        dt.Rows.Add(Artikl("S1"), "3850001", 4D, 7D, 10D, 11D)
        dt.Rows.Add(Artikl("S2"), "3850002", 1D, 1D, 3D, 2D)

        Dim broj As Long = 0
        ' No ZapisnikG row exists yet, so broj is expected back as 1. Unlike SpremiStavku, this
        ' run is expected to leave RucnoKreiran at 0.
        Dim id As Long = frmIzradaNivelacijaPremaMPC.IzradiZapisnik(1, Datum, 1, dt, broj)

        Assert.Equal(1L, broj)
        Assert.False(CBool(Vrijednost("SELECT RucnoKreiran FROM ZapisnikG WHERE ID = " & id)))
        Assert.Equal(2, CInt(Vrijednost("SELECT COUNT(*) FROM ZapisnikS WHERE IDZapisnika = " & id)))
    End Sub

    <Fact>
    Public Sub KalkulacijaProizvodnaPricesTheLineFromNcMarginAndCost()
        NovaBaza()
        ' Two existing production calculations of MT 1 in 2026: number 2 on storage 'U' and number
        ' 7 on storage 'T'. The new 'U' one is expected to be number 3, so numbering runs per
        ' storage type, where a count over both would give 8.
        Izvrsi("INSERT INTO KalkulacijeProizvG (MT, Broj, Godina, VrstaSkladista, Datum) VALUES (1, 2, 2026, 'U', '2026-03-01')")
        Izvrsi("INSERT INTO KalkulacijeProizvG (MT, Broj, Godina, VrstaSkladista, Datum) VALUES (1, 7, 2026, 'T', '2026-03-01')")

        Dim broj As Long = 0
        Dim id As Long = frmKalkulacijaProizvodna.SpremiStavku(0, 1, 2026, broj, "U", Datum, "", 1, 1, Artikl("S1"), "3850001", 10, 20, 1, 0)
        frmKalkulacijaProizvodna.SpremiStavku(id, 1, 2026, broj, "U", Datum, "", 1, 2, Artikl("S2"), "3850002", 4, 50, 0, 7)

        Assert.Equal(3L, broj)
        Dim s As DataTable = Tablica("SELECT * FROM KalkulacijeProizvS WHERE ID = " & id & " ORDER BY BrStavke")
        Assert.Equal(2, s.Rows.Count)
        Assert.Equal(13D, CDec(s.Rows(0)("VPC")))
        Assert.Equal(13D, CDec(s.Rows(0)("VPCInterna")))
        Assert.Equal(16.25D, CDec(s.Rows(0)("MPC")))
        Assert.Equal(7D, CDec(s.Rows(1)("VPCInterna")))
        Assert.Equal("U", CStr(Vrijednost("SELECT VrstaSkladista FROM KalkulacijeProizvG WHERE ID = " & id)))
    End Sub

    ''' <summary>
    ''' Sastavnica (Prerada UGO) takes the prices of an article from its locked production
    ''' calculation, which ZadnjaMpcTRG finds as the newest price document.
    ''' </summary>
    <Fact>
    Public Sub PreradaUGOTakesTheArticleOfALockedProductionCalculation()
        Dim id As Long
        Dim cijene As Decimal() = Nothing
        ' pripremi runs on the upgraded catalog before the form is shown, so the production
        ' calculation already exists when the screen opens.
        NaEkranu(Of frmPreradaUGO)(
            Sub(f)
                Dim broj As Long = 0
                ' The same figures as the production calculation test (NC 10, 20 % margin, cost 1,
                ' VPC 13), but dated today. The screen is later expected to offer VPC 13 and NC 10
                ' for S1.
                id = frmKalkulacijaProizvodna.SpremiStavku(0, 1, Date.Today.Year, broj, "U", Date.Today, "", 1, 1, Artikl("S1"), "3850001", 10, 20, 1, 0)
                ' S1 is given an Artikli_Dodatno row, which NovaBaza does not create for it.
                Izvrsi("INSERT INTO Artikli_Dodatno (IDArtikla) VALUES (" & Artikl("S1") & ")")
            End Sub,
            Sub(f, partner)
                ' Locking runs inside the job, so any message it raises lands in ishod. The check
                ' asserts the calculation ended up locked and prints ishod if it did not.
                ZakljuciProizvodnuKalkulaciju(id, False, 1)
                f.txtEAN.Text = "3850001"
                ' OnKeyDown is Protected on Control, so it is reached by reflection. It raises the
                ' box's KeyDown handlers with Enter, as a real key press would.
                GetType(Control).GetMethod("OnKeyDown", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(f.txtEAN, New Object() {New KeyEventArgs(Keys.Enter)})
                ' The two prices are copied while the form is still open, before NaEkranu disposes
                ' it, and are expected to be {13, 10}.
                cijene = {f.nudVPC.Value, f.nudNC.Value}
            End Sub,
            Sub(ishod)
                Assert.True(CBool(Vrijednost("SELECT Zakljuceno FROM KalkulacijeProizvG WHERE ID = " & id)), ishod.ToString())
                Assert.DoesNotContain(ishod.Poruke, Function(p) p.Contains("NEMA DEFINIRANU PROIZVODNU KALKULACIJU"))
                Assert.Equal({13D, 10D}, cijene)
            End Sub)
    End Sub

    ''' <summary>
    ''' A price change record locked on the day of a calculation, after it, is the price in force:
    ''' a new record takes its price as the old one.
    ''' </summary>
    <Fact>
    Public Sub ZapisnikLockedOnTheDayOfACalculationIsThePriceInForce()
        NaEkranu(Of frmZapisnik)(
            Sub(f)
                ' Parameters carry today's date and year, so the locked calculation is valid from
                ' today and was locked today. The price-change record locked later today then
                ' falls after it.
                Using cmd As New SqlCommand("INSERT INTO KalkulacijeG (MT, Godina, Broj, Datum, VrijediOd, Zakljuceno, Storno, RealDatumZaklj) VALUES (1, @G, 2, @D, @D, 1, 0, @D)", modSmartOffice.myConnection)
                    cmd.Parameters.AddWithValue("@G", Date.Today.Year)
                    cmd.Parameters.AddWithValue("@D", Date.Today)
                    cmd.ExecuteNonQuery()
                End Using
                ' The calculation line gives S1 NC 10 and MPC 16.25. MAX(ID) ties it to the header
                ' just inserted.
                Izvrsi("INSERT INTO KalkulacijeS (ID, IDArtikla, NC, MPC, PDV_ID) SELECT MAX(ID), " & Artikl("S1") & ", 10, 16.25, 1 FROM KalkulacijeG")
            End Sub,
            Sub(f, partner)
                Dim broj As Long = 0
                ' A one-line price change of S1 from 16.25 to 18. Its returned ID and number go
                ' into the screen's fields so that PrikaziZapisnik loads it and Zakljuci locks it
                ' through the screen.
                f.nudIDZapisnika.Value = frmZapisnik.SpremiStavku(0, 1, Date.Today.Year, broj, Date.Today, 1, 1, Artikl("S1"), "3850001", 1, 10, 16.25D, 18D)
                f.nudBroj.Value = broj
                f.PrikaziZapisnik()
                f.btnZakljuci.PerformClick()
            End Sub,
            Sub(ishod)
                Assert.True(CBool(Vrijednost("SELECT Zakljuceno FROM ZapisnikG")), ishod.ToString())
                ' ZadnjaCijena for MT 1, today and S1 is expected to give 18, the new price, as
                ' element 1 of its result, even though the calculation carries the same date.
                Assert.Equal(18D, frmZapisnik.ZadnjaCijena(1, Date.Today, Artikl("S1"))(1))
            End Sub)
    End Sub

    ''' <summary>
    ''' Creates the bar tables on a catalog that UpdateBaze has not run on. The screen tests that
    ''' use InventuraSankG or Podsankovi go through NaEkranu and do not call this. Only
    ''' ZaduzenjeSankaG has an IDENTITY key, so the other headers take their ID from the INSERT.
    ''' </summary>
    Private Shared Sub TabliceSankova()
        Izvrsi("CREATE TABLE ZaduzenjeSankaG (ID bigint IDENTITY(1,1) NOT NULL PRIMARY KEY, MT bigint NOT NULL DEFAULT 0, Otpremno int NOT NULL DEFAULT 0, Dopremno int NOT NULL DEFAULT 0, Godina int NOT NULL DEFAULT 0, Broj bigint NOT NULL DEFAULT 0, Datum datetime NULL, Napomena nvarchar(255) NOT NULL DEFAULT '', DatumZaklj datetime NULL, RealDatumZaklj datetime NULL, DatumStorno datetime NULL, RealDatumStorno datetime NULL, UserOrg nvarchar(255) NOT NULL DEFAULT '', UserZaklj nvarchar(255) NOT NULL DEFAULT '', UserStorno nvarchar(255) NOT NULL DEFAULT '', Zakljuceno bit NOT NULL DEFAULT 0, Storno bit NOT NULL DEFAULT 0, SmartCommStatus int NOT NULL DEFAULT 0, Uskladjenje bit NOT NULL DEFAULT 0)")
        Izvrsi("CREATE TABLE ZaduzenjeSankaS (ID bigint NOT NULL, BrStavke int NOT NULL, IDArtikla bigint NOT NULL DEFAULT 0, EAN nvarchar(80) NOT NULL DEFAULT '', NazivArtikla nvarchar(100) NOT NULL DEFAULT '', UnesenaKolicina decimal(18,3) NOT NULL DEFAULT 0, Kolicina decimal(18,3) NOT NULL DEFAULT 0, UdioJMJ decimal(18,3) NOT NULL DEFAULT 0, Ambalaza decimal(18,2) NOT NULL DEFAULT 0)")
        Izvrsi("CREATE TABLE UskladjenjeSankaG (ID bigint NOT NULL PRIMARY KEY, MT int NOT NULL DEFAULT 0, Broj int NOT NULL DEFAULT 0, Godina int NOT NULL DEFAULT 0, Datum datetime NULL, UserZaklj nvarchar(255) NOT NULL DEFAULT '')")
        Izvrsi("CREATE TABLE UskladjenjeSankaS (ID bigint NOT NULL, SaSanka bigint NOT NULL, NaSank bigint NOT NULL, IDArtikla bigint NOT NULL, Kolicina decimal(18,3) NOT NULL)")
        Izvrsi("CREATE TABLE Podsankovi (MT int NOT NULL, ID bigint NOT NULL, Naziv nvarchar(50) NOT NULL)")
        ' Uskladjeno defaults to 1. Only inventories inserted with Uskladjeno 0, as in the
        ' reconciliation test, start out waiting to be reconciled.
        Izvrsi("CREATE TABLE InventuraSankG (ID bigint NOT NULL PRIMARY KEY, MT int NOT NULL, Sank int NOT NULL, Broj int NOT NULL, Godina int NOT NULL, DatumZaklj datetime NULL, UserZaklj nvarchar(255) NOT NULL DEFAULT '', Napomena nvarchar(255) NOT NULL DEFAULT '', Uskladjeno bit NOT NULL DEFAULT 1)")
        Izvrsi("CREATE TABLE InventuraSankS (ID bigint NOT NULL, BrStavke int NOT NULL, IDArtikla bigint NOT NULL, Kolicina decimal(18,3) NOT NULL DEFAULT 0, Stanje decimal(18,3) NOT NULL DEFAULT 0, Popis decimal(18,3) NOT NULL DEFAULT 0, Razlika decimal(18,3) NOT NULL DEFAULT 0)")
    End Sub

    <Fact>
    Public Sub ZaduzenjeSankovaStoresTheBaseQuantityAndClosesThenCancels()
        NovaBaza()
        TabliceSankova()

        Dim broj As Long = 0
        Dim id As Long = frmZaduzenjeSankova.SpremiStavku(0, 1, 0, 2, 2026, broj, Datum, "", 1, Artikl("S1"), "3850001", "SOK", 2, 0.5D)
        frmZaduzenjeSankova.SpremiStavku(id, 1, 0, 2, 2026, broj, Datum, "", 2, Artikl("S2"), "3850002", "VODA", 6, 1)
        ' The three calls form one sequence. After the first True call the header is locked but
        ' Storno is still False. After False and then True again it is expected both locked and
        ' cancelled, the state asserted below.
        frmZaduzenjeSankova.ZakljuciZaduzenje(id, True)
        Assert.False(CBool(Vrijednost("SELECT Storno FROM ZaduzenjeSankaG WHERE ID = " & id)))
        frmZaduzenjeSankova.ZakljuciZaduzenje(id, False)
        frmZaduzenjeSankova.ZakljuciZaduzenje(id, True)

        Assert.Equal(1D, CDec(Vrijednost("SELECT Kolicina FROM ZaduzenjeSankaS WHERE ID = " & id & " AND BrStavke = 1")))
        Dim g As DataRow = Tablica("SELECT * FROM ZaduzenjeSankaG WHERE ID = " & id).Rows(0)
        Assert.True(CBool(g("Zakljuceno")))
        Assert.True(CBool(g("Storno")))
        Assert.Equal(2, CInt(g("Dopremno")))
    End Sub

    <Fact>
    Public Sub UskladjenjeSankovaMovesTheSurplusFromTheBarShortOfIt()
        NovaBaza()
        TabliceSankova()
        ' Two closed bar inventories of MT 1 from 9 March, both left at Uskladjeno 0: ID 11 counts
        ' bar 1 and ID 12 counts bar 2.
        Izvrsi("INSERT INTO InventuraSankG (ID, MT, Sank, Broj, Godina, DatumZaklj, Uskladjeno) VALUES (11, 1, 1, 1, 2026, '2026-03-09', 0)")
        Izvrsi("INSERT INTO InventuraSankG (ID, MT, Sank, Broj, Godina, DatumZaklj, Uskladjeno) VALUES (12, 1, 2, 1, 2026, '2026-03-09', 0)")
        ' S1 is counted 2 over its stock on bar 1 (10 → 12) and 3 under it on bar 2 (10 → 7).
        Izvrsi("INSERT INTO InventuraSankS (ID, BrStavke, IDArtikla, Stanje, Popis, Razlika) VALUES (11, 1, " & Artikl("S1") & ", 10, 12, 2)")
        Izvrsi("INSERT INTO InventuraSankS (ID, BrStavke, IDArtikla, Stanje, Popis, Razlika) VALUES (12, 1, " & Artikl("S1") & ", 10, 7, -3)")

        ' Razlike gathers the unreconciled differences of MT 1, and Prijenosi turns them into
        ' transfers. Here one transfer of 2 is expected from bar 2 to bar 1, the smaller of the
        ' surplus 2 and the shortage 3.
        Dim razlike As DataTable = frmUskladjenjeSankova.Razlike(1)
        Dim prijenosi As DataTable = frmUskladjenjeSankova.Prijenosi(razlike)
        Assert.Equal(1, prijenosi.Rows.Count)
        Assert.Equal(2L, CLng(prijenosi.Rows(0)("SaSanka")))
        Assert.Equal(1L, CLng(prijenosi.Rows(0)("NaSank")))
        Assert.Equal(2D, CDec(prijenosi.Rows(0)("Kolicina")))

        ' Uskladi is expected to return 1 and write the one transfer line. It must also leave
        ' nothing to reconcile, so a fresh Razlike for MT 1 finds no rows.
        Assert.Equal(1L, frmUskladjenjeSankova.Uskladi(1, Datum, razlike, prijenosi))
        Assert.Equal(1, CInt(Vrijednost("SELECT COUNT(*) FROM UskladjenjeSankaS")))
        Assert.Equal(0, frmUskladjenjeSankova.Razlike(1).Rows.Count)
    End Sub

    <Fact>
    Public Sub InventuraLorrarenAddsARepeatedArticleToItsLine()
        NovaBaza()
        Dim broj As Long = 0
        ' ID 0 opens a new inventory and returns its ID, and the later calls add to it. S1 is
        ' saved twice, 2 and then 1.5, and is expected to stay one line of 3.5, so the record
        ' keeps two lines.
        Dim id As Long = frmInventuraLorraren.SpremiStavku(0, 1, 2026, broj, Datum, "", Artikl("S1"), "3850001", 2)
        frmInventuraLorraren.SpremiStavku(id, 1, 2026, broj, Datum, "", Artikl("S2"), "3850002", 5)
        frmInventuraLorraren.SpremiStavku(id, 1, 2026, broj, Datum, "", Artikl("S1"), "3850001", 1.5D)

        Dim s As DataTable = Tablica("SELECT * FROM InventuraS WHERE ID = " & id & " ORDER BY BrStavke")
        Assert.Equal(2, s.Rows.Count)
        Assert.Equal(3.5D, CDec(s.Rows(0)("KolicinaPoslije")))
        Dim g As DataRow = Tablica("SELECT * FROM InventuraG WHERE ID = " & id).Rows(0)
        Assert.Equal("U", CStr(g("VrstaSkladista")))
        Assert.Equal(1, CInt(g("VrstaInventure")))
        Assert.Equal(0, CInt(g("LorrarenStatus")))
    End Sub

    ''' <summary>
    ''' Creates bare normative tables: a header per article and MT, and ingredient lines keyed by
    ''' idNorm. The screen tests insert vrsta and aktivan into NormG, which exist only after
    ''' UpdateBaze, so they do not call this.
    ''' </summary>
    Private Shared Sub TabliceNormativa()
        Izvrsi("CREATE TABLE NormG (idNorm int IDENTITY(1,1) NOT NULL PRIMARY KEY, idartikla bigint NOT NULL, MT int NOT NULL)")
        Izvrsi("CREATE TABLE NormS (idNorm int NOT NULL, IDSastojka bigint NOT NULL, NormativNeto decimal(18,4) NOT NULL DEFAULT 0, NormativBruto decimal(18,4) NOT NULL DEFAULT 0)")
    End Sub

    <Fact>
    Public Sub AzurirajMPRNormRebuildsTheConsumptionFromTheNormative()
        NovaBaza()
        TabliceNormativa()
        ' Z1 is the ingredient. The normative header for S1 on MT −1 is inserted into a new table,
        ' so its identity value is 1, which is why the ingredient line names idNorm 1 directly.
        Izvrsi("INSERT INTO Artikli (Naziv, Vrsta, Aktivan, Sifra, Odjel, Porez) VALUES ('SIRUP', 2, 1, 'Z1', 1, 1)")
        Izvrsi("INSERT INTO NormG (idartikla, MT) VALUES (" & Artikl("S1") & ", -1)")
        Izvrsi("INSERT INTO NormS (idNorm, IDSastojka, NormativNeto) VALUES (1, " & Artikl("Z1") & ", 0.2)")
        Dim id As Long = Racun("S1", 3)
        ' The receipt of 3 S1 already has an MPRNorm row with ingredient 99 and normative 1. The
        ' rebuild is expected to replace it with Z1, quantity 3 and normative 0.2.
        Izvrsi("INSERT INTO MPRNorm (ID, BrStavke, IDArtikla, IDSastojka, Kolicina, Normativ) VALUES (" & id & ", 1, 1, 99, 1, 1)")
        ' A receipt of two menus with one SOK each: MPRMenu holds the quantity the menus sold (2).
        MenuTablice()
        Dim menu As Long = Racun("M1", 2)
        Izvrsi("INSERT INTO MPRMenu (ID, BrStavke, RBMenu, IDMenu, IDArtikla, Kolicina) VALUES (" & menu & ", 1, 1, " & Artikl("M1") & ", " & Artikl("S1") & ", 2)")

        ' Run for MT 1 with normatives of MT −1 over March, the call is expected to return 2, as
        ' many as the receipts. The menu receipt's consumption comes from its MPRMenu row of 2 S1,
        ' giving Kolicina 2 of Z1.
        Assert.Equal(2, frmAzurirajMPRNorm.AzurirajMPRNorm(1, -1, New Date(2026, 3, 1), New Date(2026, 3, 31)))

        Dim n As DataRow = Tablica("SELECT * FROM MPRNorm WHERE ID = " & id).Rows(0)
        Assert.Equal(Artikl("Z1"), CLng(n("IDSastojka")))
        Assert.Equal(3D, CDec(n("Kolicina")))
        Assert.Equal(0.2D, CDec(n("Normativ")))
        Dim m As DataRow = Tablica("SELECT * FROM MPRNorm WHERE ID = " & menu).Rows(0)
        Assert.Equal(Artikl("Z1"), CLng(m("IDSastojka")))
        Assert.Equal(2D, CDec(m("Kolicina")))
    End Sub

    ''' <summary>
    ''' Adds the Min and Max columns of menu components (Max defaults to 1) and the menu article M1.
    ''' It runs once per catalog after NovaBaza, because a second ALTER would fail on the existing
    ''' column.
    ''' </summary>
    Private Shared Sub MenuTablice()
        Izvrsi("ALTER TABLE MenuDesigner ADD Min int NOT NULL DEFAULT 0")
        Izvrsi("ALTER TABLE MenuDesigner ADD Max int NOT NULL DEFAULT 1")
        Izvrsi("INSERT INTO Artikli (Naziv, Vrsta, Aktivan, Sifra, Odjel, Porez, PP) VALUES ('MENU', 4, 1, 'M1', 1, 1, 0)")
    End Sub

    <Fact>
    Public Sub MenuDesignerSavesAComponentAndRemovesItWithQuantityZero()
        NovaBaza()
        MenuTablice()
        ' S1 is saved as a component of M1, then S2, then S1 again with quantity 0, which is
        ' expected to delete S1's row and leave only S2. S2's last argument, 2, is expected back
        ' as its Max.
        frmMenuDesigner.SpremiSastojak(Artikl("M1"), Artikl("S1"), 1, 0, "Grupa opcija 1", 3, 5)
        frmMenuDesigner.SpremiSastojak(Artikl("M1"), Artikl("S2"), 2, 1, "Grupa opcija 2", 1, 2)
        frmMenuDesigner.SpremiSastojak(Artikl("M1"), Artikl("S1"), 0, 0, "Grupa opcija 1", 1, 1)

        Dim m As DataTable = Tablica("SELECT * FROM MenuDesigner WHERE IDMenu = " & Artikl("M1"))
        Assert.Equal(1, m.Rows.Count)
        Assert.Equal(Artikl("S2"), CLng(m.Rows(0)("IDArtikla")))
        Assert.Equal(2, CInt(m.Rows(0)("Max")))
    End Sub

    <Fact>
    Public Sub GeneriranjeMprMenuWritesOnlyTheFixedComponentsOfTheSoldMenus()
        NovaBaza()
        MenuTablice()
        ' S1 is a component with quantity 2 and 0 as its fourth argument. S2 and S3 are saved with
        ' 1 there, in option group 2. Only S1 is expected in MPRMenu, which fits the test's name:
        ' only fixed components are written.
        frmMenuDesigner.SpremiSastojak(Artikl("M1"), Artikl("S1"), 2, 0, "Grupa opcija 1", 1, 1)
        frmMenuDesigner.SpremiSastojak(Artikl("M1"), Artikl("S2"), 1, 1, "Grupa opcija 2", 1, 1)
        Izvrsi("INSERT INTO Artikli (Naziv, Vrsta, Aktivan, Sifra, Odjel, Porez) VALUES ('SOK2', 9, 1, 'S3', 1, 1)")
        frmMenuDesigner.SpremiSastojak(Artikl("M1"), Artikl("S3"), 1, 1, "Grupa opcija 2", 1, 1)
        ' Two menus sold on one receipt, so S1 is expected at 2 per menu × 2 menus = 4.
        Dim id As Long = Racun("M1", 2)

        ' The first run over March is expected to return 1, and a second run over the same period
        ' to return 0, with the single row read below still holding 4.
        Assert.Equal(1, frmGeneriranjeMprMenu.Generiraj(1, New Date(2026, 3, 1), New Date(2026, 3, 31), False, Nothing))
        Assert.Equal(0, frmGeneriranjeMprMenu.Generiraj(1, New Date(2026, 3, 1), New Date(2026, 3, 31), False, Nothing))

        Dim m As DataRow = Tablica("SELECT * FROM MPRMenu WHERE ID = " & id).Rows(0)
        Assert.Equal(Artikl("S1"), CLng(m("IDArtikla")))
        Assert.Equal(4D, CDec(m("Kolicina")))
        Assert.Equal(Artikl("M1"), CLng(m("IDMenu")))
    End Sub

    <Fact>
    Public Sub KontrolaMPRMenuListsTheMenuItemsWithoutTheirRows()
        NovaBaza()
        MenuTablice()
        frmMenuDesigner.SpremiSastojak(Artikl("M1"), Artikl("S1"), 1, 0, "Grupa opcija 1", 1, 1)
        ' One menu receipt and one plain receipt of S2. Kontrola is expected to list only the menu
        ' receipt, since it lacks MPRMenu rows.
        Racun("M1", 1)
        Racun("S2", 1)

        Dim dt As DataTable = frmKontrolaMPRMenuMPRStavke.Kontrola(1, New Date(2026, 3, 1), New Date(2026, 3, 31))
        Assert.Equal(1, dt.Rows.Count)
        ' Generiraj with True and the listed rows is expected to fill in just those receipts.
        ' Kontrola over the same period then finds nothing.
        frmGeneriranjeMprMenu.Generiraj(1, New Date(2026, 3, 1), New Date(2026, 3, 31), True, dt)
        Assert.Equal(0, frmKontrolaMPRMenuMPRStavke.Kontrola(1, New Date(2026, 3, 1), New Date(2026, 3, 31)).Rows.Count)
    End Sub

    <Fact>
    Public Sub BrzeTipkeReplaceTheKeyAtAPositionAndClearIt()
        NovaBaza()
        ' A second save at the same MT, till and position arguments is expected to replace the
        ' first key, leaving VODA. The call with 0 as its third argument is the one counted under
        ' Mali = 0. The last two calls save and then clear another small key, given article 0 and
        ' empty text.
        frmBrzeTipke.SpremiTipku(1, 1, 1, 1, 0, Artikl("S1"), -16776961, "SOK")
        frmBrzeTipke.SpremiTipku(1, 1, 1, 1, 0, Artikl("S2"), -16776961, "VODA")
        frmBrzeTipke.SpremiTipku(1, 1, 0, 1, 0, Artikl("S1"), 0, "SOK")
        frmBrzeTipke.SpremiTipku(1, 1, 1, 1, 1, Artikl("S1"), 0, "SOK")
        frmBrzeTipke.SpremiTipku(1, 1, 1, 1, 1, 0, 0, "")

        Dim t As DataTable = Tablica("SELECT * FROM Favoriti WHERE Mali = 1")
        Assert.Equal(1, t.Rows.Count)
        Assert.Equal("VODA", CStr(t.Rows(0)("Tekst")))
        Assert.Equal(1, CInt(Vrijednost("SELECT COUNT(*) FROM Favoriti WHERE Mali = 0")))
    End Sub

    <Fact>
    Public Sub MSIizPrometaIssuesTheIngredientsOfTheSoldItemsAfterTheLastLine()
        NovaBaza()
        ' Any XtraMessageBox shown during the run is closed as soon as it appears, so the test
        ' never waits for a user. The handler is removed in Finally so later tests see dialogs
        ' again.
        Dim zatvori As EventHandler = Sub(dlg, ev) CType(dlg, Form).Close()
        AddHandler DevExpress.XtraEditors.XtraMessageBox.DialogShown, zatvori
        Try
            Izvrsi("INSERT INTO Artikli (Naziv, Vrsta, Aktivan, Sifra, Odjel, Porez) VALUES ('SIRUP', 2, 1, 'Z1', 1, 1)")
            Dim sok As Long = Racun("S1", 2)
            ' S1's receipt of 2 has an MPRNorm row using 0.25 of Z1 per piece, so the issue is
            ' expected to hold 2 × 0.25 = 0.5 of Z1 instead of S1.
            Izvrsi("INSERT INTO MPRNorm (ID, BrStavke, IDArtikla, IDSastojka, Kolicina, Normativ) VALUES (" & sok & ", 1, " & Artikl("S1") & ", " & Artikl("Z1") & ", 2, 0.25)")
            Racun("S2", 3)
            Izvrsi("INSERT INTO MedjusklS (IDGlave, BrStavke, IDArtikla, Kolicina) VALUES (77, 1, " & Artikl("S2") & ", 1)")

            ' Promet over March for MT 1 is expected to give two rows, one for each sold article.
            Dim promet As DataTable = frmMSIizPrometa.Promet(1, New Date(2026, 3, 1), New Date(2026, 3, 31))
            Assert.Equal(2, promet.Rows.Count)
            frmMSIizPrometa.UpisiStavke(77, 2, New Date(2026, 3, 31), promet)
        Finally
            RemoveHandler DevExpress.XtraEditors.XtraMessageBox.DialogShown, zatvori
        End Try

        Dim s As DataTable = Tablica("SELECT * FROM MedjusklS WHERE IDGlave = 77 ORDER BY BrStavke")
        Assert.Equal(3, s.Rows.Count)
        Assert.Equal(0.5D, CDec(s.Select("IDArtikla = " & Artikl("Z1"))(0)("Kolicina")))
        Assert.Equal(3D, CDec(s.Select("IDArtikla = " & Artikl("S2") & " AND BrStavke > 1")(0)("Kolicina")))
        Assert.Equal("3850002", CStr(s.Select("IDArtikla = " & Artikl("S2") & " AND BrStavke > 1")(0)("EAN")))
    End Sub

    <Fact>
    Public Sub BrziUnosSastojakaMakesAnIngredientWithItsMainEan()
        NovaBaza()
        ' ID 0 creates the ingredient with 2000001 as its main EAN. The second call passes the new
        ' ID, renames the article and adds 2000002, which is expected to become the main EAN while
        ' 2000001 stays, two EAN rows in all.
        Dim id As Long = frmArtikli_BrziUnos_Sastojci.SpremiSastojak(0, "BRAŠNO", "2000001", 1, 1, 1)
        frmArtikli_BrziUnos_Sastojci.SpremiSastojak(id, "BRAŠNO T-500", "2000002", 1, 1, 1)

        Dim a As DataRow = Tablica("SELECT * FROM Artikli WHERE ID = " & id).Rows(0)
        Assert.Equal("BRAŠNO T-500", CStr(a("Naziv")))
        Assert.Equal(2L, CLng(a("Vrsta")))
        Assert.True(CBool(a("Uskladjenje")))
        Assert.Equal("2000002", CStr(Vrijednost("SELECT EAN FROM EAN WHERE GlavniEAN = 1 AND IDArtikla = " & id)))
        Assert.Equal(2, CInt(Vrijednost("SELECT COUNT(*) FROM EAN WHERE IDArtikla = " & id)))
    End Sub

    <Fact>
    Public Sub ImportDevizneKalkulacijeConvertsAndRefusesAnUnknownCode()
        NovaBaza()
        ' The sheet's columns are all strings, as cell text is read, and the second row's rabat is
        ' left empty. Stavke is expected to accept that with greska still empty.
        Dim excel As New DataTable
        For Each c In {"ean", "fc", "rabat", "mpc"}
            excel.Columns.Add(c, GetType(String))
        Next
        excel.Rows.Add("3850001", "5", "10", "15")
        excel.Rows.Add("3850002", "2", "", "5")
        Dim greska As String = ""
        Dim stavke As DataTable = frmImportKalkulacijeXLS.Stavke(excel, greska)
        Assert.Equal("", greska)

        Dim broj As Long = 0
        Dim id As Long = frmImportKalkulacijeXLS.KreirajKalkulaciju(1, 0, Datum, "", True, "EUR", 2, 100, stavke, broj)
        Dim s As DataRow = Tablica("SELECT * FROM KalkulacijeS WHERE ID = " & id & " AND RB = 1").Rows(0)
        Assert.Equal(9D, CDec(s("NC")))
        Assert.Equal(3D, CDec(s("Marza_KN")))
        Assert.Equal(3D, CDec(s("PDV_KN")))
        Assert.Equal(5D, CDec(s("FakturnaCijena_Valuta")))
        Dim g As DataRow = Tablica("SELECT * FROM KalkulacijeG WHERE ID = " & id).Rows(0)
        Assert.True(CBool(g("DeviznaKalk")))
        Assert.False(CBool(g("Zakljuceno")))

        ' Code 999 matches no EAN row. Running Stavke again over the sheet with that row added is
        ' expected to put a message in greska.
        excel.Rows.Add("999", "1", "", "2")
        frmImportKalkulacijeXLS.Stavke(excel, greska)
        Assert.NotEqual("", greska)
    End Sub

    <Fact>
    Public Sub DeklaracijeKalkGivesOneLabelPerTickedLine()
        NovaBaza()
        ' A locked calculation number 3 of MT 1 for 2026, with S1 at 12.5 and S2 at 3.
        ' StavkeKalkulacije finds it by MT, year and number.
        Izvrsi("INSERT INTO KalkulacijeG (MT, Godina, Broj, Datum, Zakljuceno, Storno) VALUES (1, 2026, 3, '2026-03-10', 1, 0)")
        Dim id As Long = CLng(Vrijednost("SELECT MAX(ID) FROM KalkulacijeG"))
        Izvrsi("INSERT INTO KalkulacijeS (ID, RB, IDArtikla, MPC) VALUES (" & id & ", 1, " & Artikl("S1") & ", 12.5)")
        Izvrsi("INSERT INTO KalkulacijeS (ID, RB, IDArtikla, MPC) VALUES (" & id & ", 2, " & Artikl("S2") & ", 3)")

        Dim dt As DataTable = frmDeklaracijeKalk.StavkeKalkulacije(1, 2026, 3)
        Assert.Equal(2, dt.Rows.Count)
        ' Only the second line is ticked in the Odabir column that StavkeKalkulacije supplies, so
        ' one label is expected: VODA, with S2's main EAN and the note text passed in.
        dt.Rows(1)("Odabir") = True
        Dim d As DataTable = frmDeklaracijeKalk.Deklaracije(dt, "Kalk. 3 / 2026")
        Assert.Equal(1, d.Rows.Count)
        Assert.Equal("VODA", CStr(d.Rows(0)("Naziv")))
        Assert.Equal("3850002", CStr(d.Rows(0)("EAN")))
        Assert.Equal("Kalk. 3 / 2026", CStr(d.Rows(0)("Napomena")))
    End Sub

    <Fact>
    Public Sub DeklaracijeKalk2RepeatsTheLabelAndNamesProducerAndOrigin()
        NovaBaza()
        ' Lookup tables and Artikli_Dodatno columns that give the producer and origin names. The
        ' Uvoznik table is created but left empty.
        Izvrsi("CREATE TABLE Proizvodjac (ID bigint NOT NULL, Naziv nvarchar(100) NOT NULL)")
        Izvrsi("CREATE TABLE ZemljaPodrijetla (ID bigint NOT NULL, Naziv nvarchar(100) NOT NULL)")
        Izvrsi("CREATE TABLE Uvoznik (ID bigint NOT NULL, Naziv nvarchar(100) NOT NULL)")
        Izvrsi("ALTER TABLE Artikli_Dodatno ADD ProizvodjacID bigint NOT NULL DEFAULT 0")
        Izvrsi("ALTER TABLE Artikli_Dodatno ADD ZemljaPodrijetlaID bigint NOT NULL DEFAULT 0")
        Izvrsi("ALTER TABLE Artikli_Dodatno ADD UvoznikID bigint NOT NULL DEFAULT 0")
        Izvrsi("INSERT INTO Proizvodjac (ID, Naziv) VALUES (1, 'TVORNICA')")
        Izvrsi("INSERT INTO ZemljaPodrijetla (ID, Naziv) VALUES (1, 'HRVATSKA')")
        Izvrsi("INSERT INTO Artikli_Dodatno (IDArtikla, ProizvodjacID, ZemljaPodrijetlaID) VALUES (" & Artikl("S1") & ", 1, 1)")
        Izvrsi("INSERT INTO KalkulacijeG (MT, Godina, Broj, Datum, Zakljuceno, Storno) VALUES (1, 2026, 1, '2026-03-10', 1, 0)")
        Izvrsi("INSERT INTO KalkulacijeS (ID, RB, IDArtikla, MPC) SELECT MAX(ID), 1, " & Artikl("S1") & ", 12.5 FROM KalkulacijeG")
        Izvrsi("INSERT INTO KalkulacijeS (ID, RB, IDArtikla, MPC) SELECT MAX(ID), 2, " & Artikl("S2") & ", 3 FROM KalkulacijeG")

        Dim dt As DataTable = frmDeklaracijeKalk2.Stavke(1, 2026, 1)
        Assert.Equal("TVORNICA", CStr(dt.Rows(0)("Proizvodjac")))
        Assert.Equal("HRVATSKA", CStr(dt.Rows(0)("Porijeklo")))
        dt.Rows(0)("Odabir") = True
        ' Three pieces on the ticked line are expected to yield three labels.
        ' frmDeklaracijeKalk.Deklaracije builds them from the second screen's table and is
        ' expected to put the producer name in Napomena.
        dt.Rows(0)("BrojKomada") = 3
        Dim d As DataTable = frmDeklaracijeKalk.Deklaracije(dt, "")
        Assert.Equal(3, d.Rows.Count)
        Assert.Contains("TVORNICA", CStr(d.Rows(0)("Napomena")))
        Assert.Equal("SOK", CStr(d.Rows(2)("Naziv")))
    End Sub

    ''' <summary>
    ''' Opens a document screen as its menu command does, on NovaBaza upgraded as the start upgrades
    ''' it (UpdateBaze), with today's fiscal day open on MT 1, DefMT 1, a partner (customer and
    ''' supplier) and the admin operator, and hands the screen and the partner to the job,
    ''' answering Yes to what it asks; the check then sees the catalog and what the job showed. The
    ''' class puts back the globals and the setting after the test.
    ''' </summary>
    Private Shared Sub NaEkranu(Of T As Form)(pripremi As Action(Of T), posao As Action(Of T, Long), provjeri As Action(Of Ishod))
        ' f is declared outside the Try so the Finally can dispose whatever form was created, even
        ' when a setup step throws.
        Dim f As T = Nothing
        Try
            NovaBaza()
            ' UpdateBaze can show message boxes, so each one is closed as it appears. The handler
            ' is removed right after the upgrade, leaving the job's own dialogs to be answered Yes
            ' by Ishod.Prati.
            Dim zatvori As EventHandler = Sub(dlg, ev) CType(dlg, Form).Close()
            AddHandler DevExpress.XtraEditors.XtraMessageBox.DialogShown, zatvori
            Try
                ' Running the upgrade after NovaBaza brings the new catalog to the shape the
                ' screens open on.
                modUpdateBaze.UpdateBaze(True)
            Finally
                RemoveHandler DevExpress.XtraEditors.XtraMessageBox.DialogShown, zatvori
            End Try
            ' A Z row marked open by admin today, for MT 1 only. A screen working on another MT
            ' finds no open day, which the transfer test relies on for MT 2.
            Using cmd As New SqlCommand("INSERT INTO Z (Z, MT, Datum, DatumOtvaranja, Otvoreno, UserOtvaranja, Godina) VALUES (1, 1, @Datum, @Datum, 1, 'admin', @Godina)", modSmartOffice.myConnection)
                cmd.Parameters.AddWithValue("@Datum", Date.Today)
                cmd.Parameters.AddWithValue("@Godina", Date.Today.Year)
                cmd.ExecuteNonQuery()
            End Using
            ' One partner marked both customer (Kupac) and supplier (Dobavljac), so the same ID
            ' suits the invoice, receipt and supplier pickers. Its ID is handed to every job.
            Izvrsi("INSERT INTO Adresar (NazivTvrtke, Adresa, PTT, Grad, MB, PB, Drzava, Kupac, Dobavljac) VALUES ('PARTNER d.o.o.', 'Ilica 1', '10000', 'Zagreb', '123', '456', 'HR', 1, 1)")
            Dim partner As Long = CLng(Vrijednost("SELECT MAX(ID) FROM Adresar"))
            ' The globals and the DefMT setting are set before the form is created, so its
            ' construction and load already see them.
            modSmartOffice.OvaBaza = New clsOvaBaza()
            modSmartOffice.gUserID = 99999999
            modSmartOffice.gUserName = "admin"
            SaveSetting("Bratenex", "OM", "DefMT", "1")
            ' Activator.CreateInstance needs T to have a public parameterless constructor.
            ' pripremi runs before Show and outside Ishod.Prati, so a setup error there fails the
            ' test directly instead of being recorded.
            f = Activator.CreateInstance(Of T)()
            pripremi(f)
            ' Show and DoEvents run first inside Prati, so the form has loaded and handled its
            ' pending messages before the job touches its controls. Everything the job raises is
            ' then gathered in the Ishod passed to provjeri.
            provjeri(Ishod.Prati(Sub()
                                     f.Show()
                                     Application.DoEvents()
                                     posao(f, partner)
                                 End Sub, 300, DialogResult.Yes))
        Finally
            If f IsNot Nothing Then f.Dispose()
        End Try
    End Sub

    <Fact>
    Public Sub OtpremnicaTrgLocksAndPrintsItsTwoLines()
        Dim id As Long
        ' As the menu's Otpremnica trg opens it.
        NaEkranu(Of frmRacun_Virman)(
            Sub(f)
                ' These are set in pripremi, before Show, so the form already loads as a trade
                ' delivery note without consignment or currency.
                f.chkOtpremnica.Checked = True
                f.chkKonsignacija.Checked = False
                f.chkDevizni.Visible = False
                f.chkTrg.Checked = True
            End Sub,
            Sub(f, partner)
                f.nudIDPartner.Value = partner
                ' Two lines, each 3 at VPC 8 and MPC 10, are saved one at a time through Spremi.
                ' The typed name is the article code, which the print is expected to list in saved
                ' order.
                For Each a In {"S1", "S2"}
                    f.nudIDArtikla.Value = Artikl(a)
                    f.txtNazivArtikla.Text = a
                    f.nudKolicina.Value = 3
                    f.nudVPC.Value = 8
                    f.nudMPC.Value = 10
                    f.btnSpremi.PerformClick()
                Next
                ' The document ID is taken after the lines are saved and before locking; the
                ' checks on OtpremnicaG and OtpremnicaS use it.
                id = CLng(f.nudID.Value)
                f.btnZakljuci.PerformClick()
                f.btnIspisOtpremnice.PerformClick()
            End Sub,
            Sub(ishod)
                ' The print leaves frmCR open with its report. The report is read and the form
                ' closed before any assertion, so a failing check does not leave it for later
                ' tests.
                Dim ispis = CType(SmartOffice.My.MyProject.Forms.frmCR.CrystalReportViewer1.ReportSource, CrystalDecisions.CrystalReports.Engine.ReportDocument)
                SmartOffice.My.MyProject.Forms.frmCR.Close()
                Assert.True(CBool(Vrijednost("SELECT Zakljuceno FROM OtpremnicaG WHERE ID = " & id)), ishod.ToString())
                Assert.Equal(2, CInt(Vrijednost("SELECT COUNT(*) FROM OtpremnicaS WHERE ID = " & id)))
                Assert.Equal({"S1", "S2"}, ispis.Tables(0).Rows.Cast(Of DataRow).Select(Function(r) CStr(r("NazivArtikla"))).ToArray())
            End Sub)
    End Sub

    <Fact>
    Public Sub VpRacunTrgLocksAtOnceAndStandsInTheInvoiceBook()
        Dim id As Long
        ' Only the lock is timed, and the check bounds it at 20 seconds.
        Dim sat As New Stopwatch()
        ' As the menu's Vp račun trg opens it.
        NaEkranu(Of frmRacun_Virman)(
            Sub(f)
                f.chkOtpremnica.Checked = False
                f.chkKonsignacija.Checked = False
                f.chkDevizni.Visible = True
                f.chkTrg.Checked = True
            End Sub,
            Sub(f, partner)
                f.nudIDPartner.Value = partner
                For Each a In {"S1", "S2"}
                    f.nudIDArtikla.Value = Artikl(a)
                    f.txtNazivArtikla.Text = a
                    f.nudKolicina.Value = 3
                    f.nudVPC.Value = 8
                    f.nudMPC.Value = 10
                    f.btnSpremi.PerformClick()
                Next
                id = CLng(f.nudID.Value)
                sat.Start()
                f.btnZakljuci.PerformClick()
                sat.Stop()
            End Sub,
            Sub(ishod)
                Assert.True(CBool(Vrijednost("SELECT Zakljuceno FROM VPRGlava WHERE ID = " & id)), ishod.ToString())
                Assert.True(sat.Elapsed.TotalSeconds < 20, sat.Elapsed.ToString())
                ' SrediUREIRE writes the invoice on its own connection inside the lock's transaction.
                Dim r As DataTable = Tablica("SELECT Partner, Iznos FROM UreIre WHERE Ura = 0 AND VrstaDokumenta = 1")
                ' Exactly one outgoing row (Ura 0) of VrstaDokumenta 1 is expected in UreIre, with
                ' a positive Iznos.
                Assert.Equal(1, r.Rows.Count)
                Assert.True(CDec(r.Rows(0)("Iznos")) > 0)
            End Sub)
    End Sub

    <Fact>
    Public Sub DeviznaKalkAfterATradeOneTakesTheNextNumber()
        Dim broj As Decimal
        NaEkranu(Of frmPrimkaKalkulacijaDev)(
            Sub(f)
                ' A trade calculation 1 of MT 1 this year, keyed as frmKalkulacijaTrg keys it.
                Izvrsi("SET IDENTITY_INSERT KalkulacijeG ON; INSERT INTO KalkulacijeG (ID, MT, Godina, Broj, Datum, Zakljuceno, Storno) VALUES (" &
                       CLng("00001" & Format(Date.Today, "yy") & "1" & "1".PadLeft(10, "0"c)) & ", 1, " & Date.Today.Year & ", 1, '2026-03-10', 0, 0); SET IDENTITY_INSERT KalkulacijeG OFF")
            End Sub,
            Sub(f, partner)
                ' The number the screen proposes when it opens is read first. With trade
                ' calculation 1 already stored for MT 1 this year, it is expected to be 2, and the
                ' saved currency calculation keeps it.
                broj = f.nudBroj.Value
                f.cboDobavljac.SelectedValue = partner
                f.txtValuta.Text = "EUR"
                ' A rate of 1 makes currency and home prices equal: 5 in both, with NC 5 and MPC
                ' 10 for 2 of S1.
                f.nudTecaj.Value = 1
                f.nudIDArtikla.Value = Artikl("S1")
                f.nudKolicina.Value = 2
                f.nudFakturnaValuta.Value = 5
                f.nudFakturna.Value = 5
                f.nudNC.Value = 5
                f.nudMPC.Value = 10
                f.btnSpremi.PerformClick()
            End Sub,
            Sub(ishod)
                Assert.Equal(2D, broj)
                ' The trade calculation was inserted without DeviznaKalk, so the new one must be
                ' the only header with it set, numbered 2 and holding one line.
                Dim g As DataTable = Tablica("SELECT Broj FROM KalkulacijeG WHERE DeviznaKalk = 1")
                Assert.True(g.Rows.Count = 1, ishod.ToString())
                Assert.Equal(2, CInt(g.Rows(0)("Broj")))
                Assert.Equal(1, CInt(Vrijednost("SELECT COUNT(*) FROM KalkulacijeS k INNER JOIN KalkulacijeG g ON g.ID = k.ID WHERE g.DeviznaKalk = 1")))
            End Sub)
    End Sub

    <Fact>
    Public Sub DeviznaKalkZakljuciLocksTheCalculationAndItsReceipt()
        ' status and spremi are copied while the form is open. spremi starts True so the assertion
        ' fails if the job never reached the read.
        Dim status As String = Nothing
        Dim spremi As Boolean = True
        Dim id As Long
        NaEkranu(Of frmPrimkaKalkulacijaDev)(
            Sub(f)
            End Sub,
            Sub(f, partner)
                f.cboDobavljac.SelectedValue = partner
                f.txtValuta.Text = "EUR"
                f.nudTecaj.Value = 1
                f.nudIDArtikla.Value = Artikl("S1")
                f.nudKolicina.Value = 2
                f.nudFakturnaValuta.Value = 5
                f.nudFakturna.Value = 5
                f.nudNC.Value = 5
                f.nudMPC.Value = 10
                f.btnSpremi.PerformClick()
                ' The ID is taken after Spremi. The check expects a receipt in PrimkeG under that
                ' same ID, locked together with the calculation.
                id = CLng(f.nudIDKalk.Value)
                f.btnZakljuci.PerformClick()
                status = f.lblStatusDok.Text
                spremi = f.btnSpremi.Enabled
            End Sub,
            Sub(ishod)
                Assert.True(CBool(Vrijednost("SELECT Zakljuceno FROM KalkulacijeG WHERE ID = " & id)), ishod.ToString())
                Assert.True(CBool(Vrijednost("SELECT Zakljuceno FROM PrimkeG WHERE ID = " & id)))
                Assert.Equal("DOKUMENT ZAKLJUČEN !", status)
                Assert.False(spremi)
            End Sub)
    End Sub

    <Fact>
    Public Sub AmbalazaNewDocumentTakesItsPartnerOnTheFirstSpremi()
        ' Runs the shared packaging scenario with the proposed number still free when Spremi is
        ' clicked.
        AmbalazaSpremiSPartnerom(False)
    End Sub

    ''' <summary>
    ''' A new packaging document: the partner picked with Enter, one line, then Spremi. With
    ''' brojZauzet another user saves the proposed number first, so Spremi takes the next one.
    ''' </summary>
    Private Sub AmbalazaSpremiSPartnerom(brojZauzet As Boolean)
        ' The customer comes from AdresarEvidencijski, so the expected IDPartnera is that table's
        ' ID, not the partner NaEkranu made in Adresar.
        Dim evidencijski As Long
        NaEkranu(Of frmAmbalaza2)(
            Sub(f)
                Izvrsi("INSERT INTO AdresarEvidencijski (Naziv, Kupac, MT) VALUES ('KUPAC AMBALAŽE', 1, 1)")
                evidencijski = CLng(Vrijednost("SELECT MAX(ID) FROM AdresarEvidencijski"))
                ' The partner finder is answered as a user picks the row.
                SmartOffice.My.MyProject.Forms.frmFindKupac = Nothing
                ' Setting the default instance to Nothing just above makes this read create a
                ' fresh finder. Its Shown handler clicks Odaberi, so the finder picks its row as
                ' soon as it appears.
                Dim nadji = SmartOffice.My.MyProject.Forms.frmFindKupac
                AddHandler nadji.Shown, Sub(s, e) nadji.btnOdaberi.PerformClick()
            End Sub,
            Sub(f, partner)
                ' OnKeyDown is Protected, so Enter is delivered by reflection: first to the
                ' partner box, where the prepared finder answers, then to the EAN box for S1. A
                ' line of 2 at MPC 1 follows.
                Dim enter = GetType(Control).GetMethod("OnKeyDown", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic)
                enter.Invoke(f.txtPartner, {New KeyEventArgs(Keys.Enter)})
                f.txtEAN.Text = "3850001"
                enter.Invoke(f.txtEAN, {New KeyEventArgs(Keys.Enter)})
                f.nudKolicinaIzlaz.Value = 2
                f.nudMPC.Value = 1
                ' This insert names ID 1 without IDENTITY_INSERT, which SQL Server allows only on
                ' a column that is not an identity. The fixed ID lets the check leave this row out
                ' with WHERE ID <> 1.
                If brojZauzet Then Izvrsi("INSERT INTO AmbalazaG (ID, MT, Godina, Broj, Datum, IDPartnera, Napomena, Zakljuceno, Storno) VALUES (1, 1, " & f.nudGodina.Value & ", " & f.nudBroj.Value & ", '2026-01-02', 0, '', 0, 0)")
                f.btnSpremi.PerformClick()
            End Sub,
            Sub(ishod)
                ' Exactly one other header must exist, and it must carry the evidencijski
                ' customer, so moving to the next free number must keep the partner.
                Dim g As DataTable = Tablica("SELECT IDPartnera FROM AmbalazaG" & If(brojZauzet, " WHERE ID <> 1", ""))
                Assert.True(g.Rows.Count = 1, ishod.ToString())
                Assert.Equal(evidencijski, CLng(g.Rows(0)("IDPartnera")))
            End Sub)
    End Sub

    <Fact>
    Public Sub UnosUlaznihRacunaOpensOnTheDefaultMTAndSaves()
        Dim mt As Object = Nothing
        NaEkranu(Of frmUnosUlaznogRacuna)(
            Sub(f)
            End Sub,
            Sub(f, partner)
                ' The MT combo is read before anything is touched. NaEkranu saved DefMT as 1, so 1
                ' is expected.
                mt = f.cboMT.SelectedValue
                ' A new invoice numbered R-77 for 125 from the partner, saved once. It is expected
                ' as the only incoming row (Ura = 1) in UreIre, on MT 1.
                f.btnNoviUnos.PerformClick()
                f.cboDobavljac.SelectedValue = partner
                f.txtBrojRacuna.Text = "R-77"
                f.nudBruttoIznos.Value = 125
                f.btnSpremi.PerformClick()
            End Sub,
            Sub(ishod)
                Assert.Equal(1L, CLng(mt))
                Dim r As DataTable = Tablica("SELECT MT, BrRacuna, Iznos FROM UreIre WHERE Ura = 1")
                Assert.True(r.Rows.Count = 1, ishod.ToString())
                Assert.Equal(1, CInt(r.Rows(0)("MT")))
                Assert.Equal(125D, CDec(r.Rows(0)("Iznos")))
            End Sub)
    End Sub

    <Fact>
    Public Sub AutoBrzeTipkeKeepsTheTillsKeysWhenNoDepartmentIsTicked()
        NaEkranu(Of frmAutoBrzeTipke)(
            Sub(f)
                ' Till 1 of MT 1 in Brivovik, with one small key for S1. Spremi with no department
                ' ticked is expected to leave that key as it was.
                Izvrsi("INSERT INTO Brivovik (BrBrivovik, NazivBrivovik, MT) VALUES (1, 'KASA 1', 1)")
                frmBrzeTipke.SpremiTipku(1, 1, 1, 1, 0, Artikl("S1"), -16776961, "SOK")
            End Sub,
            Sub(f, partner)
                f.btnSpremi.PerformClick()
            End Sub,
            Sub(ishod)
                Dim t As DataTable = Tablica("SELECT Tekst FROM Favoriti WHERE MT = 1 AND Kasa = 1 AND Mali = 1")
                Assert.True(t.Rows.Count = 1, ishod.ToString())
                Assert.Equal("SOK", CStr(t.Rows(0)("Tekst")))
            End Sub)
    End Sub

    <Fact>
    Public Sub AzuriranjeNormativaRebuildsAShipmentLineWithTheGrossNormative()
        Dim id As Long
        NaEkranu(Of frmAzuriranjeNormativa)(
            Sub(f)
                ' P1 is a product and Z1 its ingredient. The active 'U' normative for MT −1 uses
                ' 0.2 net and 0.25 gross of Z1 per piece.
                Izvrsi("INSERT INTO Artikli (Naziv, Vrsta, Aktivan, Sifra, Odjel, Porez) VALUES ('PALAČINKA', 0, 1, 'P1', 1, 1)")
                Izvrsi("INSERT INTO Artikli (Naziv, Vrsta, Aktivan, Sifra, Odjel, Porez) VALUES ('BRAŠNO', 2, 1, 'Z1', 1, 1)")
                Izvrsi("INSERT INTO NormG (idartikla, MT, vrsta, aktivan) VALUES (" & Artikl("P1") & ", -1, 'U', 1)")
                Izvrsi("INSERT INTO NormS (idNorm, IDSastojka, NormativNeto, NormativBruto) SELECT MAX(idNorm), " & Artikl("Z1") & ", 0.2, 0.25 FROM NormG")
                ' A delivery note of 4 P1 on 10 March 2026 with no normative rows yet. The run
                ' over March is expected to write one OtpremnicaN row carrying the normative's 0.2
                ' and 0.25 as they stand.
                Izvrsi("INSERT INTO OtpremnicaG (MT, Godina, Broj, Datum) VALUES (1, 2026, 1, '2026-03-10 12:00:00')")
                id = CLng(Vrijednost("SELECT MAX(ID) FROM OtpremnicaG"))
                Izvrsi("INSERT INTO OtpremnicaS (ID, BrStavke, IDArtikla, Kolicina, NazivArtikla) VALUES (" & id & ", 1, " & Artikl("P1") & ", 4, 'PALAČINKA')")
            End Sub,
            Sub(f, partner)
                f.rbOtpremnice.Checked = True
                f.chkSviArtikli.Checked = True
                f.dtpDatumOd.Value = New Date(2026, 3, 1)
                f.dtpDatumDo.Value = New Date(2026, 3, 31)
                f.btnPrikazi.PerformClick()
                f.btnOdaberiSve.PerformClick()
                f.btnPokreni.PerformClick()
            End Sub,
            Sub(ishod)
                Dim n As DataTable = Tablica("SELECT IDSastojka, NormativNetto, NormativBrutto FROM OtpremnicaN WHERE ID = " & id)
                Assert.True(n.Rows.Count = 1, ishod.ToString())
                Assert.Equal(Artikl("Z1"), CLng(n.Rows(0)("IDSastojka")))
                Assert.Equal(0.2D, CDec(n.Rows(0)("NormativNetto")))
                Assert.Equal(0.25D, CDec(n.Rows(0)("NormativBrutto")))
            End Sub)
    End Sub

    <Fact>
    Public Sub CjenikUgoTopUpArchivesTheReplacedPriceWithItsOwnActivation()
        NaEkranu(Of frmCjenikUgo)(
            Sub(f)
                ' The Aplikacija setting is saved in pripremi, before the form is created, so its
                ' load already reads it.
                SaveSetting("Bratenex", "OM", "Aplikacija", "2")
                Izvrsi("INSERT INTO Brivovik (BrBrivovik, NazivBrivovik, MT) VALUES (1, 'KASA 1', 1)")
                ' The active price of S1 is 10, created on 4 January and activated on 5 January at
                ' 08:00 by one user. The prepared price 12 comes from another user.
                Izvrsi("INSERT INTO Cjenik (MT, IDArtikla, Kasa, MPC1, UserKreiranja, DatumKreiranja, UserAktiviranja, DatumAktiviranja) SELECT 1, ID, 1, 10, 'ANA', '2026-01-04 08:00:00', 'ANA', '2026-01-05 08:00:00' FROM Artikli WHERE Sifra = 'S1'")
                Izvrsi("INSERT INTO CjenikPriprema (MT, IDArtikla, Kasa, MPC1, UserKreiranja, DatumKreiranja, DatumOd) SELECT 1, ID, 1, 12, 'IVA', '2026-02-01 08:00:00', '2026-02-01' FROM Artikli WHERE Sifra = 'S1'")
            End Sub,
            Sub(f, partner)
                ' The prepared list is shown, its first row ticked in Odabir, and activated. S1 is
                ' expected to become 12, while the 10 moves to CjenikArhiva with its own
                ' activation user and time kept and a deactivating user filled in.
                f.rbCjenikPriprema.Checked = True
                f.btnPrikaži.PerformClick()
                f.dgvCjenik.Rows(0).Cells("Odabir").Value = True
                f.btnAktiviraj.PerformClick()
            End Sub,
            Sub(ishod)
                Assert.Equal(12D, CDec(Vrijednost("SELECT MPC1 FROM Cjenik")))
                Dim a As DataTable = Tablica("SELECT MPC1, UserAktiviranja, DatumAktiviranja, UserDeaktiviranja FROM CjenikArhiva")
                Assert.True(a.Rows.Count = 1, ishod.ToString())
                Assert.Equal(10D, CDec(a.Rows(0)("MPC1")))
                Assert.Equal("ANA", CStr(a.Rows(0)("UserAktiviranja")))
                Assert.Equal(New Date(2026, 1, 5, 8, 0, 0), CDate(a.Rows(0)("DatumAktiviranja")))
                Assert.NotEqual("", CStr(a.Rows(0)("UserDeaktiviranja")))
            End Sub)
    End Sub

    <Fact>
    Public Sub InventuraPripremaAtYearEndStopsOnAnOpenReceiptOfThatYear()
        ' Last year, so a stocktake dated 31 December falls in the same year as the receipt of 20
        ' December that is still open.
        Dim godina As Integer = Date.Today.Year - 1
        Dim lista As DataTable = Nothing
        ' As the menu's Priprema trgovačke inventure opens it; a receipt of last December is still open.
        NaEkranu(Of frmInventuraPriprema)(
            Sub(f)
                f.lblVrstaSkladista.Text = "T"
                ' An open trade receipt (Zakljuceno 0, Storno 0) of last year on storage 'T', the
                ' same storage as the label set just above.
                Izvrsi("INSERT INTO PrimkeG (MT, Godina, BrojPrimke, Datum, Zakljuceno, Storno, VrstaSkladista) VALUES (1, " & godina & ", 1, '" & godina & "-12-20', 0, 0, 'T')")
            End Sub,
            Sub(f, partner)
                ' Dated the end of last year, as a stocktake prepared in January is.
                f.dtpDatum.Value = New Date(godina, 12, 31, 20, 0, 0)
                ' Pripremi is expected to stop and show frmNezakljuceniDokumenti. Its grid's table
                ' is copied while that form is still open.
                f.btnPripremi.PerformClick()
                lista = TryCast(SmartOffice.My.MyProject.Forms.frmNezakljuceniDokumenti.dgv.DataSource, DataTable)
            End Sub,
            Sub(ishod)
                ' Both default instances are cleared so later tests get fresh forms. With the
                ' preparation stopped, no inventory header may exist.
                SmartOffice.My.MyProject.Forms.frmNezakljuceniDokumenti = Nothing
                SmartOffice.My.MyProject.Forms.frmGlavniForm = Nothing
                Assert.True(lista IsNot Nothing AndAlso lista.Rows.Count = 1, ishod.ToString())
                Assert.Equal(0, CInt(Vrijednost("SELECT COUNT(*) FROM InventuraG")))
            End Sub)
    End Sub

    <Fact>
    Public Sub AmbalazaNewDocumentKeepsItsPartnerWhenItsNumberIsTakenBeforeSpremi()
        AmbalazaSpremiSPartnerom(True)
    End Sub

    <Fact>
    Public Sub MedjuskladisnicaTrgMakesNoIncomingWhileTheReceivingMTHasNoOpenDay()
        ' The ID of the outgoing transfer, built as a digit string and parsed as a Long. It is
        ' inserted under IDENTITY_INSERT so the row has exactly this ID.
        Dim izlaz As Long = CLng("00001" & Format(Date.Today, "yy") & "01" & "1".PadLeft(9, "0"c))
        ' As the menu's Međuskladišni izlaz opens it, in the standalone program that generates the incoming one by hand.
        NaEkranu(Of frmMedjuskladisnicaTrg)(
            Sub(f)
                ' Both settings are saved in pripremi, before the form is shown, so the screen
                ' reads them from its start.
                SaveSetting("Bratenex", "OM", "Aplikacija", "2")
                SaveSetting("Bratenex", "OM", "AutoGeneriranjeMedjuskladisniceTRG", "1")
                ' MT 2 exists and is active, but NaEkranu opened a fiscal day for MT 1 only.
                Izvrsi("INSERT INTO MT (MT, NazivMT, Aktivan, Vrsta) VALUES (2, 'MT 2', 1, 3)")
                ' A closed transfer of 3 S1 from MT 1, whose day is open, to MT 2, whose day is not.
                Izvrsi("SET IDENTITY_INSERT MedjusklG ON; INSERT INTO MedjusklG (ID, Otpremno, Dopremno, Godina, RBMedjuskl, Datum, Ulaz, Zakljuceno, Storno, VrstaSkladista, Z) VALUES (" &
                       izlaz & ", 1, 2, " & Date.Today.Year & ", 1, '" & Format(Date.Today, "yyyy-MM-dd") & "', 0, 1, 0, 'T', 1); SET IDENTITY_INSERT MedjusklG OFF")
                ' One line of 3 S1 at NC 8 and MPC 10, with VAT 1 at 25 %.
                Izvrsi("INSERT INTO MedjusklS (IDGlave, BrStavke, IDArtikla, Kolicina, NC, MPC, PDVID, PDVStopa, EAN) VALUES (" & izlaz & ", 1, " & Artikl("S1") & ", 3, 8, 10, 1, 25, '3850001')")
                f.chkUlaz.Checked = False
                f.chkKonsignacija.Checked = False
            End Sub,
            Sub(f, partner)
                ' Number 1 loads the locked outgoing transfer. Generating its incoming side is
                ' expected to write no MedjusklG row with Ulaz = 1 while MT 2 has no open day.
                f.nudBroj.Value = 1
                f.btnGenerirajUlaz.PerformClick()
            End Sub,
            Sub(ishod)
                Assert.True(CInt(Vrijednost("SELECT COUNT(*) FROM MedjusklG WHERE Ulaz = 1")) = 0, ishod.ToString())
            End Sub)
    End Sub

    ''' <summary>
    ''' A catering return with one article on two lines under two EANs (2 + 2) while the stock is 3,
    ''' closed with negative stock not allowed: the article would go to -1, so it is listed and the
    ''' return stays open.
    ''' </summary>
    <Fact>
    Public Sub PovratUGOCloseCountsAnArticlesLinesUnderAllItsEANs()
        NaEkranu(Of frmPovratUGO)(
            Sub(f)
                ' Saved in pripremi, before the screen exists, so the close later reads the
                ' setting as on.
                SaveSetting("Bratenex", "OM", "NedozvoljenOdlazakUminus", "1")
                ' K1 is a new article with no EAN rows. The two return lines name EANs 3850101 and
                ' 3850102, which belong to no article.
                Izvrsi("INSERT INTO Artikli (Naziv, Vrsta, Aktivan, Sifra, Odjel, Porez, PP, Ambalaza) VALUES ('KAVA', 2, 1, 'K1', 1, 1, 0, 0)")
                Dim kava As Long = Artikl("K1")
                Dim juce As String = Format(Date.Today.AddDays(-1), "yyyy-MM-dd")
                ' Yesterday's locked receipt puts 3 K1 into catering stock at NC 2. The return's 2
                ' + 2 = 4 would therefore end at 3 − 4 = −1.
                Izvrsi("INSERT INTO PrimkeG (MT, Godina, BrojPrimke, Datum, Zakljuceno, Storno, VrstaSkladista, DatumZaklj) VALUES (1, " & Date.Today.Year & ", 1, '" & juce & "', 1, 0, 'U', '" & juce & " 10:00:00')")
                Izvrsi("INSERT INTO PrimkeS (IDGlave, Kolicina, IDArtikla, BrStavke, NC) SELECT MAX(ID), 3, " & kava & ", 1, 2 FROM PrimkeG")
                ' The return itself: open, dated today, partner 0 and Z 1.
                Izvrsi("INSERT INTO PovratG (MT, Godina, BrojPovrata, Datum, PartnerID, Zakljuceno, Storno, VrstaSkladista, Z) VALUES (1, " & Date.Today.Year & ", 1, '" & Format(Date.Today, "yyyy-MM-dd") & "', 0, 0, 0, 'U', 1)")
                Izvrsi("INSERT INTO PovratS (IDGlave, BrStavke, IDArtikla, UnesenaKolicina, Kolicina, UdioJMJ, NC, EAN) SELECT MAX(ID), 1, " & kava & ", 2, 2, 1, 2, '3850101' FROM PovratG")
                Izvrsi("INSERT INTO PovratS (IDGlave, BrStavke, IDArtikla, UnesenaKolicina, Kolicina, UdioJMJ, NC, EAN) SELECT MAX(ID), 2, " & kava & ", 2, 2, 1, 2, '3850102' FROM PovratG")
            End Sub,
            Sub(f, partner)
                ' Number 1 loads the return. Zakljuci is then expected to open frmArtikliUMinusu
                ' and leave Zakljuceno unset.
                f.nudBroj.Value = 1
                f.btnZakljuci.PerformClick()
            End Sub,
            Sub(ishod)
                ' The default instance is cleared so the list opened by the close does not carry
                ' into later tests.
                SmartOffice.My.MyProject.Forms.frmArtikliUMinusu = Nothing
                Assert.False(CBool(Vrijednost("SELECT Zakljuceno FROM PovratG")), ishod.ToString())
                Assert.Contains("frmArtikliUMinusu", ishod.Otvoreno)
            End Sub)
    End Sub

    ''' <summary>
    ''' A new trade return: the first article scanned has a defined tax (VAT 1), so no "tax not
    ''' defined" message comes up for it.
    ''' </summary>
    <Fact>
    Public Sub PovratnicaTrgFirstArticleIsCheckedForItsOwnTax()
        NaEkranu(Of frmPovratnicaTrg)(
            Sub(f)
            End Sub,
            Sub(f, partner)
                f.txtEAN.Text = "3850001"
                ' Enter on the EAN is expected to load S1 into the article field without a "PDV
                ' nije definiran" message, since S1 has Porez 1.
                GetType(Control).GetMethod("OnKeyDown", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(f.txtEAN, {New KeyEventArgs(Keys.Enter)})
            End Sub,
            Sub(ishod)
                ' The article field is read from the one frmPovratnicaTrg in ishod.Forme and must
                ' hold S1's ID.
                Assert.Equal(Artikl("S1"), CLng(ishod.Forme.OfType(Of frmPovratnicaTrg)().Single().nudIDArtikla.Value))
                Assert.DoesNotContain(ishod.Poruke, Function(p) p.Contains("PDV nije definiran"))
            End Sub)
    End Sub

    ''' <summary>
    ''' A foreign-currency calculation of two lines, each with a price for another country: Delete on
    ''' the first line moves the second line's country price to line 1 with the line itself.
    ''' </summary>
    <Fact>
    Public Sub DeviznaKalkDeletingALineMovesTheCountryPricesOfTheLaterLines()
        Dim id As Long
        NaEkranu(Of frmPrimkaKalkulacijaDev)(
            Sub(f)
            End Sub,
            Sub(f, partner)
                f.cboDobavljac.SelectedValue = partner
                f.txtValuta.Text = "EUR"
                f.nudTecaj.Value = 1
                ' Two lines saved through the screen, S1 then S2, each 2 at 5 with MPC 10, become
                ' RB 1 and RB 2.
                For Each a In {"S1", "S2"}
                    f.nudIDArtikla.Value = Artikl(a)
                    f.nudKolicina.Value = 2
                    f.nudFakturnaValuta.Value = 5
                    f.nudFakturna.Value = 5
                    f.nudNC.Value = 5
                    f.nudMPC.Value = 10
                    f.btnSpremi.PerformClick()
                Next
                id = CLng(f.nudIDKalk.Value)
                ' Country prices for country 2 are written straight to KalkulacijeS_Drzave, one
                ' per line and keyed by the same RB.
                Izvrsi("INSERT INTO KalkulacijeS_Drzave (ID, RB, IDArtikla, IDDrzave, MPC) VALUES (" & id & ", 1, " & Artikl("S1") & ", 2, 1)")
                Izvrsi("INSERT INTO KalkulacijeS_Drzave (ID, RB, IDArtikla, IDDrzave, MPC) VALUES (" & id & ", 2, " & Artikl("S2") & ", 2, 2)")
                f.dgvPrimkaKalk.ClearSelection()
                f.dgvPrimkaKalk.Rows(0).Selected = True
                GetType(Control).GetMethod("OnKeyDown", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(f.dgvPrimkaKalk, {New KeyEventArgs(Keys.Delete)})
            End Sub,
            Sub(ishod)
                Assert.Equal(1, CInt(Vrijednost("SELECT COUNT(*) FROM KalkulacijeS WHERE ID = " & id)))
                Dim d As DataTable = Tablica("SELECT RB, IDArtikla FROM KalkulacijeS_Drzave WHERE ID = " & id)
                Assert.True(d.Rows.Count = 1, ishod.ToString())
                Assert.Equal(1, CInt(d.Rows(0)("RB")))
                Assert.Equal(Artikl("S2"), CLng(d.Rows(0)("IDArtikla")))
            End Sub)
    End Sub

    ''' <summary>
    ''' A trade receipt whose second line's article no longer exists: clicking the first line, then
    ''' the second, leaves no article or quantity of the first line on the second line's number.
    ''' </summary>
    <Fact>
    Public Sub PrimkaTrgALineWithoutItsArticleDoesNotKeepThePreviousLine()
        ' idArtikla starts at −1 so the check fails if the job never copies the field.
        Dim idArtikla As Decimal = -1
        Dim rb As Decimal
        NaEkranu(Of frmPrimkaTrg)(
            Sub(f)
                Izvrsi("INSERT INTO PrimkeG (MT, Godina, BrojPrimke, Datum, Zakljuceno, Storno, VrstaSkladista) VALUES (1, " & Date.Today.Year & ", 1, '" & Format(Date.Today, "yyyy-MM-dd") & "', 0, 0, 'T')")
                Izvrsi("INSERT INTO PrimkeS (IDGlave, BrStavke, IDArtikla, Kolicina, MPC, EAN, UdioJMJ) SELECT MAX(ID), 1, " & Artikl("S1") & ", 3, 10, '3850001', 1 FROM PrimkeG")
                Izvrsi("INSERT INTO PrimkeS (IDGlave, BrStavke, IDArtikla, Kolicina, MPC, EAN, UdioJMJ) SELECT MAX(ID), 2, 999999, 5, 10, '3859999', 1 FROM PrimkeG")
            End Sub,
            Sub(f, partner)
                ' Looks up Protected Control methods by name, so LostFocus and Click can be raised
                ' as a user would raise them.
                Dim metoda = Function(ime As String) GetType(Control).GetMethod(ime, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic)
                f.nudBroj.Value = 1
                ' LostFocus on the number box loads receipt 1 and its lines into the grid.
                metoda("OnLostFocus").Invoke(f.nudBroj, {EventArgs.Empty})
                ' Row 0 (3 S1) is clicked first, then row 1. Afterwards the article field must
                ' hold 0 rather than S1, and the line number field is expected at 3.
                For Each i In {0, 1}
                    f.dgvPrimke.ClearSelection()
                    f.dgvPrimke.Rows(i).Selected = True
                    metoda("OnClick").Invoke(f.dgvPrimke, {EventArgs.Empty})
                Next
                idArtikla = f.nudIDArtikla.Value
                rb = f.nudRB.Value
            End Sub,
            Sub(ishod)
                Assert.True(idArtikla = 0, ishod.ToString() & " IDArtikla " & idArtikla)
                Assert.Equal(3D, rb)
            End Sub)
    End Sub

    ''' <summary>
    ''' A foreign-currency catering receipt with one article on two lines under two EANs (-2 and -2)
    ''' while the stock is 3, closed with negative stock not allowed: the article would go to -1, so
    ''' it is listed and the receipt stays open.
    ''' </summary>
    <Fact>
    Public Sub PrimkaUGODevCloseCountsAnArticlesLinesUnderAllItsEANs()
        NaEkranu(Of frmPrimkaUGO_DEV)(
            Sub(f)
                SaveSetting("Bratenex", "OM", "NedozvoljenOdlazakUminus", "1")
                Izvrsi("INSERT INTO Artikli (Naziv, Vrsta, Aktivan, Sifra, Odjel, Porez, PP, Ambalaza) VALUES ('KAVA', 2, 1, 'K1', 1, 1, 0, 0)")
                Dim kava As Long = Artikl("K1")
                Dim juce As String = Format(Date.Today.AddDays(-1), "yyyy-MM-dd")
                ' Receipt 1, locked yesterday, holds 3 K1. Receipt 2 is open today with two lines
                ' of −2 K1 under different EANs, −4 together, which would take the stock to −1.
                Izvrsi("INSERT INTO PrimkeG (MT, Godina, BrojPrimke, Datum, Zakljuceno, Storno, VrstaSkladista, DatumZaklj) VALUES (1, " & Date.Today.Year & ", 1, '" & juce & "', 1, 0, 'U', '" & juce & " 10:00:00')")
                Izvrsi("INSERT INTO PrimkeS (IDGlave, Kolicina, IDArtikla, BrStavke, NC) SELECT MAX(ID), 3, " & kava & ", 1, 2 FROM PrimkeG")
                Izvrsi("INSERT INTO PrimkeG (MT, Godina, BrojPrimke, Datum, Zakljuceno, Storno, VrstaSkladista, Z) VALUES (1, " & Date.Today.Year & ", 2, '" & Format(Date.Today, "yyyy-MM-dd") & "', 0, 0, 'U', 1)")
                Izvrsi("INSERT INTO PrimkeS (IDGlave, BrStavke, IDArtikla, UnesenaKolicina, Kolicina, UdioJMJ, NC, EAN) SELECT MAX(ID), 1, " & kava & ", -2, -2, 1, 2, '3850101' FROM PrimkeG")
                Izvrsi("INSERT INTO PrimkeS (IDGlave, BrStavke, IDArtikla, UnesenaKolicina, Kolicina, UdioJMJ, NC, EAN) SELECT MAX(ID), 2, " & kava & ", -2, -2, 1, 2, '3850102' FROM PrimkeG")
            End Sub,
            Sub(f, partner)
                ' Number 2 loads the open receipt. The close must list K1 and leave Zakljuceno
                ' unset.
                f.nudBroj.Value = 2
                f.btnZakljuci.PerformClick()
            End Sub,
            Sub(ishod)
                SmartOffice.My.MyProject.Forms.frmArtikliUMinusu = Nothing
                Assert.False(CBool(Vrijednost("SELECT Zakljuceno FROM PrimkeG WHERE BrojPrimke = 2")), ishod.ToString())
                Assert.Contains("frmArtikliUMinusu", ishod.Otvoreno)
            End Sub)
    End Sub

    ''' <summary>
    ''' Devizna primka ugo: a line of 12 at 10.00 (rate 1) with a 10 % discount and 25 % VAT comes
    ''' to 108.00, and its VAT is taken on that amount: 27.00.
    ''' </summary>
    <Fact>
    Public Sub PrimkaUGODevLineVatIsOnTheDiscountedAmount()
        Dim iznos, pdv As Decimal
        NaEkranu(Of frmPrimkaUGO_DEV)(
            Sub(f)
            End Sub,
            Sub(f, partner)
                ' A rate of 1 keeps the currency price 10 as the home price. 12 at 10 is 120, less
                ' 10 % is 108, and 25 % of 108 is 27.
                f.nudTecaj.Value = 1
                f.nudCijena_Valuta.Value = 10
                f.nudUdioJMJ.Value = 1
                f.nudKolicina.Value = 12
                f.nudPDVP.Value = 25
                f.nudRabat.Value = 10
                ' LostFocus on the discount box is what makes the screen work out the line here,
                ' so it is raised by reflection after every field is set.
                GetType(Control).GetMethod("OnLostFocus", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(f.nudRabat, {EventArgs.Empty})
                iznos = f.nudIznos.Value
                pdv = f.nudPDV.Value
            End Sub,
            Sub(ishod)
                Assert.True(iznos = 108D, ishod.ToString() & " Iznos " & iznos)
                Assert.Equal(27D, pdv)
            End Sub)
    End Sub

    ''' <summary>
    ''' Primka ugo: the same line, its VAT taken on the discounted amount.
    ''' </summary>
    <Fact>
    Public Sub PrimkaUGOLineVatIsOnTheDiscountedAmount()
        Dim iznos, pdv As Decimal
        NaEkranu(Of frmPrimkaUGO)(
            Sub(f)
            End Sub,
            Sub(f, partner)
                ' The same figures without a rate: 12 × 10 = 120, less 10 % = 108, VAT 25 % of 108
                ' = 27, not the 30 that VAT on the undiscounted 120 would give.
                f.nudUdioJMJ.Value = 1
                f.nudCijena.Value = 10
                f.nudKolicina.Value = 12
                f.nudPDVP.Value = 25
                f.nudRabat.Value = 10
                GetType(Control).GetMethod("OnLostFocus", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(f.nudRabat, {EventArgs.Empty})
                iznos = f.nudIznos.Value
                pdv = f.nudPDV.Value
            End Sub,
            Sub(ishod)
                Assert.True(iznos = 108D, ishod.ToString() & " Iznos " & iznos)
                Assert.Equal(27D, pdv)
            End Sub)
    End Sub

    ''' <summary>
    ''' Primka ugo with the purchase price change warning on (10 %): a line added to a saved receipt
    ''' after the supplier field was cleared is saved, with no exception.
    ''' </summary>
    <Fact>
    Public Sub PrimkaUGOSavesALineWithThePriceWarningOnAndNoSupplier()
        ' The warning threshold is a shared program setting, so its value is kept here and put
        ' back in Finally even if the test fails.
        Dim upozorenje As Integer = modVI_Postavke.my_app.upozori_na_promjenu_nc_posto
        Try
            NaEkranu(Of frmPrimkaUGO)(
                Sub(f)
                    Izvrsi("INSERT INTO PrimkeG (MT, Godina, BrojPrimke, Datum, Zakljuceno, Storno, VrstaSkladista, Z) VALUES (1, " & Date.Today.Year & ", 1, '" & Format(Date.Today, "yyyy-MM-dd") & "', 0, 0, 'U', 1)")
                End Sub,
                Sub(f, partner)
                    ' Set inside the job, after the form has loaded. The receipt is loaded by
                    ' number and its supplier text cleared, then a line of 2 S1 at 5 is saved.
                    modVI_Postavke.my_app.upozori_na_promjenu_nc_posto = 10
                    f.nudBroj.Value = 1
                    f.txt_dobavljac.Text = ""
                    f.nudIDArtikla.Value = Artikl("S1")
                    f.txtEAN.Text = "3850001"
                    f.nudKolicina.Value = 2
                    f.nudKolicinaJMJ.Value = 2
                    f.nudUdioJMJ.Value = 1
                    f.nudCijena.Value = 5
                    f.nudCijenaJMJ.Value = 5
                    f.btnSpremi.PerformClick()
                End Sub,
                Sub(ishod)
                    ' Greske must be empty, and exactly one PrimkeS row of S1 must have been
                    ' saved.
                    Assert.Empty(ishod.Greske)
                    Assert.True(CInt(Vrijednost("SELECT COUNT(*) FROM PrimkeS WHERE IDArtikla = " & Artikl("S1"))) = 1, ishod.ToString())
                End Sub)
        Finally
            modVI_Postavke.my_app.upozori_na_promjenu_nc_posto = upozorenje
        End Try
    End Sub

    ''' <summary>
    ''' Provjera ulaznih računa: loaded by receipt number after a load over the period, the
    ''' period's returns are gone, and the totals are the receipt's alone.
    ''' </summary>
    <Fact>
    Public Sub ProvjeraUlaznihRacunaLoadByReceiptLeavesOutThePeriodsReturns()
        Dim prije, povrat, ukupno As Decimal
        ' The first day of the current month, so both documents fall in a period that includes
        ' today.
        Dim dan As String = Format(DateSerial(Date.Today.Year, Date.Today.Month, 1), "yyyy-MM-dd")
        NaEkranu(Of frmProvjeraUlaznihRacuna)(
            Sub(f)
            End Sub,
            Sub(f, partner)
                ' The receipt and the return are inserted inside the job, after the screen has
                ' loaded, both locked and for the partner. The receipt comes to 2 × 10 = 20 and
                ' the return to 1 × 3 = 3.
                Izvrsi("INSERT INTO PrimkeG (MT, Godina, BrojPrimke, Datum, PartnerID, Zakljuceno, VrstaSkladista) VALUES (1, " & Date.Today.Year & ", 5, '" & dan & "', " & partner & ", 1, 'T')")
                Izvrsi("INSERT INTO PrimkeS (IDGlave, BrStavke, IDArtikla, Kolicina, NC) SELECT MAX(ID), 1, " & Artikl("S1") & ", 2, 10 FROM PrimkeG")
                Izvrsi("INSERT INTO PovratG (MT, Godina, BrojPovrata, Datum, PartnerID, Zakljuceno, VrstaSkladista) VALUES (1, " & Date.Today.Year & ", 1, '" & dan & "', " & partner & ", 1, 'T')")
                Izvrsi("INSERT INTO PovratS (IDGlave, BrStavke, IDArtikla, Kolicina, NC) SELECT MAX(ID), 1, " & Artikl("S2") & ", 1, 3 FROM PovratG")
                f.cboDobavljac.SelectedValue = partner
                ' The period load is expected to select the return's 3. Loading receipt 5
                ' afterwards must clear that to 0, so the total is the receipt's 20 alone.
                f.rbPeriod.Checked = True
                f.btnPrikaz.PerformClick()
                prije = f.nudIznosOdabranihPovrata.Value
                f.rbPrimka.Checked = True
                f.nudBrojPrimke.Value = 5
                f.btnPrikaz.PerformClick()
                povrat = f.nudIznosOdabranihPovrata.Value
                ukupno = f.nudUkupnoPrimkePovrat.Value
            End Sub,
            Sub(ishod)
                Assert.True(prije = 3D, ishod.ToString())
                Assert.Equal(0D, povrat)
                Assert.Equal(20D, ukupno)
            End Sub)
    End Sub

    ''' <summary>Provjera ulaznih računa: Ispis with no invoice loaded (ID 0 finds no row) prints nothing and takes the wait form down.</summary>
    <Fact>
    Public Sub ProvjeraUlaznihRacunaPrintOfNoInvoiceClosesTheWaitForm()
        ' Whether the wait form is still up is read right after Ispis, inside the job.
        Dim radim As Boolean
        Try
            NaEkranu(Of frmProvjeraUlaznihRacuna)(
                Sub(f)
                End Sub,
                Sub(f, partner)
                    f.btnIspis.PerformClick()
                    radim = DevExpress.XtraSplashScreen.SplashScreenManager.Default IsNot Nothing
                End Sub,
                Sub(ishod)
                    Assert.False(radim, ishod.ToString())
                End Sub)
        Finally
            ' The wait form is closed in Finally in every case, so it cannot remain over the next
            ' test.
            DevExpress.XtraSplashScreen.SplashScreenManager.CloseForm(False)
        End Try
    End Sub

    ''' <summary>Obračun kala: a document saved without an error takes the wait form down.</summary>
    <Fact>
    Public Sub KaloSaveClosesTheWaitForm()
        Dim radim As Boolean
        Try
            NaEkranu(Of frm_kalo)(
                Sub(f)
                End Sub,
                Sub(f, partner)
                    ' Both dates are today, inside the open fiscal day. The save is expected to
                    ' write one KaloG header and take the wait form down.
                    f.dtpPeriodDo.Value = Date.Today
                    f.dtpDatum.Value = Date.Today
                    f.btnSpremi.PerformClick()
                    radim = DevExpress.XtraSplashScreen.SplashScreenManager.Default IsNot Nothing
                End Sub,
                Sub(ishod)
                    Assert.True(CInt(Vrijednost("SELECT COUNT(*) FROM KaloG")) = 1, ishod.ToString())
                    Assert.False(radim)
                End Sub)
        Finally
            DevExpress.XtraSplashScreen.SplashScreenManager.CloseForm(False)
        End Try
    End Sub

    ''' <summary>Obračun kala: a calculation whose procedure fails says so.</summary>
    <Fact>
    Public Sub KaloCalculationThatFailsShowsAnError()
        NaEkranu(Of frm_kalo)(
            Sub(f)
                ' Dropping the stored procedure makes Izracunaj fail inside the screen, which must
                ' then show "GREŠKA PRI PRIKAZU".
                Izvrsi("DROP PROCEDURE obracun_kala")
            End Sub,
            Sub(f, partner)
                f.btnIzracunaj.PerformClick()
            End Sub,
            Sub(ishod)
                Assert.Contains(ishod.Poruke, Function(p) p.Contains("GREŠKA PRI PRIKAZU"))
            End Sub)
    End Sub

    ''' <summary>Obračun kala: a save whose second item has no consumption fails and leaves the saved items as they were.</summary>
    <Fact>
    Public Sub KaloSaveThatFailsKeepsTheSavedItems()
        ' Columns added without a type are String, so the grid holds the figures as text, as a
        ' user types them.
        Dim stavke As New DataTable()
        For Each c In {"idartikla", "idkala", "utrosak", "postotak", "kalo", "porez"}
            stavke.Columns.Add(c)
        Next
        NaEkranu(Of frm_kalo)(
            Sub(f)
            End Sub,
            Sub(f, partner)
                f.dtpPeriodDo.Value = Date.Today
                f.dtpDatum.Value = Date.Today
                ' The first save writes one item, S1 with kalo 0.2.
                stavke.Rows.Add(Artikl("S1"), 1, "10", "2", "0.2", 1)
                f.dg_kalo.DataSource = stavke
                f.btnSpremi.PerformClick()
                ' The first item's kalo is then changed to 0.5, and a second item without
                ' consumption (empty utrosak) is added. The second save must fail as a whole, so
                ' KaloS still sums to 0.2, not 0.5.
                stavke.Rows(0)("kalo") = "0.5"
                stavke.Rows.Add(Artikl("S2"), 1, "", "2", "0.2", 1)
                f.btnSpremi.PerformClick()
            End Sub,
            Sub(ishod)
                Assert.True(0.2D = CDec(Vrijednost("SELECT SUM(Kolicina) FROM KaloS")), ishod.ToString())
            End Sub)
    End Sub

    ''' <summary>Terminal import (Formula nova): a line without a quantity fails the import and leaves the file closed.</summary>
    <Fact>
    Public Sub FormulaNovaThatFailsClosesTheFile()
        ' The terminal's output path and reader version are saved as settings pointing at a
        ' temporary file.
        Dim datoteka As String = IO.Path.GetTempFileName()
        Try
            ' One line holding only an EAN with no quantity after it. FormulaNova for MT 1 is
            ' expected to return False.
            IO.File.WriteAllText(datoteka, "3850001" & vbCrLf)
            SaveSetting("Bratenex", "OM", "RTIzlaz", datoteka)
            SaveSetting("Bratenex", "OM", "RTVerzija", "1")
            Assert.False(modRT.FormulaNova(1))
            ' Writing the file again throws an IOException if the failed import left it open, so
            ' this line is the check that the file was closed.
            IO.File.WriteAllText(datoteka, "3850001      1" & vbCrLf)
        Finally
            ' The temporary file is deleted whether the test passes or not.
            IO.File.Delete(datoteka)
        End Try
    End Sub

    <Fact>
    Public Sub DevizniVpRacunWritesItsDeliveryNoteLineAtTheSameRateAsTheInvoiceLine()
        Dim id As Long
        ' The shared flag is kept here and put back in Finally, since it would otherwise stay set
        ' for later tests.
        Dim devize As Boolean = modSmartOffice.mDevizniRac_Devize
        ' As the menu's Veleprodajni račun opens it, with foreign-currency invoices in their currency.
        modSmartOffice.mDevizniRac_Devize = True
        Try
            NaEkranu(Of frmRacun_Virman)(
                Sub(f)
                    f.chkOtpremnica.Checked = False
                    f.chkKonsignacija.Checked = False
                    f.chkDevizni.Visible = True
                    f.chkTrg.Checked = False
                End Sub,
                Sub(f, partner)
                    f.nudIDPartner.Value = partner
                    ' The currency is picked by list position 2 at a rate of 7.5. The line is 2 S1
                    ' at VPC 10 and MPC 13.5 with VAT 25 % and packaging 1.
                    f.chkDevizni.Checked = True
                    f.cboValuta.SelectedIndex = 2
                    f.nudTecaj.Value = 7.5D
                    f.nudIDArtikla.Value = Artikl("S1")
                    f.txtNazivArtikla.Text = "S1"
                    f.nudKolicina.Value = 2
                    f.nudVPC.Value = 10
                    f.nudMPC.Value = 13.5D
                    f.nudStopa.Value = 25
                    f.nudAmbalaza.Value = 1
                    f.btnSpremi.PerformClick()
                    id = CLng(f.nudID.Value)
                End Sub,
                Sub(ishod)
                    Dim racun As DataRow = Tablica("SELECT PDVIznos, Ambalaza FROM VPRStavke WHERE ID = " & id).Rows(0)
                    Dim otpremnica As DataRow = Tablica("SELECT S.PDVIznos, S.Ambalaza FROM OtpremnicaS S INNER JOIN OtpremnicaG G ON G.ID = S.ID WHERE G.VPRID = " & id).Rows(0)
                    ' The invoice line's expected VAT of 18.75 equals 10 × 7.5 × 25 %. The
                    ' delivery note line written with it must carry the same VAT and packaging.
                    Assert.Equal(18.75D, CDec(racun("PDVIznos")))
                    Assert.Equal(CDec(racun("PDVIznos")), CDec(otpremnica("PDVIznos")))
                    Assert.Equal(CDec(racun("Ambalaza")), CDec(otpremnica("Ambalaza")))
                End Sub)
        Finally
            modSmartOffice.mDevizniRac_Devize = devize
        End Try
    End Sub

    ''' <summary>
    ''' A foreign-currency invoice printed in its currency: the tax base is net of the discount (2 × (100 − 10)), as
    ''' its lines are; with its partner gone the print says why it shows nothing.
    ''' </summary>
    <Fact>
    Public Sub DevizniVpRacunPrintsTheTaxBaseNetOfTheDiscount()
        Dim id As Long
        Dim kupac As Long
        Dim devize As Boolean = modSmartOffice.mDevizniRac_Devize
        modSmartOffice.mDevizniRac_Devize = True
        Try
            NaEkranu(Of frmRacun_Virman)(
                Sub(f)
                End Sub,
                Sub(f, partner)
                    ' The invoice is written straight to the tables inside the job, in currency 2
                    ' at rate 7.5. Its one line is 2 at 100 with a 10 % discount, so 90 a piece
                    ' and VAT 22.5 a piece.
                    kupac = partner
                    Izvrsi("INSERT INTO VPRGlava (MT, Godina, Broj, BrojFakture, GodinaFakture, Datum, DatumFakture, DatumZaklj, Dospijece, PartnerID, Valuta, Tecaj, Zakljuceno) VALUES (1, 2026, 1, 1, 2026, '2026-03-10', '2026-03-10', '2026-03-10', '2026-03-25', " & partner & ", 2, 7.5, 1)")
                    id = CLng(Vrijednost("SELECT MAX(ID) FROM VPRGlava"))
                    ' As the screen writes it: the discount and the VAT a piece.
                    Izvrsi("INSERT INTO VPRStavkeValuta (ID, BrStavke, IDArtikla, Kolicina, VPC, Rabat, RabatIznos, FakturnaCijena, PDVID, PDVStopa, PDVIznos) VALUES (" & id & ", 1, " & Artikl("S1") & ", 2, 100, 10, 10, 90, 1, 25, 22.5)")
                End Sub,
                Sub(ishod)
                    ' No to "ISPIS U KUNAMA ?": the invoice's currency.
                    Dim ispis As Ishod = Ishod.Prati(Sub() IspisVPRacun(id))
                    ' The report left in frmCR is read, and the form closed, before any assertion,
                    ' so a failing check does not leave it open.
                    Dim rpt = CType(SmartOffice.My.MyProject.Forms.frmCR.CrystalReportViewer1.ReportSource, CrystalDecisions.CrystalReports.Engine.ReportDocument)
                    SmartOffice.My.MyProject.Forms.frmCR.Close()
                    ' The tax subreport's base is expected at 2 × 90 = 180 and its tax at 25 % of
                    ' 180 = 45.
                    Dim porez As DataRow = rpt.Subreports("subrptPorezi").Tables(0).Rows(0)
                    Assert.True(180D = CDec(porez("Osnovica")), ispis.ToString())
                    Assert.Equal(45D, CDec(porez("IznosPoreza")))
                    ' With the partner deleted, the same print is expected to show "GREŠKA PRI
                    ' ISPISU".
                    Izvrsi("DELETE FROM Adresar WHERE ID = " & kupac)
                    ispis = Ishod.Prati(Sub() IspisVPRacun(id))
                    Assert.Contains(ispis.Poruke, Function(p) p.Contains("GREŠKA PRI ISPISU"))
                End Sub)
        Finally
            modSmartOffice.mDevizniRac_Devize = devize
        End Try
    End Sub

    ''' <summary>Stanje šankova of the main store: the year's stored counts are offered newest first, under NOVA INVENTURA.</summary>
    <Fact>
    Public Sub StanjePodsankovaOffersTheStoredCountsNewestFirst()
        Dim godina As Integer = Date.Today.Year
        Dim ponuda As String() = Nothing
        NaEkranu(Of frmStanjePodsankova)(
            Sub(f)
                ' Two main-store counts (Sank 0) of this year, closed on 31 January and on 1
                ' February at 20:00.
                Izvrsi("INSERT INTO InventuraSankG (ID, MT, Sank, Broj, Godina, DatumZaklj) VALUES (1, 1, 0, 1, " & godina & ", '" & godina & "-01-31 20:00:00')")
                Izvrsi("INSERT INTO InventuraSankG (ID, MT, Sank, Broj, Godina, DatumZaklj) VALUES (2, 1, 0, 2, " & godina & ", '" & godina & "-02-01 20:00:00')")
            End Sub,
            Sub(f, partner)
                ' The combo's rows are read as their DatumZaklj text: "NOVA INVENTURA" first, then
                ' 1 February before 31 January.
                ponuda = f.cboStareInventure.Items.Cast(Of DataRowView)().Select(Function(r) CStr(r("DatumZaklj"))).ToArray()
            End Sub,
            Sub(ishod)
                Assert.True(ponuda IsNot Nothing, ishod.ToString())
                Assert.Equal({"NOVA INVENTURA", "01.02." & godina & " 20:00:00", "31.01." & godina & " 20:00:00"}, ponuda)
            End Sub)
    End Sub

    ''' <summary>
    ''' Stanje šankova zbirno shown for last year (a main-store count) and then for this year, which
    ''' has only a bar's count: the main store's count of last year is not added to this year's totals.
    ''' </summary>
    <Fact>
    Public Sub StanjeSankovaZbirnoOfAYearWithoutAMainStoreCountLeavesOutLastYearsCount()
        Dim godina As Integer = Date.Today.Year
        Dim stanje As DataTable = Nothing
        NaEkranu(Of frmStanjeSankovaZbirno)(
            Sub(f)
                ' Bar 1 of MT 1 is named. Last year the main store (Sank 0) counted 5 S1, and this
                ' year only bar 1 counted, giving 2.
                Izvrsi("INSERT INTO Podsankovi (MT, ID, Naziv) VALUES (1, 1, 'ŠANK 1')")
                Izvrsi("INSERT INTO InventuraSankG (ID, MT, Sank, Broj, Godina, DatumZaklj) VALUES (1, 1, 0, 1, " & godina - 1 & ", '" & godina - 1 & "-12-31 20:00:00')")
                Izvrsi("INSERT INTO InventuraSankS (ID, BrStavke, IDArtikla, Popis) VALUES (1, 1, " & Artikl("S1") & ", 5)")
                Izvrsi("INSERT INTO InventuraSankG (ID, MT, Sank, Broj, Godina, DatumZaklj) VALUES (2, 1, 1, 1, " & godina & ", '" & godina & "-01-31 20:00:00')")
                Izvrsi("INSERT INTO InventuraSankS (ID, BrStavke, IDArtikla, Popis) VALUES (2, 1, " & Artikl("S1") & ", 2)")
            End Sub,
            Sub(f, partner)
                ' Last year is shown before this year, and that order matters. This year's totals
                ' must then give 0 for the main store and 2 in all, not 5 + 2.
                f.cboMT.SelectedValue = 1L
                f.nudGodina.Value = godina - 1
                f.btnPrikaziSankove.PerformClick()
                f.nudGodina.Value = godina
                f.btnPrikaziSankove.PerformClick()
                f.btnPrikazi.PerformClick()
                stanje = TryCast(f.dgv.DataSource, DataTable)
            End Sub,
            Sub(ishod)
                Assert.True(stanje IsNot Nothing AndAlso stanje.Rows.Count = 1, ishod.ToString())
                Assert.Equal(0D, CDec(stanje.Rows(0)("Stanje0")))
                Assert.Equal(2D, CDec(stanje.Rows(0)("Uk")))
            End Sub)
    End Sub

    ''' <summary>
    ''' Pretvorba pristiglih podataka turns one line of an arrived trade transfer into a catering
    ''' article: only that line leaves the arrived document; its other line of the same article stays.
    ''' </summary>
    <Fact>
    Public Sub PretvorbaPristiglihPodatakaTakesOnlyTheConvertedLine()
        Dim id As Long
        NaEkranu(Of frmPretvorbaPristigliPodaci)(
            Sub(f)
                ' An arrived trade transfer (Ulaz 1) from MT 2 to MT 1, with two lines of S1: 2
                ' and 3.
                Izvrsi("INSERT INTO MedjusklG (Otpremno, Dopremno, Godina, RBMedjuskl, Datum, Ulaz, VrstaSkladista, Z) VALUES (2, 1, 2026, 4, '2026-03-10', 1, 'T', 1)")
                id = CLng(Vrijednost("SELECT MAX(ID) FROM MedjusklG"))
                Izvrsi("INSERT INTO MedjusklS (IDGlave, BrStavke, IDArtikla, Kolicina) VALUES (" & id & ", 1, " & Artikl("S1") & ", 2)")
                Izvrsi("INSERT INTO MedjusklS (IDGlave, BrStavke, IDArtikla, Kolicina) VALUES (" & id & ", 2, " & Artikl("S1") & ", 3)")
                ' The document ID is set in pripremi, before the form is shown.
                f.nudIDDokumenta.Value = id
            End Sub,
            Sub(f, partner)
                ' The grid is bound to the transfer's lines under their TRG column names. Only row
                ' 1 gets a catering article: 3 of S2.
                f.dgv1.DataSource = Tablica("SELECT IDArtikla AS IDArtiklaTRG, Kolicina AS KolicinaTRG FROM MedjusklS WHERE IDGlave = " & id & " ORDER BY BrStavke")
                f.dgv1.Rows(1).Cells("IDArtiklaUGO").Value = Artikl("S2")
                f.dgv1.Rows(1).Cells("KolicinaUGO").Value = 3D
                ' Locking is expected to remove only that line, leave the line of 2, and write 3
                ' S2 on another transfer document.
                f.btnZakljuci.PerformClick()
            End Sub,
            Sub(ishod)
                Dim ostalo As DataTable = Tablica("SELECT Kolicina FROM MedjusklS WHERE IDGlave = " & id)
                Assert.True(ostalo.Rows.Count = 1, ishod.ToString())
                Assert.Equal(2D, CDec(ostalo.Rows(0)(0)))
                Assert.Equal(3D, CDec(Vrijednost("SELECT Kolicina FROM MedjusklS WHERE IDGlave <> " & id & " AND IDArtikla = " & Artikl("S2"))))
            End Sub)
    End Sub

    ''' <summary>
    ''' A trade bill of materials (Prerada) whose component has no EAN, closed with negative stock
    ''' not allowed and none of that component in stock: it is listed and the document stays open.
    ''' </summary>
    <Fact>
    Public Sub PreradaCloseChecksAComponentWithoutAnEAN()
        NaEkranu(Of frmPrerada)(
            Sub(f)
                SaveSetting("Bratenex", "OM", "NedozvoljenOdlazakUminus", "1")
                ' K2 gets no EAN row, yet the close is expected to find and list it.
                Izvrsi("INSERT INTO Artikli (Naziv, Vrsta, Aktivan, Sifra, Odjel, Porez, PP, Ambalaza) VALUES ('SOL', 9, 1, 'K2', 1, 1, 0, 0)")
                ' A production of 2 S1 using 0.5 of K2 each, so the close needs 2 × 0.5 = 1 K2
                ' while none is in stock.
                Izvrsi("INSERT INTO ProizvodnjaG (MT, Godina, BrojProizvodnje, VrstaSkladista, Datum, Z) VALUES (1, " & Date.Today.Year & ", 1, 'T', '" & Format(Date.Today, "yyyy-MM-dd") & "', 1)")
                Izvrsi("INSERT INTO ProizvodnjaS (IDGlave, BrStavke, IDArtikla, Kolicina, NazivArtikla) SELECT MAX(ID), 1, " & Artikl("S1") & ", 2, 'SOK' FROM ProizvodnjaG")
                Izvrsi("INSERT INTO ProizvodnjaN (ID, BrStavke, Kolicina, IDArtikla, IDSastojka, NormativNetto, NormativBrutto, NazivSastojka) SELECT MAX(ID), 1, 2, " & Artikl("S1") & ", " & Artikl("K2") & ", 0.5, 0.5, 'SOL' FROM ProizvodnjaG")
            End Sub,
            Sub(f, partner)
                f.nudBroj.Value = 1
                f.btnZakljuci.PerformClick()
            End Sub,
            Sub(ishod)
                SmartOffice.My.MyProject.Forms.frmArtikliUMinusu = Nothing
                Assert.False(CBool(Vrijednost("SELECT Zakljuceno FROM ProizvodnjaG")), ishod.ToString())
                Assert.Contains("frmArtikliUMinusu", ishod.Otvoreno)
            End Sub)
    End Sub

    ''' <summary>
    ''' A catering receipt with one article on two lines under two EANs (-2 and -2) while the stock is
    ''' 3, closed with negative catering stock not allowed: the article would go to -1, so it is listed
    ''' and the receipt stays open.
    ''' </summary>
    <Fact>
    Public Sub PrimkaUGOCloseCountsAnArticlesLinesUnderAllItsEANs()
        NaEkranu(Of frmPrimkaUGO)(
            Sub(f)
                ' The catering variant of the setting, NedozvoljenOdlazakUminusUGO, is saved here
                ' instead of the one the return test uses.
                SaveSetting("Bratenex", "OM", "NedozvoljenOdlazakUminusUGO", "1")
                Izvrsi("INSERT INTO Artikli (Naziv, Vrsta, Aktivan, Sifra, Odjel, Porez, PP, Ambalaza) VALUES ('KAVA', 2, 1, 'K1', 1, 1, 0, 0)")
                Dim kava As Long = Artikl("K1")
                Dim juce As String = Format(Date.Today.AddDays(-1), "yyyy-MM-dd")
                Izvrsi("INSERT INTO PrimkeG (MT, Godina, BrojPrimke, Datum, Zakljuceno, Storno, VrstaSkladista, DatumZaklj) VALUES (1, " & Date.Today.Year & ", 1, '" & juce & "', 1, 0, 'U', '" & juce & " 10:00:00')")
                Izvrsi("INSERT INTO PrimkeS (IDGlave, Kolicina, IDArtikla, BrStavke, NC) SELECT MAX(ID), 3, " & kava & ", 1, 2 FROM PrimkeG")
                Izvrsi("INSERT INTO PrimkeG (MT, Godina, BrojPrimke, Datum, Zakljuceno, Storno, VrstaSkladista, Z) VALUES (1, " & Date.Today.Year & ", 2, '" & Format(Date.Today, "yyyy-MM-dd") & "', 0, 0, 'U', 1)")
                Izvrsi("INSERT INTO PrimkeS (IDGlave, BrStavke, IDArtikla, UnesenaKolicina, Kolicina, UdioJMJ, NC, EAN) SELECT MAX(ID), 1, " & kava & ", -2, -2, 1, 2, '3850101' FROM PrimkeG")
                Izvrsi("INSERT INTO PrimkeS (IDGlave, BrStavke, IDArtikla, UnesenaKolicina, Kolicina, UdioJMJ, NC, EAN) SELECT MAX(ID), 2, " & kava & ", -2, -2, 1, 2, '3850102' FROM PrimkeG")
            End Sub,
            Sub(f, partner)
                f.nudBroj.Value = 2
                ' The receipt has no supplier.
                f.txt_dobavljac.Text = ""
                f.btnZakljuci.PerformClick()
            End Sub,
            Sub(ishod)
                SmartOffice.My.MyProject.Forms.frmArtikliUMinusu = Nothing
                Assert.False(CBool(Vrijednost("SELECT Zakljuceno FROM PrimkeG WHERE BrojPrimke = 2")), ishod.ToString())
                Assert.Contains("frmArtikliUMinusu", ishod.Otvoreno)
            End Sub)
    End Sub

    ''' <summary>
    ''' A shrinkage document (Obračun kala) of 2 of an article with no stock, checked as its close
    ''' checks it with negative catering stock not allowed: the article is listed and the close stops.
    ''' </summary>
    <Fact>
    Public Sub KaloCloseChecksItsLinesForNegativeStock()
        Dim dozvoljeno As Boolean = True
        NaEkranu(Of frm_kalo)(
            Sub(f)
                SaveSetting("Bratenex", "OM", "NedozvoljenOdlazakUminusUGO", "1")
                Izvrsi("INSERT INTO Artikli (Naziv, Vrsta, Aktivan, Sifra, Odjel, Porez, PP, Ambalaza) VALUES ('BRAŠNO', 2, 1, 'K1', 1, 1, 0, 0)")
                ' Shrinkage document 5 of MT 1: one line taking 2 BRAŠNO at NC 1.25, an article
                ' that nothing has put into stock.
                Izvrsi("INSERT INTO KaloG (ID, Godina, MT, BrojKala, Datum, Napomena, Zakljuceno, Storno, VrstaSkladista) VALUES (5, " & Date.Today.Year & ", 1, 1, '" & Format(Date.Today, "yyyy-MM-dd") & "', '', 0, 0, 'U')")
                Izvrsi("INSERT INTO KaloS (IDGlave, BrStavke, IDArtikla, VrstaKala, utrosak, postotakKala, Kolicina, NC) VALUES (5, 1, " & Artikl("K1") & ", 1, 100, 2, 2, 1.25)")
            End Sub,
            Sub(f, partner)
                ' The check is called as the close calls it: for MT 1 at the current time, kind
                ' KALO, ID 5, 'U'. It must return False and open the list.
                dozvoljeno = ProvjeraMinusaDokumenta(1, Date.Now, "KALO", 5, 1, "U")
            End Sub,
            Sub(ishod)
                SmartOffice.My.MyProject.Forms.frmArtikliUMinusu = Nothing
                Assert.False(dozvoljeno, ishod.ToString())
                Assert.Contains("frmArtikliUMinusu", ishod.Otvoreno)
            End Sub)
    End Sub

    ''' <summary>
    ''' Deleting an article that is an ingredient of a sales recipe only, answered Yes: the user is
    ''' asked about the sales recipe, not again about a production recipe, and the article is deleted.
    ''' </summary>
    <Fact>
    Public Sub BrisanjeArtiklaAsksAboutProductionRecipesOnlyForThem()
        NaEkranu(Of frmArtikliUgo)(
            Sub(f)
                ' BRAŠNO is an ingredient only of PALAČINKA's active 'U' normative.
                Izvrsi("INSERT INTO Artikli (Naziv, Vrsta, Aktivan, Sifra, Odjel, Porez) VALUES ('PALAČINKA', 0, 1, 'P1', 1, 1)")
                Izvrsi("INSERT INTO Artikli (Naziv, Vrsta, Aktivan, Sifra, Odjel, Porez) VALUES ('BRAŠNO', 2, 1, 'Z1', 1, 1)")
                Izvrsi("INSERT INTO NormG (idartikla, MT, vrsta, aktivan) VALUES (" & Artikl("P1") & ", -1, 'U', 1)")
                Izvrsi("INSERT INTO NormS (idNorm, IDSastojka, NormativNeto, NormativBruto) SELECT MAX(idNorm), " & Artikl("Z1") & ", 0.2, 0.25 FROM NormG")
            End Sub,
            Sub(f, partner)
                ' BrisanjeArtikli runs in the job, so its questions are answered Yes. None of them
                ' may mention PROIZVODNIH, and the article must be gone afterwards.
                modSmartOffice.BrisanjeArtikli(Artikl("Z1"))
            End Sub,
            Sub(ishod)
                Assert.True(CInt(Vrijednost("SELECT COUNT(*) FROM Artikli WHERE Sifra = 'Z1'")) = 0, ishod.ToString())
                Assert.DoesNotContain(ishod.Poruke, Function(p) p.Contains("PROIZVODNIH"))
            End Sub)
    End Sub

    ''' <summary>Unos ulaznih računa: an invoice picked in the list and saved again keeps its note as typed.</summary>
    <Fact>
    Public Sub UnosUlaznihRacunaSavedAgainKeepsTheNote()
        NaEkranu(Of frmUnosUlaznogRacuna)(
            Sub(f)
            End Sub,
            Sub(f, partner)
                f.btnNoviUnos.PerformClick()
                f.cboDobavljac.SelectedValue = partner
                f.txtBrojRacuna.Text = "R-78"
                f.txtNapomena.Text = "ROBA"
                f.btnSpremi.PerformClick()
                ' The saved invoice is picked by making a cell of its row current and raising
                ' Click, then saved again. It must stay a single row with Opis "ROBA".
                Dim g = f.dgvRacuni
                g.CurrentCell = g.Rows(0).Cells("Broj")
                GetType(Control).GetMethod("OnClick", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(g, {EventArgs.Empty})
                f.btnSpremi.PerformClick()
            End Sub,
            Sub(ishod)
                Dim r As DataTable = Tablica("SELECT Opis FROM UreIre WHERE Ura = 1")
                Assert.True(r.Rows.Count = 1, ishod.ToString())
                Assert.Equal("ROBA", CStr(r.Rows(0)("Opis")))
            End Sub)
    End Sub

    ''' <summary>
    ''' A trade production document with no lines, closed as the incoming data screen closes it:
    ''' the sum of its lines is null, which is no value to post, not an error after the header was
    ''' closed.
    ''' </summary>
    <Fact>
    Public Sub PreradaClosesADocumentWithoutLinesWithoutAnError()
        Dim zakljucen As Boolean = False
        NaEkranu(Of frmPrerada)(
            Sub(f)
                Izvrsi("INSERT INTO ProizvodnjaG (MT, Godina, BrojProizvodnje, VrstaSkladista, Datum, Z) VALUES (1, " & Date.Today.Year & ", 1, 'T', '" & Format(Date.Today, "yyyy-MM-dd") & "', 1)")
            End Sub,
            Sub(f, partner)
                ' ZakljuciSastavnicu on the only header, which has no lines, must return True and
                ' lock that header.
                zakljucen = modSmartOffice.ZakljuciSastavnicu(CLng(Vrijednost("SELECT MAX(ID) FROM ProizvodnjaG")), False, True, 1)
            End Sub,
            Sub(ishod)
                Assert.True(zakljucen, ishod.ToString())
                Assert.True(CBool(Vrijednost("SELECT Zakljuceno FROM ProizvodnjaG")))
            End Sub)
    End Sub

    ''' <summary>
    ''' A calculation posted to the stock ledger again after a later inventory (type 1) and a
    ''' write-off: the rebuilt balances start again from the inventory's amount.
    ''' </summary>
    <Fact>
    Public Sub SrediKPRepostedDocumentKeepsTheLaterInventoryAsTheNewBalance()
        NovaBaza()
        ' Three postings to the stock ledger of MT 1. On 1 March document 11 of type 2 brings 100,
        ' on 2 March inventory 12 (type 1) sets 50, and on 3 March document 13 of type 3 takes 10.
        Assert.True(SrediKP(1, 2026, New Date(2026, 3, 1, 10, 0, 0), 1, 2, 11, 100D, 0D))
        Assert.True(SrediKP(1, 2026, New Date(2026, 3, 2), 1, 1, 12, 50D, 0D))
        Assert.True(SrediKP(1, 2026, New Date(2026, 3, 3, 10, 0, 0), 1, 3, 13, 0D, 10D))

        ' Posting document 11 again with 120 rebuilds the balances: 120 on the first row, then 50
        ' from the inventory whatever came before it, then 50 − 10 = 40.
        Assert.True(SrediKP(1, 2026, New Date(2026, 3, 1, 10, 0, 0), 1, 2, 11, 120D, 0D))

        Assert.Equal(120D, CDec(Vrijednost("SELECT Saldo FROM KnjigaPopisa WHERE RB = 1")))
        Assert.Equal(50D, CDec(Vrijednost("SELECT Saldo FROM KnjigaPopisa WHERE RB = 2")))
        Assert.Equal(40D, CDec(Vrijednost("SELECT Saldo FROM KnjigaPopisa WHERE RB = 3")))
    End Sub

    ''' <summary>
    ''' A receipt closed on a day whose only full inventory is cancelled gets the time of a day
    ''' without an inventory, not an empty date.
    ''' </summary>
    <Fact>
    Public Sub DatumZakljDokOnADayWithACancelledInventoryStartsTheDay()
        NovaBaza()
        ' The only full inventory on 10 March is cancelled (Storno 1). The close time is expected
        ' at 00:00:01 on that day, as if no inventory existed.
        Izvrsi("INSERT INTO InventuraG (Godina, MT, BrInventure, VrstaInventure, Datum, Zakljuceno, Storno, VrstaSkladista) VALUES (2026, 1, 1, 1, '2026-03-10 08:00:00', 0, 1, 'U')")

        Assert.Equal(New Date(2026, 3, 10, 0, 0, 1), DatumZakljDok(1, Datum, "U", 1))
    End Sub

    ''' <summary>
    ''' A foreign-currency calculation with no lines, closed as the incoming data screen closes it:
    ''' the sum of its receipt's lines is null, which is no value to post, not an error after the
    ''' receipt was closed.
    ''' </summary>
    <Fact>
    Public Sub DeviznaKalkulacijaClosesWithoutLinesWithoutAnError()
        Dim zakljucen As Boolean = False
        ' One ID serves both the calculation and its receipt, the same pairing the Zakljuci test
        ' checks. Both rows are inserted under IDENTITY_INSERT to get that ID.
        Dim id As Long = CLng("00001" & Format(Date.Today, "yy") & "1" & "1".PadLeft(10, "0"c))
        NaEkranu(Of frmPrimkaKalkulacijaDev)(
            Sub(f)
                Izvrsi("SET IDENTITY_INSERT KalkulacijeG ON; INSERT INTO KalkulacijeG (ID, MT, Godina, Broj, Datum, Zakljuceno, Storno, DeviznaKalk) VALUES (" & id & ", 1, " & Date.Today.Year & ", 1, '" & Format(Date.Today, "yyyy-MM-dd") & "', 0, 0, 1); SET IDENTITY_INSERT KalkulacijeG OFF")
                Izvrsi("SET IDENTITY_INSERT PrimkeG ON; INSERT INTO PrimkeG (ID, MT, Godina, BrojPrimke, Datum, Zakljuceno, Storno, VrstaSkladista, Z) VALUES (" & id & ", 1, " & Date.Today.Year & ", 1, '" & Format(Date.Today, "yyyy-MM-dd") & "', 0, 0, 'T', 1); SET IDENTITY_INSERT PrimkeG OFF")
            End Sub,
            Sub(f, partner)
                ' ZakljuciKalkulaciju with True on a calculation that has no lines must return
                ' True and lock the receipt.
                zakljucen = modSmartOffice.ZakljuciKalkulaciju(id, True)
            End Sub,
            Sub(ishod)
                Assert.True(zakljucen, ishod.ToString())
                Assert.True(CBool(Vrijednost("SELECT Zakljuceno FROM PrimkeG")))
            End Sub)
    End Sub

    ''' <summary>Primka ugo: deleting an open receipt deletes its packaging too, so a later receipt with its number and ID starts without it.</summary>
    <Fact>
    Public Sub PrimkaUGODeletingAReceiptDeletesItsPackaging()
        NaEkranu(Of frmPrimkaUGO)(
            Sub(f)
                Izvrsi("INSERT INTO PrimkeG (MT, Godina, BrojPrimke, Datum, Zakljuceno, Storno, VrstaSkladista, Z) VALUES (1, " & Date.Today.Year & ", 1, '" & Format(Date.Today, "yyyy-MM-dd") & "', 0, 0, 'U', 1)")
                ' A packaging row tied to the open receipt, as document kind 1, by its ID.
                ' Deleting the receipt must remove this row too.
                Izvrsi("INSERT INTO ambalaza_inventar (vrsta_dokumenta, id_dokumenta, id_artikla, vrsta_artikla, ulaz, izlaz, nc, pdv_id, pdv_stopa, mpc) SELECT 1, MAX(ID), " & Artikl("S1") & ", 1, 2, 0, 0, 1, 25, 0 FROM PrimkeG")
            End Sub,
            Sub(f, partner)
                f.nudBroj.Value = 1
                f.btnBriši.PerformClick()
            End Sub,
            Sub(ishod)
                Assert.True(CInt(Vrijednost("SELECT COUNT(*) FROM PrimkeG")) = 0, ishod.ToString())
                Assert.Equal(0, CInt(Vrijednost("SELECT COUNT(*) FROM ambalaza_inventar")))
            End Sub)
    End Sub

End Class
