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

    ''' <summary>
    ''' A closed catering receipt (VrstaSkladista 'U') as Primka ugo writes it, RabatIznos the line's
    ''' discount: 2.5 × 18.40 at 5 % (2.30 off) and 12.75 × 0.89 give the input tax base 55.05 at 25 %.
    ''' </summary>
    <Fact>
    Public Sub DiscountedCateringReceiptsInputTaxIsOnItsDiscountedValue()
        NovaBaza()
        Izvrsi("INSERT INTO PrimkeG (MT, Godina, BrojPrimke, Datum, Zakljuceno, Storno, VrstaSkladista) VALUES (1, 2026, 5, '2026-03-04 10:00:00', 1, 0, 'U')")
        Izvrsi("INSERT INTO PrimkeS (IDGlave, BrStavke, IDArtikla, Kolicina, NC, FakturnaCijena, Rabat, RabatIznos, PDVStopa) SELECT MAX(ID), 1, 1, 2.5, 17.48, 18.40, 5, 2.30, 25 FROM PrimkeG")
        Izvrsi("INSERT INTO PrimkeS (IDGlave, BrStavke, IDArtikla, Kolicina, NC, FakturnaCijena, Rabat, RabatIznos, PDVStopa) SELECT MAX(ID), 2, 2, 12.75, 0.89, 0.89, 0, 0, 25 FROM PrimkeG")
        Dim dt As DataTable = modSmartOffice.SelectFromSP("get_za_VanjskaKnjizenja", {New SqlParameter("@MT", 1L), New SqlParameter("@od", New Date(2026, 3, 1)),
            New SqlParameter("@do", New Date(2026, 3, 31)), New SqlParameter("@vrdok", "PRM"), New SqlParameter("@tipknjizenja", "")})
        Assert.Equal(1, dt.Rows.Count)
        Assert.Equal(55.05D, CDec(dt.Rows(0)("pretposn")))
        Assert.Equal(13.76D, CDec(dt.Rows(0)("pretpizn")))
    End Sub

    ' ---- The sales overviews, normatives and their procedures ----

    ''' <summary>
    ''' Two departments, SOK (Odjel 1, PDV 25 %, drink) and JELO (Odjel 2, PDV 13 %, food), and
    ''' MT 1's closed receipts on till 1, bar 0: two of SOK (2 and 1 at 12.50, NC 4 a piece) and one
    ''' of JELO (1 at 11.30, NC 3) paid by bank transfer.
    ''' </summary>
    Private Shared Sub Prodaje()
        NovaBaza()
        Izvrsi("INSERT INTO Odjeli (ID, Naziv, Aktivan) VALUES (2, 'Odjel 2', 1)")
        Izvrsi("INSERT INTO Artikli (Naziv, Vrsta, Aktivan, Sifra, Odjel, Porez, Hrana) VALUES ('SOK', 0, 1, 'SOK', 1, 1, 0)")
        Izvrsi("INSERT INTO Artikli (Naziv, Vrsta, Aktivan, Sifra, Odjel, Porez, Hrana) VALUES ('JELO', 0, 1, 'JELO', 2, 2, 1)")
        Izvrsi("INSERT INTO VrstePlacanja (ID, Naziv, Vrsta, Aktivno) VALUES (3, 'Virman', 3, 1)")
        Racun("2026-03-02 10:00:00", "SOK", 2, 12.5D, 4, 1)
        Racun("2026-03-03 11:00:00", "SOK", 1, 12.5D, 4, 1)
        Racun("2026-03-03 12:00:00", "JELO", 1, 11.3D, 3, 3)
    End Sub

    Private Shared Function Artikl(sifra As String) As Long
        Return CLng(modSmartOffice.SelectResult("SELECT ID FROM Artikli WHERE Sifra = '" & sifra & "'", Nothing, True).Rows(0)("ID"))
    End Function

    ''' <summary>A closed receipt of MT 1, till 1, Z 1, of one line (NC a piece), paid in full with one payment type.</summary>
    Private Shared Function Racun(datum As String, sifra As String, kolicina As Decimal, mpc As Decimal, nc As Decimal, placanje As Integer) As Long
        Izvrsi("INSERT INTO MPRGlava (Datum, MT, Kasa, Z, Godina, BrRacuna, DatumRacuna) VALUES ('" & datum & "', 1, 1, 1, 2026, 'R', '" & datum & "')")
        Dim id As Long = CLng(modSmartOffice.SelectResult("SELECT MAX(ID) AS ID FROM MPRGlava", Nothing, True).Rows(0)("ID"))
        Izvrsi("INSERT INTO MPRStavke (ID, Kolicina, IDArtikla, BrStavke, MPC, Iznos, NC, NazivArtikla) VALUES (" & id & ", " & Str(kolicina) & ", " & Artikl(sifra) & ", 1, " & Str(mpc) & ", " & Str(kolicina * mpc) & ", " & Str(nc) & ", '" & sifra & "')")
        Izvrsi("INSERT INTO MPRPlacanja (ID, IDPlacanja, Iznos, Datum) VALUES (" & id & ", " & placanje & ", " & Str(kolicina * mpc) & ", '" & datum & "')")
        Return id
    End Function

    ''' <summary>Runs a private event handler of a screen as its control would.</summary>
    Private Shared Sub Dogadjaj(f As Object, ime As String, e As EventArgs)
        f.GetType().GetMethod(ime, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(f, New Object() {Nothing, e})
    End Sub

    Private Shared Function Red(dt As DataTable, stupac As String, vrijednost As Object) As DataRow
        Return dt.Select(stupac & " = '" & vrijednost.ToString() & "'")(0)
    End Function

    Private Shared Function Izvjestaj() As DataTable
        Return CType(SmartOffice.My.MyProject.Forms.frmCR.CrystalReportViewer1.ReportSource, CrystalDecisions.CrystalReports.Engine.ReportDocument).Tables.Item(0)
    End Function

    ''' <summary>
    ''' Normativi prodajni: a product and two ingredients entered on the screen (net and gross
    ''' quantity, Enter) are saved to NormG/NormS and listed again through DajNorm; sales that used
    ''' two normatives in turn give two periods in the normative log (log_normativa).
    ''' </summary>
    <Fact>
    Public Sub NormativeEnteredOnTheScreenIsSavedListedAndLogged()
        NovaBaza()
        ' NormG and NormS as UpdateBaze (NormGS) makes them.
        Izvrsi("CREATE TABLE NormG (idNorm int IDENTITY(1,1) NOT NULL PRIMARY KEY, idartikla bigint NOT NULL, MT bigint NOT NULL, vrsta nvarchar(1) NOT NULL, aktivan bit NOT NULL, UserOrg nvarchar(255) NULL DEFAULT '', DatumOrg datetime NULL, UserLast nvarchar(255) NULL DEFAULT '', DatumLast datetime NULL)")
        Izvrsi("CREATE TABLE NormS (idNormS int IDENTITY(1,1) NOT NULL PRIMARY KEY, idNorm int NOT NULL, idsastojka bigint NOT NULL, NormativNeto decimal(18,5) NULL, NormativBruto decimal(18,5) NULL)")
        For Each a In New String() {"KAVA", "ZRNO", "MLIJEKO"}
            Izvrsi("INSERT INTO Artikli (Naziv, Vrsta, Aktivan, Sifra) VALUES ('" & a & "', " & If(a = "KAVA", 0, 2) & ", 1, '" & a & "')")
            Izvrsi("INSERT INTO EAN (EAN, IDArtikla, GlavniEAN) SELECT '" & a & "', ID, 1 FROM Artikli WHERE Sifra = '" & a & "'")
        Next
        Dim staraBaza As clsOvaBaza = modSmartOffice.OvaBaza
        Dim stariUser As Long = modSmartOffice.gUserID
        Dim f As New frmNormativi
        Try
            ' The main database, where master data may be changed.
            modSmartOffice.OvaBaza = CType(Runtime.Serialization.FormatterServices.GetUninitializedObject(GetType(clsOvaBaza)), clsOvaBaza)
            modSmartOffice.OvaBaza.IsGlavna = True
            modSmartOffice.gUserID = 99999999
            f.Show()
            f.txtEANProizv.Text = "KAVA"
            Dogadjaj(f, "txtEANProizv_LostFocus", EventArgs.Empty)
            For Each s In New Object()() {New Object() {"ZRNO", 0.007D, 0.008D}, New Object() {"MLIJEKO", 0.1D, 0.12D}}
                f.txtEANSast.Text = CStr(s(0))
                Dogadjaj(f, "txtEANSast_LostFocus", EventArgs.Empty)
                f.nudNetto.Value = CDec(s(1))
                f.nudBrutto.Value = CDec(s(2))
                Dogadjaj(f, "nudBrutto_KeyDown", New KeyEventArgs(Keys.Enter))
            Next
            Dim dt As DataTable = CType(f.dgvNorm.DataSource, DataTable)
            Assert.Equal(2, dt.Rows.Count)
            Assert.Equal("ZRNO", CStr(dt.Rows(0)("Naziv")))
            Assert.Equal(0.007D, CDec(dt.Rows(0)("NormativNeto")))
            Assert.Equal(0.008D, CDec(dt.Rows(0)("NormativBruto")))
            Assert.Equal(0.12D, CDec(Red(dt, "Naziv", "MLIJEKO")("NormativBruto")))
            Assert.Equal(1, CInt(modSmartOffice.SelectResult("SELECT COUNT(*) AS n FROM NormG WHERE MT = -1 AND vrsta = 'U' AND idartikla = " & Artikl("KAVA"), Nothing, True).Rows(0)("n")))
        Finally
            f.Dispose()
            modSmartOffice.OvaBaza = staraBaza
            modSmartOffice.gUserID = stariUser
        End Try

        ' Two sales with the first normative, then one after MLIJEKO went up to 0.15.
        Dim kava As Long = Artikl("KAVA")
        For Each r In New Object()() {New Object() {"2026-03-02 10:00:00", 0.1D}, New Object() {"2026-03-03 10:00:00", 0.1D}, New Object() {"2026-03-05 10:00:00", 0.15D}}
            Dim id As Long = Racun(CStr(r(0)), "KAVA", 1, 10, 0, 1)
            Izvrsi("INSERT INTO MPRNorm (ID, BrStavke, Kolicina, IDArtikla, IDSastojka, Normativ) VALUES (" & id & ", 1, 1, " & kava & ", " & Artikl("MLIJEKO") & ", " & Str(CDec(r(1))) & ")")
            Izvrsi("INSERT INTO MPRNorm (ID, BrStavke, Kolicina, IDArtikla, IDSastojka, Normativ) VALUES (" & id & ", 1, 1, " & kava & ", " & Artikl("ZRNO") & ", 0.007)")
        Next
        Dim p() As SqlParameter = {New SqlParameter("@mt", -1), New SqlParameter("@idArtikla", CInt(kava)), New SqlParameter("@od_datuma", New Date(2026, 3, 1)), New SqlParameter("@do_datuma", New Date(2026, 3, 31, 23, 59, 59))}
        Dim log As DataTable = modSmartOffice.SelectFromSP("log_normativa", p, Nothing)
        Assert.Equal(2, log.Rows.Count)
        Assert.Equal(New Date(2026, 3, 2, 10, 0, 0), CDate(log.Rows(0)("minDat")))
        Assert.Equal(New Date(2026, 3, 3, 10, 0, 0), CDate(log.Rows(0)("maxDat")))
        Dim par() As String = CStr(log.Rows(1)("kon_norm")).Split(","c)
        Assert.Equal(2, par.Length)
        Assert.Equal(Artikl("MLIJEKO"), CLng(par(1).Split("*"c)(0)))
        Assert.Equal(0.15D, CDec(Val(par(1).Split("*"c)(1))))
    End Sub

    ''' <summary>
    ''' Prodaja po grupama: the receipts give per department their sum, and per article with "po
    ''' artiklima"; base and tax come from the articles' rates, ruc is the base less the purchase value.
    ''' </summary>
    <Fact>
    Public Sub ProdajaPoGrupamaSumsTheReceiptsPerDepartment()
        Prodaje()
        Dim f As New frm_pregled_prodaje_po_grupama
        Try
            f.Show()
            f.gb_odabir.Tag = "-1"
            f.lbl_odjeli.Tag = "-1"
            f.dtpDatumOd.Value = New Date(2026, 3, 1)
            f.dtpDatumDo.Value = New Date(2026, 3, 31)
            f.btnPrikazi.PerformClick()
            Dim dt As DataTable = CType(f.dg.DataSource, DataTable)
            Assert.Equal(2, dt.Rows.Count)
            Dim sok As DataRow = Red(dt, "odjel", 1)
            Assert.Equal(3D, CDec(sok("kolicina")))
            Assert.Equal(37.5D, CDec(sok("brutto")))
            Assert.Equal(30D, CDec(sok("netto")))
            Assert.Equal(7.5D, CDec(sok("pdv")))
            Assert.Equal(12D, CDec(sok("nc")))
            Assert.Equal(18D, CDec(sok("ruc")))
            Assert.Equal(10D, CDec(Red(dt, "odjel", 2)("netto")))

            f.lbl_odjeli.Tag = "2"
            f.chk_po_artiklima.Checked = True
            f.btnPrikazi.PerformClick()
            dt = CType(f.dg.DataSource, DataTable)
            Assert.Equal(1, dt.Rows.Count)
            Assert.Equal("JELO", CStr(dt.Rows(0)("naziv")))
            Assert.Equal(Artikl("JELO"), CLng(dt.Rows(0)("idartikla")))
            Assert.Equal(1.3D, CDec(dt.Rows(0)("pdv")))
        Finally
            f.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Pregled prometa po šankovima lists the receipts of bar 0 per article and tax rate; the goods
    ''' print of the bank-transfer invoices gets the tax rates as a second table; the monthly export
    ''' per MT and article (promet_po_mjesecima_grupama) sums the same lines.
    ''' </summary>
    <Fact>
    Public Sub PrometPoSankovimaListsTheReceiptsOfTheBarPerArticle()
        Prodaje()
        Dim f As New frm_pregled_po_sankovima
        Try
            f.Show()
            f.nudSank.Value = 0
            f.dtpDatumOd.Value = New Date(2026, 3, 1)
            f.dtpDatumDo.Value = New Date(2026, 3, 31)
            f.rbZakljuceni.Checked = True
            f.btnPrikazi.PerformClick()
            Dim dt As DataTable = CType(f.DataGridView1.DataSource, DataTable)
            Assert.Equal(2, dt.Rows.Count)
            Dim sok As DataRow = Red(dt, "NazivArtikla", "SOK")
            Assert.Equal(3D, CDec(sok("kolicina")))
            Assert.Equal(37.5D, CDec(sok("mpv")))
            Assert.Equal(25D, CDec(sok("stopapdv")))
            Assert.Equal(30D, CDec(sok("osnovica")))
            Assert.Equal(1, CInt(Red(dt, "NazivArtikla", "JELO")("hrana")))
        Finally
            f.Dispose()
        End Try

        Dim ds As DataSet = modSmartOffice.SelectDSFromSP("promet_artikli_all_po_id", New SqlParameter() {New SqlParameter("@idovi_racuna", "1,3")}, New String(1) {}, Nothing)
        Assert.NotNull(ds)
        Assert.Equal(2, ds.Tables(1).Rows.Count)
        Assert.Equal(1.3D, CDec(Red(ds.Tables(1), "stopapdv", 13)("pdv")))
        Assert.Equal(5D, CDec(Red(ds.Tables(1), "stopapdv", 25)("pdv")))

        Dim p() As SqlParameter = {New SqlParameter("@mt", -1), New SqlParameter("@kasa", -1), New SqlParameter("@datum_od", New Date(2026, 3, 1)), New SqlParameter("@datum_do", New Date(2026, 3, 31, 23, 59, 59)), New SqlParameter("@sank", -1), New SqlParameter("@bez_repke", 1)}
        Dim mj As DataTable = modSmartOffice.SelectFromSP("promet_po_mjesecima_grupama", p, Nothing)
        Assert.NotNull(mj)
        Assert.Equal(2, mj.Rows.Count)
        Dim m As DataRow = Red(mj, "naziv", "SOK")
        Assert.Equal(3, CInt(m("mjesec")))
        Assert.Equal(7.5D, CDec(m("porez")))
        Assert.Equal(18D, CDec(m("marza")))
        Assert.Equal("Ožujak", CStr(m("naziv_mjeseca")))
    End Sub

    ''' <summary>
    ''' Financijski indeksi: against a receipt of March 2025 the period's amount gives its index;
    ''' the articles' shares of the sales add up to 100; the purchases (a closed receipt of goods)
    ''' stand beside the sales of the MT.
    ''' </summary>
    <Fact>
    Public Sub FinancijskiIndeksiCompareThePeriodWithTheYearBefore()
        Prodaje()
        Racun("2025-03-10 10:00:00", "SOK", 2, 12.5D, 4, 1)
        Izvrsi("INSERT INTO PrimkeG (MT, Godina, BrojPrimke, Datum, Zakljuceno, Storno, VrstaSkladista, DatumZaklj) VALUES (1, 2026, 1, '2026-03-01', 1, 0, 'U', '2026-03-01')")
        Izvrsi("INSERT INTO PrimkeS (IDGlave, Kolicina, IDArtikla, BrStavke, NC) SELECT MAX(ID), 10, " & Artikl("SOK") & ", 1, 4 FROM PrimkeG")
        Dim f As New frm_financijski_index_na_proslu_godinu
        Try
            f.Show()
            f.dtpDatumOd.Value = New Date(2026, 3, 1)
            f.dtpDatumDo.Value = New Date(2026, 3, 31)
            f.btn_indexi_poslovanja.PerformClick()
            Dim dt As DataTable = Izvjestaj()
            Assert.Equal(1, dt.Rows.Count)
            Assert.Equal(3, CInt(dt.Rows(0)("broj_racuna")))
            Assert.Equal(48.8D, CDec(dt.Rows(0)("brutto")))
            Assert.Equal(25D, CDec(dt.Rows(0)("brutto_pg")))
            Assert.Equal(195.2D, CDec(dt.Rows(0)("index_brutto")))

            f.btn_prodaja_artikala.PerformClick()
            dt = Izvjestaj()
            Assert.Equal(2, dt.Rows.Count)
            Assert.Equal(100D, CDec(dt.Compute("SUM(udio_kolicine)", "")))
            Assert.Equal(150D, CDec(Red(dt, "naziv", "SOK")("index_brutto")))

            f.SimpleButton1.PerformClick()
            dt = Izvjestaj()
            Assert.Equal(40D, CDec(dt.Rows(0)("nabava")))
            Assert.Equal(40D, CDec(dt.Rows(0)("prodaja_netto")))
            Assert.Equal(25D, CDec(dt.Rows(0)("ruc")))
        Finally
            f.Dispose()
            ' The report viewer is the program's default instance: the main window's tests open it again.
            SmartOffice.My.MyProject.Forms.frmCR = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' Obračun blagajne gives one row a day with a base and tax column per PDV rate sold, what was
    ''' paid by bank transfer and the day's amount; with "hrana i piće" food and drink apart. Knjiga
    ''' prometa has the day's payments by kind and the taxes, without the bank-transfer receipts
    ''' where asked.
    ''' </summary>
    <Fact>
    Public Sub ObracunBlagajneGivesTheTaxesPerRateAndDay()
        Prodaje()
        ' The day's payments in, as UpdateBaze makes their table.
        Izvrsi("CREATE TABLE uplate_utrska (id int IDENTITY(1,1) NOT NULL, mt int NULL, datum datetime NULL, uplaceno decimal(18,2) NULL, user_unosa int NULL, datum_unosa datetime NULL, deleted bit NULL)")
        Dim f As New frmPregledObracunaBlagajne
        Try
            f.Show()
            f.dtpDatumOd.Value = New Date(2026, 3, 1)
            f.dtpDatumDo.Value = New Date(2026, 3, 31)
            f.btn_prikaz.PerformClick()
            Dim dt As DataTable = CType(f.DataGridView1.DataSource, DataTable)
            Assert.Equal(2, dt.Rows.Count)
            Assert.Equal(New Date(2026, 3, 3), CDate(dt.Rows(1)("dat")))
            Assert.Equal(1.3D, CDec(dt.Rows(1)("PDV13")))
            Assert.Equal(10D, CDec(dt.Rows(1)("OsnPDV25")))
            Assert.Equal(11.3D, CDec(dt.Rows(1)("virmani")))
            Assert.Equal(23.8D, CDec(dt.Rows(1)("brutto")))
            Assert.Equal("12.50", CStr(f.DataGridView1.Rows(1).Cells("razlika").Value).Replace(",", "."))

            f.chk_hrana_pice.Checked = True
            f.btn_prikaz.PerformClick()
            dt = CType(f.DataGridView1.DataSource, DataTable)
            Assert.Equal(11.3D, CDec(dt.Rows(1)("BruttoHrana")))
            Assert.Equal(12.5D, CDec(dt.Rows(1)("BruttoPice")))
        Finally
            f.Dispose()
        End Try

        Dim p() As SqlParameter = {New SqlParameter("@MT", 1L), New SqlParameter("@period_od", New Date(2026, 3, 1)), New SqlParameter("@period_do", New Date(2026, 3, 31, 23, 59, 59)), New SqlParameter("@bez_virmana", 1)}
        Dim ds As DataSet = modSmartOffice.SelectDSFromSP("knjiga_prometa", p, New String() {"tblA", "tblB"}, Nothing)
        Assert.Equal(2, ds.Tables(0).Rows.Count)
        Assert.Equal(12.5D, CDec(ds.Tables(0).Rows(1)("gotovina")))
        Assert.Equal(11.3D, CDec(ds.Tables(0).Rows(1)("virman")))
        Assert.Equal(23.8D, CDec(ds.Tables(0).Rows(1)("ukupno")))
        Assert.Equal(1, ds.Tables(1).Rows.Count)
        Assert.Equal(7.5D, CDec(ds.Tables(1).Rows(0)("iznos_poreza")))
    End Sub

    ''' <summary>Obračun blagajne's print: one that fails on an empty amount leaves the next print on the connection working.</summary>
    <Fact>
    Public Sub ObracunBlagajnePrintsAgainAfterAFailedPrint()
        NovaBaza()
        Dim dt As New DataTable()
        dt.Columns.Add("z", GetType(Integer))
        dt.Columns.Add("dat", GetType(Date))
        dt.Columns.Add("brutto", GetType(Decimal))
        dt.Rows.Add(1, New Date(2026, 3, 3), DBNull.Value)
        Assert.ThrowsAny(Of Exception)(Function() ispis_obracuna_s_blagajne(dt, New Date(2026, 3, 1), New Date(2026, 3, 31), "", "", False))
        dt.Rows(0)("brutto") = 23.8D
        Dim rpt As rpt_pregled_obracuna = ispis_obracuna_s_blagajne(dt, New Date(2026, 3, 1), New Date(2026, 3, 31), "", "", False)
        Assert.Equal(23.8D, CDec(rpt.Tables(0).Rows(0)("A")))
    End Sub

    ''' <summary>Subvencionirana prehrana lists the receipts paid in part with the subsidy, with the card's holder.</summary>
    <Fact>
    Public Sub SubvencijaListsTheReceiptsPaidWithTheSubsidy()
        Prodaje()
        Dim id As Long = Racun("2026-03-04 12:00:00", "JELO", 2, 11.3D, 3, 1)
        Izvrsi("UPDATE MPRPlacanja SET Iznos = 12.6 WHERE ID = " & id)
        Izvrsi("INSERT INTO MPRPlacanja (ID, IDPlacanja, Iznos, Datum) VALUES (" & id & ", 10, 10, '2026-03-04')")
        Izvrsi("UPDATE MPRGlava SET Loyalty = '777' WHERE ID = " & id)
        Izvrsi("INSERT INTO LoyalityCard (Kartica, NazivKorisnika, Aktivan) VALUES ('777', 'IVA IVIC', 1)")
        Dim f As New frm_pregled_subvencija
        Try
            f.Show()
            f.cboMT.SelectedValue = -1L
            f.cboDjelatnik.SelectedValue = -1
            f.dtpDatumOd.Value = New Date(2026, 3, 1)
            f.dtpDatumDo.Value = New Date(2026, 3, 31, 23, 0, 0)
            f.rb_zakljuceni.Checked = True
            f.OK.PerformClick()
            Dim dt As DataTable = CType(f.dgv_sub.DataSource, DataTable)
            Assert.Equal(1, dt.Rows.Count)
            Assert.Equal("IVA IVIC", CStr(dt.Rows(0)("NazivKorisnika")))
            Assert.Equal(22.6D, CDec(dt.Rows(0)("izn_racuna")))
            Assert.Equal(10D, CDec(dt.Rows(0)("izn_subv")))
        Finally
            f.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' An ingredient with no retail price comes back with MPC 0, as Ponuda reads it, and the stock
    ''' with its purchase price carries the average purchase price of the inflows (ProsUlNC).
    ''' </summary>
    <Fact>
    Public Sub StockWithPurchasePriceHasNoNullPriceAndTheAverageInflowPrice()
        NovaBaza()
        Dim id As Long = NoviArtikl("BRASNO")
        Primka(id, "2026-03-01 10:00:00", 10, 5)
        Primka(id, "2026-03-03 10:00:00", 10, 8)
        Dim dt As DataTable = modSmartOffice.mStanjeINCNaDanNEW(1, id, New Date(2026, 3, 5, 23, 59, 59), 1)
        Assert.Equal(0D, CDec(dt.Rows(0)("MPC")))
        Assert.Equal(6.5D, Math.Round(CDec(dt.Rows(0)("ProsUlNC")), 3))
    End Sub

    ''' <summary>
    ''' Stanje zaliha (frmStanjeZalihaIzr) lists the stock with its purchase value through
    ''' StanjeiNCnaDanNew: its grid finds every column it sets up (ProsUlNC among them) and the
    ''' total is the stock at the moving average, 15 at 7.
    ''' </summary>
    <Fact>
    Public Sub StanjeZalihaShowsTheStockWithItsPurchaseValue()
        NovaBaza()
        Dim id As Long = NoviArtikl("SOK")
        Primka(id, "2026-03-01 10:00:00", 10, 5)
        Prodaja(id, "2026-03-02 12:00:00", 5)
        Primka(id, "2026-03-03 10:00:00", 10, 8)
        Dim staro As Integer = modSmartOffice.mVrstaNC
        ' The default MT, as the start saves it from the local connection list (put back after the test).
        SaveSetting("Bratenex", "OM", "DefMT", "1")
        Dim f As New frmStanjeZalihaIzr
        Try
            modSmartOffice.mVrstaNC = 1
            Dim ishod As Ishod = Ishod.Prati(Sub()
                                                 f.Show()
                                                 f.rbUgo.Checked = True
                                                 f.dtpDatumDo.Value = New Date(2026, 3, 5)
                                                 f.btnPrikazi.PerformClick()
                                             End Sub, 300, DialogResult.OK)
            Assert.Empty(ishod.Poruke)
            Assert.Equal(1, f.dgv.Rows.Count)
            Assert.Equal(105D, f.nudUkupno.Value)
        Finally
            f.Dispose()
            modSmartOffice.mVrstaNC = staro
        End Try
    End Sub

    ''' <summary>
    ''' Ispravak inventure, Ažuriranje NC: a line of MPC 125 with 5 of packaging at 25 % PDV and an NC of
    ''' 80 keeps PDV 24 on 120 and its margin 120 - 80 - 24 = 16, 20 %.
    ''' </summary>
    <Fact>
    Public Sub IspravakInventure_TheUpdatedMarginLeavesThePackagingOutOfThePDV()
        NovaBaza()
        Dim id As Long = NoviArtikl("SOK")
        Primka(id, "2026-03-01 10:00:00", 10, 80)
        Izvrsi("INSERT INTO InventuraG (Godina, MT, BrInventure, VrstaInventure, Datum, VrstaSkladista) VALUES (2026, 1, 1, 1, '2026-03-10', 'U')")
        Izvrsi("INSERT INTO InventuraS (ID, BrStavke, IDArtikla, KolicinaPrije, KolicinaPoslije, NC, MPC, Ambalaza, PDVStopa) SELECT MAX(ID), 1, " & id & ", 10, 10, 0, 125, 5, 25 FROM InventuraG")
        Dim staro As Integer = modSmartOffice.mVrstaNC
        Dim staraBaza As clsOvaBaza = modSmartOffice.OvaBaza
        SaveSetting("Bratenex", "OM", "DefMT", "1")
        Dim f As New frmIspravakInventure
        Try
            modSmartOffice.mVrstaNC = 1
            modSmartOffice.OvaBaza = CType(Runtime.Serialization.FormatterServices.GetUninitializedObject(GetType(clsOvaBaza)), clsOvaBaza)
            modSmartOffice.OvaBaza.IsGlavna = True
            Dim ishod As Ishod = Ishod.Prati(Sub()
                                                 f.Show()
                                                 f.btnAzurirajNC.PerformClick()
                                             End Sub, 300, DialogResult.Yes)
            Dim red As DataRow = modSmartOffice.SelectResult("SELECT NC, MarzaIznos, Marza, PDVIznos FROM InventuraS WHERE IDArtikla = " & id, Nothing, True).Rows(0)
            Assert.True(80D = CDec(red("NC")), ishod.ToString())
            Assert.Equal(24D, Math.Round(CDec(red("PDVIznos")), 2))
            Assert.Equal(16D, Math.Round(CDec(red("MarzaIznos")), 2))
            Assert.Equal(20D, Math.Round(CDec(red("Marza")), 2))
        Finally
            f.Dispose()
            modSmartOffice.mVrstaNC = staro
            modSmartOffice.OvaBaza = staraBaza
        End Try
    End Sub

    ''' <summary>
    ''' AzurirajNC from the start of the year: 10 received, 5 sold, 10 received leave 15 in stock;
    ''' the sale counts though it lies after the start.
    ''' </summary>
    <Fact>
    Public Sub AzurirajNCCountsTheSalesAfterItsStartInTheStock()
        NovaBaza()
        Dim id As Long = NoviArtikl("SOK")
        Primka(id, "2026-03-01 10:00:00", 10, 5)
        Prodaja(id, "2026-03-02 12:00:00", 5)
        Primka(id, "2026-03-03 10:00:00", 10, 8)
        Dim dt As DataTable = modSmartOffice.AzurirajNC(1, id, New Date(2026, 1, 1), New Date(2026, 12, 31))
        Assert.Equal(15D, CDec(dt.Rows(0)("Saldo")))
    End Sub

    ''' <summary>
    ''' AzurirajNC of 10 received at 5.00 and 10 at 8.00: the moving average starts from no stock
    ''' and gives (10 * 5 + 10 * 8) / 20 = 6.5.
    ''' </summary>
    <Fact>
    Public Sub AzurirajNCAveragesFromTheStockBeforeEachReceipt()
        NovaBaza()
        Dim id As Long = NoviArtikl("SOK")
        Primka(id, "2026-03-01 10:00:00", 10, 5)
        Primka(id, "2026-03-02 10:00:00", 10, 8)
        Dim dt As DataTable = modSmartOffice.AzurirajNC(1, id, New Date(2026, 1, 1), New Date(2026, 12, 31))
        Assert.Equal(6.5D, CDec(dt.Rows(0)("NC")))
    End Sub

    ''' <summary>Knjiga prometa ugostiteljstvo for MT 2 with no default MT saved: the report is headed with MT 2.</summary>
    <Fact>
    Public Sub KnjigaPrometaUgoIsHeadedWithTheChosenMT()
        NovaBaza()
        Izvrsi("INSERT INTO MT (MT, NazivMT, Aktivan) VALUES (2, 'MT 2', 1)")
        SaveSetting("Bratenex", "OM", "DefMT", "0")
        Using knjiga As New frm_knjiga_prometa_ugo
            knjiga.Show()
            knjiga.cboMT.SelectedValue = 2L
            Dim ishod As Ishod = Ishod.Prati(Sub() knjiga.btnOK.PerformClick())
            Assert.True(ishod.Greske.Count = 0, ishod.ToString())
            Dim ispis = CType(SmartOffice.My.MyProject.Forms.frmCR.CrystalReportViewer1.ReportSource, CrystalDecisions.CrystalReports.Engine.ReportDocument)
            Assert.Contains("MT 2", CStr(ispis.DataDefinition.ParameterFields.Single(Function(p) p.Name = "MT").CurrentValue))
        End Using
    End Sub

End Class
