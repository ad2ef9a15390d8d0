Imports System.Data.SqlClient

''' <summary>
''' The stored procedures that the stock screens call by name (EXEC dbo.X, INSERT INTO #T EXEC
''' dbo.X). UpdateBaze rebuilds them at its end, after all table steps, so they always match the
''' tables of this version. Each result set keeps the column order and types of the #temp tables
''' its callers fill from it.
''' </summary>
Partial Module mod_sql_procedures

    ''' <summary>
    ''' Drops and creates every procedure below on myConnection. With pokreni_sve False only the
    ''' missing ones are created. Every procedure is tried; the first error is thrown at the end,
    ''' so UpdateBaze shows "Err: mod_sql_procedures".
    ''' </summary>
    Public Sub KreirajSQLProcedure(ByVal pokreni_sve As Boolean)
        Dim procedure As New Dictionary(Of String, String)
        procedure.Add("vanjsko_knjizenje", VanjskoKnjizenje())
        procedure.Add("get_za_VanjskaKnjizenja", GetZaVanjskaKnjizenja())
        procedure.Add("get_VanjskaKnjizenja", GetVanjskaKnjizenja())
        procedure.Add("RacuniExport", RacuniExport())
        procedure.Add("AzurirajSmartComm", AzurirajSmartComm())
        procedure.Add("get_VI_glave", GetVIGlave())
        procedure.Add("get_VI_stavke", GetVIStavke())
        procedure.Add("kreiraj_VI_dok", KreirajVIDok())
        procedure.Add("odbaci_VI_dok", OdbaciVIDok())
        procedure.Add("SmartSRV_LoyCard", SmartSRVLoyCard())
        procedure.Add("DajProdajuMojih", DajProdajuMojih())
        procedure.Add("daj_realizaciju_xica", DajRealizacijuXica())
        procedure.Add("StanjeNaDanNew", StanjeNaDanNew())
        procedure.Add("UlazIzlazProdano", UlazIzlazProdano())
        procedure.Add("Voditelj_StanjeSkl", Voditelj_StanjeSkl())
        procedure.Add("UlazIzlazProdanoSank", UlazIzlazProdanoSank())
        procedure.Add("UlazneKolicine", UlazneKolicine())
        procedure.Add("ZadnjeKalkulacijeTRGNew", ZadnjeKalkulacijeTRG(False))
        procedure.Add("ZadnjeKalkulacijeTRGJedanArtiklNew", ZadnjeKalkulacijeTRG(True))
        procedure.Add("StanjeiNCnaDanNew", StanjeSaNC(True))
        procedure.Add("StanjeBezNC", StanjeSaNC(False))
        procedure.Add("AzurirajNC", AzurirajNCProc())
        procedure.Add("DajNezakljDokNew", NezakljuceniDok(True))
        procedure.Add("DajNezakljDok", NezakljuceniDok(False))
        procedure.Add("DajNCpoDanima", DajNCpoDanima())
        procedure.Add("DajNCArtikla", DajNCArtikla())
        procedure.Add("ZadnjaPromjenaMT", ZadnjaPromjenaMT())
        procedure.Add("PregledMinKolicine", PregledMinKolicine())
        procedure.Add("PrviMinMaxMin", PrviMinMaxMin())
        procedure.Add("KnjigaPrometaIZakljStanje", KnjigaSanka(False))
        procedure.Add("BH_KnjigaSanka", KnjigaSanka(True))
        procedure.Add("PregledProizvodnje_MSI_VPR", PregledProizvodnje())
        procedure.Add("obracun_kala", ObracunKala())
        procedure.Add("DajPregled_JutroDanNoc", PregledJutroDanNoc())
        procedure.Add("DajNorm", DajNormProc())
        procedure.Add("log_normativa", LogNormativa())
        procedure.Add("promet_po_grupama", PrometPoGrupama())
        procedure.Add("promet_po_mjesecima_grupama", PrometPoMjesecimaGrupama())
        procedure.Add("promet_artikli_all_po_id", PrometArtikliAllPoId())
        procedure.Add("financijski_indexi", FinancijskiIndexi())
        procedure.Add("nabava_prodaja", NabavaProdaja())
        procedure.Add("promet_artikli_indexi", PrometArtikliIndexi())
        procedure.Add("pregled_subvencija", PregledSubvencija())
        procedure.Add("pregled_obracuna_s_kasa", PregledObracunaSKasa(False))
        procedure.Add("pregled_obracuna_s_kasa_hrana_pice", PregledObracunaSKasa(True))
        procedure.Add("knjiga_prometa", KnjigaPrometa())

        Dim greska As Exception = Nothing
        Dim com As New SqlCommand("", myConnection, mTransaction)
        com.CommandTimeout = 0
        For Each p As KeyValuePair(Of String, String) In procedure
            Try
                If pokreni_sve = False Then
                    com.CommandText = "SELECT OBJECT_ID('dbo." & p.Key & "')"
                    If Not IsDBNull(com.ExecuteScalar()) Then Continue For
                End If
                com.CommandText = "IF OBJECT_ID('dbo." & p.Key & "') IS NOT NULL DROP PROCEDURE dbo." & p.Key
                com.ExecuteNonQuery()
                ' CREATE PROCEDURE must start its batch, so it goes alone.
                com.CommandText = p.Value
                com.ExecuteNonQuery()
            Catch ex As Exception
                If greska Is Nothing Then greska = New Exception(p.Key & ": " & ex.Message, ex)
            End Try
        Next
        If greska IsNot Nothing Then Throw greska
    End Sub

    ''' <summary>
    ''' Every stock movement of closed documents, one row per document line, as the stock card
    ''' (frmSkladisnaKartica) lists them: MT, IDArtikla, Datum, Ulaz, Izlaz, Prodano, NC and Dok
    ''' (the kind of document). A cancelled document counts once at DatumZaklj and back at
    ''' DatumStorno. A return to the supplier is a negative receipt, as on the card.
    ''' </summary>
    Private Function Kretanja() As String
        Return "SELECT g.MT, s.IDArtikla, g.DatumZaklj AS Datum, s.Kolicina AS Ulaz, 0 AS Izlaz, 0 AS Prodano, s.NC, 'PRI' AS Dok FROM PrimkeG g INNER JOIN PrimkeS s ON g.ID = s.IDGlave WHERE g.Zakljuceno = 1 " & vbLf & _
            "UNION ALL SELECT g.MT, s.IDArtikla, g.DatumStorno, -s.Kolicina, 0, 0, s.NC, 'PRI' FROM PrimkeG g INNER JOIN PrimkeS s ON g.ID = s.IDGlave WHERE g.Zakljuceno = 1 AND g.Storno = 1 " & vbLf & _
            "UNION ALL SELECT g.Dopremno, s.IDArtikla, g.DatumZaklj, s.Kolicina, 0, 0, s.NC, 'MSU' FROM MedjusklG g INNER JOIN MedjusklS s ON g.ID = s.IDGlave WHERE g.Zakljuceno = 1 AND g.Ulaz = 1 " & vbLf & _
            "UNION ALL SELECT g.Dopremno, s.IDArtikla, g.DatumStorno, -s.Kolicina, 0, 0, s.NC, 'MSU' FROM MedjusklG g INNER JOIN MedjusklS s ON g.ID = s.IDGlave WHERE g.Zakljuceno = 1 AND g.Storno = 1 AND g.Ulaz = 1 " & vbLf & _
            "UNION ALL SELECT g.Otpremno, s.IDArtikla, g.DatumZaklj, 0, s.Kolicina, 0, s.NC, 'MSI' FROM MedjusklG g INNER JOIN MedjusklS s ON g.ID = s.IDGlave WHERE g.Zakljuceno = 1 AND g.Ulaz = 0 " & vbLf & _
            "UNION ALL SELECT g.Otpremno, s.IDArtikla, g.DatumStorno, 0, -s.Kolicina, 0, s.NC, 'MSI' FROM MedjusklG g INNER JOIN MedjusklS s ON g.ID = s.IDGlave WHERE g.Zakljuceno = 1 AND g.Storno = 1 AND g.Ulaz = 0 " & vbLf & _
            "UNION ALL SELECT g.MT, s.IDArtikla, g.DatumZaklj, 0, s.Kolicina, 0, s.NC, 'OTP' FROM OtpisG g INNER JOIN OtpisS s ON g.ID = s.IDGlave WHERE g.Zakljuceno = 1 " & vbLf & _
            "UNION ALL SELECT g.MT, s.IDArtikla, g.DatumStorno, 0, -s.Kolicina, 0, s.NC, 'OTP' FROM OtpisG g INNER JOIN OtpisS s ON g.ID = s.IDGlave WHERE g.Zakljuceno = 1 AND g.Storno = 1 " & vbLf & _
            "UNION ALL SELECT g.MT, s.IDArtikla, g.DatumZaklj, -s.Kolicina, 0, 0, s.NC, 'POV' FROM PovratG g INNER JOIN PovratS s ON g.ID = s.IDGlave WHERE g.Zakljuceno = 1 " & vbLf & _
            "UNION ALL SELECT g.MT, s.IDArtikla, g.DatumStorno, s.Kolicina, 0, 0, s.NC, 'POV' FROM PovratG g INNER JOIN PovratS s ON g.ID = s.IDGlave WHERE g.Zakljuceno = 1 AND g.Storno = 1 " & vbLf & _
            "UNION ALL SELECT g.MT, s.IDArtikla, g.DatumZaklj, 0, s.Kolicina, 0, s.NC, 'VPR' FROM OtpremnicaG g INNER JOIN OtpremnicaS s ON g.ID = s.ID WHERE g.Zakljuceno = 1 " & vbLf & _
            "UNION ALL SELECT g.MT, s.IDArtikla, g.DatumStorno, 0, -s.Kolicina, 0, s.NC, 'VPR' FROM OtpremnicaG g INNER JOIN OtpremnicaS s ON g.ID = s.ID WHERE g.Zakljuceno = 1 AND g.Storno = 1 " & vbLf & _
            "UNION ALL SELECT g.MT, s.IDArtikla, g.DatumZaklj, s.Kolicina, 0, 0, s.NC, 'PRO' FROM ProizvodnjaG g INNER JOIN ProizvodnjaS s ON g.ID = s.IDGlave WHERE g.Zakljuceno = 1 " & vbLf & _
            "UNION ALL SELECT g.MT, s.IDArtikla, g.DatumStorno, -s.Kolicina, 0, 0, s.NC, 'PRO' FROM ProizvodnjaG g INNER JOIN ProizvodnjaS s ON g.ID = s.IDGlave WHERE g.Zakljuceno = 1 AND g.Storno = 1 " & vbLf & _
            "UNION ALL SELECT g.MT, n.IDSastojka, g.DatumZaklj, 0, n.Kolicina * n.NormativNetto, 0, n.NC, 'PRO' FROM ProizvodnjaG g INNER JOIN ProizvodnjaN n ON g.ID = n.ID WHERE g.Zakljuceno = 1 " & vbLf & _
            "UNION ALL SELECT g.MT, n.IDSastojka, g.DatumStorno, 0, -(n.Kolicina * n.NormativNetto), 0, n.NC, 'PRO' FROM ProizvodnjaG g INNER JOIN ProizvodnjaN n ON g.ID = n.ID WHERE g.Zakljuceno = 1 AND g.Storno = 1 " & vbLf & _
            "UNION ALL SELECT g.MT, s.IDArtikla, g.DatumZaklj, s.KolicinaPoslije, 0, 0, s.NC, 'INV' FROM InventuraG g INNER JOIN InventuraS s ON g.ID = s.ID WHERE g.Zakljuceno = 1 AND g.VrstaInventure = 0 " & vbLf & _
            "UNION ALL SELECT g.MT, s.IDArtikla, g.DatumStorno, -s.KolicinaPoslije, 0, 0, s.NC, 'INV' FROM InventuraG g INNER JOIN InventuraS s ON g.ID = s.ID WHERE g.Zakljuceno = 1 AND g.Storno = 1 AND g.VrstaInventure = 0 " & vbLf & _
            "UNION ALL SELECT g.MT, s.IDArtikla, g.Datum, 0, 0, s.Kolicina, s.NC, 'MPR' FROM MPRGlava g INNER JOIN MPRStavke s ON g.ID = s.ID " & vbLf & _
            "UNION ALL SELECT g.MT, n.IDSastojka, g.Datum, 0, 0, n.Kolicina * n.Normativ, n.NC, 'MPR' FROM MPRGlava g INNER JOIN MPRNorm n ON g.ID = n.ID " & vbLf & _
            "UNION ALL SELECT g.MT, s.IDArtikla, g.Datum, 0, 0, s.Kolicina, s.NC, 'RAC' FROM RacuniG g INNER JOIN RacuniS s ON g.ID = s.ID " & vbLf & _
            "UNION ALL SELECT g.MT, n.IDSastojka, g.Datum, 0, 0, n.Kolicina * n.Normativ, n.NC, 'RAC' FROM RacuniG g INNER JOIN RacuniN n ON g.ID = n.ID " & vbLf & _
            "UNION ALL SELECT g.MT, s.IDArtikla, g.Datum, 0, 0, s.Kolicina, s.NC, 'HOT' FROM H_Glava g INNER JOIN H_Stavke s ON g.ID = s.ID " & vbLf & _
            "UNION ALL SELECT g.MT, n.IDSastojka, g.Datum, 0, 0, n.Kolicina * n.Normativ, n.NC, 'HOT' FROM H_Glava g INNER JOIN H_Norm n ON g.ID = n.ID "
    End Function

    ''' <summary>
    ''' The movements of one MT up to @dateEnd into the table variable @k, for the procedures
    ''' below.
    ''' </summary>
    Private Function KretanjaMT() As String
        Return "DECLARE @k TABLE (IDArtikla bigint, Datum datetime, Ulaz decimal(18,3), Izlaz decimal(18,3), Prodano decimal(18,3), NC decimal(18,5), Dok nvarchar(10)) " & vbLf & _
            "INSERT INTO @k (IDArtikla, Datum, Ulaz, Izlaz, Prodano, NC, Dok) " & vbLf & _
            "SELECT x.IDArtikla, x.Datum, x.Ulaz, x.Izlaz, x.Prodano, x.NC, x.Dok FROM (" & vbLf & Kretanja() & ") x " & vbLf & _
            "WHERE x.MT = @MT AND x.Datum <= @dateEnd " & vbLf
    End Function

    ''' <summary>
    ''' The last closed full stocktake (VrstaInventure 1) of each store kind of one MT up to
    ''' granica: @id_inv_U/@datum_inv_U, @id_inv_T/@datum_inv_T, and in @id_inv/@datum_inv the one
    ''' of @VrstaSkladista (1900-01-01 where there is none).
    ''' </summary>
    Private Function InventuraMT(Optional ByVal granica As String = "@dateEnd") As String
        Return "DECLARE @datum_inv_U datetime, @id_inv_U bigint, @datum_inv_T datetime, @id_inv_T bigint, @id_inv bigint, @datum_inv datetime " & vbLf & _
            "SET @datum_inv_U = (SELECT MAX(DatumZaklj) FROM InventuraG WHERE MT = @MT AND VrstaSkladista = 'U' AND VrstaInventure = 1 AND Zakljuceno = 1 AND Storno = 0 AND DatumZaklj <= " & granica & ") " & vbLf & _
            "SET @id_inv_U = ISNULL((SELECT MAX(ID) FROM InventuraG WHERE MT = @MT AND VrstaSkladista = 'U' AND VrstaInventure = 1 AND Zakljuceno = 1 AND Storno = 0 AND DatumZaklj = @datum_inv_U), 0) " & vbLf & _
            "SET @datum_inv_T = (SELECT MAX(DatumZaklj) FROM InventuraG WHERE MT = @MT AND VrstaSkladista = 'T' AND VrstaInventure = 1 AND Zakljuceno = 1 AND Storno = 0 AND DatumZaklj <= " & granica & ") " & vbLf & _
            "SET @id_inv_T = ISNULL((SELECT MAX(ID) FROM InventuraG WHERE MT = @MT AND VrstaSkladista = 'T' AND VrstaInventure = 1 AND Zakljuceno = 1 AND Storno = 0 AND DatumZaklj = @datum_inv_T), 0) " & vbLf & _
            "IF @VrstaSkladista = 'T' " & vbLf & _
            "BEGIN SET @id_inv = @id_inv_T SET @datum_inv = ISNULL(@datum_inv_T, '1900-01-01') END " & vbLf & _
            "ELSE " & vbLf & _
            "BEGIN SET @id_inv = @id_inv_U SET @datum_inv = ISNULL(@datum_inv_U, '1900-01-01') END " & vbLf
    End Function

    ''' <summary>
    ''' Stock of each article of one MT at @dateEnd: the quantity of the last closed full
    ''' stocktake (VrstaInventure 1) of that store kind plus the movements after it. Store kind
    ''' 'T' holds the articles of Vrsta 9, 93 and 96, 'U' all others (as ZalihaArtikla maps them).
    ''' @IDArtikla and @odjel 0 mean all; @tip 1 (Config.StanjeArtikala "promet") lists only
    ''' articles with a stocktake line or movement, 2 every article.
    ''' </summary>
    Private Function StanjeNaDanNew() As String
        Return "CREATE PROCEDURE dbo.StanjeNaDanNew @MT int, @dateEnd datetime, @VrstaSkladista nvarchar(10), @IDArtikla bigint, @odjel bigint, @tip int " & vbLf & _
            "AS " & vbLf & _
            "BEGIN " & vbLf & _
            "SET NOCOUNT ON " & vbLf & _
            InventuraMT() & _
            KretanjaMT() & _
            "SELECT a.ID AS IDArtikla, " & vbLf & _
            "ISNULL(i.Kolicina, 0) + ISNULL(u.UkUlaz, 0) - ISNULL(u.UkIzlaz, 0) AS Saldo, " & vbLf & _
            "ISNULL(n.NC, ISNULL(i.NC, 0)) AS NC, ISNULL(u.UkUlaz, 0) AS UkUlaz, ISNULL(u.UkIzlaz, 0) AS UkIzlaz, " & vbLf & _
            "@id_inv_U AS id_inv_U, @datum_inv_U AS datum_inv_U, @id_inv_T AS id_inv_T, @datum_inv_T AS datum_inv_T, " & vbLf & _
            "LEFT(a.Naziv, 200) AS NazivArtikla, a.Vrsta, ISNULL(u.ProsUlNC, 0) AS ProsUlNC " & vbLf & _
            "FROM Artikli a " & vbLf & _
            "LEFT JOIN (SELECT IDArtikla, SUM(KolicinaPoslije) AS Kolicina, MAX(NC) AS NC FROM InventuraS WHERE ID = @id_inv GROUP BY IDArtikla) i ON i.IDArtikla = a.ID " & vbLf & _
            "LEFT JOIN (SELECT IDArtikla, SUM(Ulaz) AS UkUlaz, SUM(Izlaz + Prodano) AS UkIzlaz, " & vbLf & _
            "  CASE WHEN SUM(Ulaz) <> 0 THEN 1.0 * SUM(Ulaz * NC) / SUM(Ulaz) ELSE 0 END AS ProsUlNC " & vbLf & _
            "  FROM @k WHERE Datum > @datum_inv GROUP BY IDArtikla) u ON u.IDArtikla = a.ID " & vbLf & _
            "LEFT JOIN (SELECT IDArtikla, NC, ROW_NUMBER() OVER (PARTITION BY IDArtikla ORDER BY Datum DESC) AS rb FROM @k WHERE Ulaz > 0) n ON n.IDArtikla = a.ID AND n.rb = 1 " & vbLf & _
            "WHERE (@IDArtikla = 0 OR a.ID = @IDArtikla) AND (@odjel = 0 OR a.Odjel = @odjel) " & vbLf & _
            "AND ((@VrstaSkladista = 'T' AND a.Vrsta IN (9, 93, 96)) OR (@VrstaSkladista <> 'T' AND a.Vrsta NOT IN (9, 93, 96))) " & vbLf & _
            "AND (@tip = 2 OR i.IDArtikla IS NOT NULL OR u.IDArtikla IS NOT NULL) " & vbLf & _
            "ORDER BY a.ID " & vbLf & _
            "END"
    End Function

    ''' <summary>
    ''' The text shared by UlazIzlazProdano and Voditelj_StanjeSkl: per article, what came in,
    ''' went out and was sold in one MT after @dateStart up to @dateEnd.
    ''' </summary>
    Private Function UlazIzlazProdanoTijelo(ByVal sviArtikli As String) As String
        Return "SET NOCOUNT ON " & vbLf & _
            KretanjaMT() & _
            "SELECT a.ID AS IDArtikla, ISNULL(u.Ulaz, 0) AS Ulaz, ISNULL(u.Izlaz, 0) AS Izlaz, ISNULL(u.Prodano, 0) AS Prodano " & vbLf & _
            "FROM Artikli a LEFT JOIN (SELECT IDArtikla, SUM(Ulaz) AS Ulaz, SUM(Izlaz) AS Izlaz, SUM(Prodano) AS Prodano FROM @k WHERE Datum > @dateStart GROUP BY IDArtikla) u ON u.IDArtikla = a.ID " & vbLf & _
            "WHERE (" & sviArtikli & " OR u.IDArtikla IS NOT NULL) " & vbLf & _
            "ORDER BY a.ID " & vbLf
    End Function

    ''' <summary>
    ''' Ulaz, Izlaz and Prodano per article of one MT in a period. @tip as in StanjeNaDanNew: 2
    ''' lists every article, any other value only those moved in the period.
    ''' </summary>
    Private Function UlazIzlazProdano() As String
        Return "CREATE PROCEDURE dbo.UlazIzlazProdano @MT int, @dateStart datetime, @dateEnd datetime, @tip int " & vbLf & _
            "AS " & vbLf & "BEGIN " & vbLf & UlazIzlazProdanoTijelo("@tip = 2") & "END"
    End Function

    ''' <summary>
    ''' The movements since the last day closing (frmStanjeSkladista): @dateStart is the stock
    ''' date, @dateEnd the closing chosen.
    ''' </summary>
    Private Function Voditelj_StanjeSkl() As String
        Return "CREATE PROCEDURE dbo.Voditelj_StanjeSkl @MT int, @dateStart datetime, @dateEnd datetime " & vbLf & _
            "AS " & vbLf & "BEGIN " & vbLf & UlazIzlazProdanoTijelo("1 = 0") & "END"
    End Function

    ''' <summary>
    ''' One bar (Podsankovi, 0 the main store) of an MT in a period: Ulaz the closed handovers
    ''' (ZaduzenjeSanka) to it, Izlaz those from it, Prodano the sales of the articles that
    ''' PodsankoviArtikli assigns to it.
    ''' </summary>
    Private Function UlazIzlazProdanoSank() As String
        Return "CREATE PROCEDURE dbo.UlazIzlazProdanoSank @MT int, @IDSanka int, @dateStart datetime, @dateEnd datetime " & vbLf & _
            "AS " & vbLf & _
            "BEGIN " & vbLf & _
            "SET NOCOUNT ON " & vbLf & _
            KretanjaMT() & _
            "SELECT x.IDArtikla, SUM(x.Ulaz) AS Ulaz, SUM(x.Izlaz) AS Izlaz, SUM(x.Prodano) AS Prodano FROM ( " & vbLf & _
            "SELECT s.IDArtikla, s.Kolicina AS Ulaz, 0 AS Izlaz, 0 AS Prodano FROM ZaduzenjeSankaG g INNER JOIN ZaduzenjeSankaS s ON g.ID = s.ID " & vbLf & _
            "  WHERE g.MT = @MT AND g.Dopremno = @IDSanka AND g.Zakljuceno = 1 AND g.Storno = 0 AND g.DatumZaklj > @dateStart AND g.DatumZaklj <= @dateEnd " & vbLf & _
            "UNION ALL SELECT s.IDArtikla, 0, s.Kolicina, 0 FROM ZaduzenjeSankaG g INNER JOIN ZaduzenjeSankaS s ON g.ID = s.ID " & vbLf & _
            "  WHERE g.MT = @MT AND g.Otpremno = @IDSanka AND g.Zakljuceno = 1 AND g.Storno = 0 AND g.DatumZaklj > @dateStart AND g.DatumZaklj <= @dateEnd " & vbLf & _
            "UNION ALL SELECT k.IDArtikla, 0, 0, k.Prodano FROM @k k INNER JOIN PodsankoviArtikli p ON p.IDArtikla = k.IDArtikla " & vbLf & _
            "  WHERE p.MT = @MT AND p.IDSanka = @IDSanka AND k.Prodano <> 0 AND k.Datum > @dateStart " & vbLf & _
            ") x GROUP BY x.IDArtikla ORDER BY x.IDArtikla " & vbLf & _
            "END"
    End Function

    ''' <summary>
    ''' Procurement per article of one MT in a period (frmPregledNabavePoArtiklimaRF): receipts,
    ''' write-offs, returns, transfers in and out, the purchase value of receipts and transfers in
    ''' less returns (NBV), its average price (NC) and quantity (NabavaKol). Only articles of the
    ''' store kinds @UlazniObjekt and @IzlazniObjekt ('U'/'T'); @HranaPice 1 food only, 2 drink
    ''' only, 3 both.
    ''' </summary>
    Private Function UlazneKolicine() As String
        Return "CREATE PROCEDURE dbo.UlazneKolicine @MT int, @dateStart datetime, @dateEnd datetime, @UlazniObjekt nvarchar(10), @IzlazniObjekt nvarchar(10), @HranaPice int " & vbLf & _
            "AS " & vbLf & _
            "BEGIN " & vbLf & _
            "SET NOCOUNT ON " & vbLf & _
            KretanjaMT() & _
            "SELECT a.ID AS IDArtikla, LEFT(a.Sifra, 80) AS Sifra, ISNULL(e.EAN, '') AS EAN, LEFT(a.Naziv, 50) AS Naziv, a.Odjel, LEFT(ISNULL(o.Naziv, ''), 50) AS OdjelNaziv, " & vbLf & _
            "u.Primka, u.Otpis, u.Povrat, u.MSU, u.MSI, u.NBV, CASE WHEN u.NabavaKol <> 0 THEN 1.0 * u.NBV / u.NabavaKol ELSE 0 END AS NC, u.NabavaKol " & vbLf & _
            "FROM (SELECT IDArtikla, " & vbLf & _
            "  SUM(CASE WHEN Dok = 'PRI' THEN Ulaz ELSE 0 END) AS Primka, " & vbLf & _
            "  SUM(CASE WHEN Dok = 'OTP' THEN Izlaz ELSE 0 END) AS Otpis, " & vbLf & _
            "  SUM(CASE WHEN Dok = 'POV' THEN -Ulaz ELSE 0 END) AS Povrat, " & vbLf & _
            "  SUM(CASE WHEN Dok = 'MSU' THEN Ulaz ELSE 0 END) AS MSU, " & vbLf & _
            "  SUM(CASE WHEN Dok = 'MSI' THEN Izlaz ELSE 0 END) AS MSI, " & vbLf & _
            "  SUM(CASE WHEN Dok IN ('PRI', 'MSU', 'POV') THEN Ulaz * NC ELSE 0 END) AS NBV, " & vbLf & _
            "  SUM(CASE WHEN Dok IN ('PRI', 'MSU', 'POV') THEN Ulaz ELSE 0 END) AS NabavaKol " & vbLf & _
            "  FROM @k WHERE Datum >= @dateStart AND Dok IN ('PRI', 'OTP', 'POV', 'MSU', 'MSI') GROUP BY IDArtikla) u " & vbLf & _
            "INNER JOIN Artikli a ON a.ID = u.IDArtikla " & vbLf & _
            "LEFT JOIN Odjeli o ON o.ID = a.Odjel " & vbLf & _
            "LEFT JOIN (SELECT IDArtikla, MAX(EAN) AS EAN FROM EAN GROUP BY IDArtikla) e ON e.IDArtikla = a.ID " & vbLf & _
            "WHERE (CASE WHEN a.Vrsta IN (9, 93, 96) THEN 'T' ELSE 'U' END) IN (@UlazniObjekt, @IzlazniObjekt) " & vbLf & _
            "AND (@HranaPice = 3 OR (@HranaPice = 1 AND a.Hrana = 1) OR (@HranaPice = 2 AND a.Hrana = 0)) " & vbLf & _
            "ORDER BY a.ID " & vbLf & _
            "END"
    End Function

    ''' <summary>
    ''' Every price of one MT up to @dateEnd, newest first per article (rb 1 is the one in force):
    ''' closed, not cancelled trade and production calculations (VrstaDok 'Kalk', from VrijediOd
    ''' and Datum), price change records ('Zapi', from Datum) and opening stocks of the trade store
    ''' ('PS', InventuraG of VrstaInventure 1). Of the documents of one day the one closed last
    ''' (RealDatumZaklj) is in force.
    ''' </summary>
    Private Function CijeneMT() As String
        Return "(SELECT d.*, ROW_NUMBER() OVER (PARTITION BY d.IDArtikla ORDER BY CAST(d.Datum AS date) DESC, d.Zaklj DESC, d.Datum DESC, d.Broj DESC) AS rb FROM ( " & vbLf & _
            "  SELECT s.IDArtikla, s.NC, s.MPC, s.PDV_ID AS PDVID, s.Ambalaza, g.Broj, g.Godina, 'Kalk' AS VrstaDok, ISNULL(g.VrijediOd, g.Datum) AS Datum, g.RealDatumZaklj AS Zaklj " & vbLf & _
            "  FROM KalkulacijeG g INNER JOIN KalkulacijeS s ON g.ID = s.ID WHERE g.MT = @MT AND g.Zakljuceno = 1 AND g.Storno = 0 AND ISNULL(g.VrijediOd, g.Datum) <= @dateEnd " & vbLf & _
            "  UNION ALL SELECT s.IDArtikla, s.NC, s.MPC, s.PDVID, s.Ambalaza, g.Broj, g.Godina, 'Kalk', g.Datum, g.RealDatumZaklj " & vbLf & _
            "  FROM KalkulacijeProizvG g INNER JOIN KalkulacijeProizvS s ON g.ID = s.ID WHERE g.MT = @MT AND g.Zakljuceno = 1 AND g.Storno = 0 AND g.Datum <= @dateEnd " & vbLf & _
            "  UNION ALL SELECT s.IDArtikla, s.NC, s.NovaMPC, s.PDVID, s.Ambalaza, g.BrojZapisnika, g.Godina, 'Zapi', g.Datum, g.RealDatumZaklj " & vbLf & _
            "  FROM ZapisnikG g INNER JOIN ZapisnikS s ON g.ID = s.IDZapisnika WHERE g.MT = @MT AND g.Zakljuceno = 1 AND g.Storno = 0 AND g.Datum <= @dateEnd " & vbLf & _
            "  UNION ALL SELECT s.IDArtikla, s.NC, s.MPC, s.PDVID, s.Ambalaza, g.BrInventure, g.Godina, 'PS', g.Datum, g.RealDatumZaklj " & vbLf & _
            "  FROM InventuraG g INNER JOIN InventuraS s ON g.ID = s.ID WHERE g.MT = @MT AND g.VrstaInventure = 1 AND g.VrstaSkladista = 'T' AND g.Zakljuceno = 1 AND g.Storno = 0 AND g.Datum <= @dateEnd " & vbLf & _
            "  ) d) z " & vbLf
    End Function

    ''' <summary>
    ''' The retail price in force per article of one MT at @dateEnd, from the newest price
    ''' document of CijeneMT. The one-article form adds PDVID, Ambalaza and
    ''' the document's Broj, Godina and VrstaDok, as ZadnjaMpcTRG reads them.
    ''' </summary>
    Private Function ZadnjeKalkulacijeTRG(ByVal jedanArtikl As Boolean) As String
        Dim s As String
        If jedanArtikl Then
            s = "CREATE PROCEDURE dbo.ZadnjeKalkulacijeTRGJedanArtiklNew @MT int, @dateEnd datetime, @IDArtikla bigint " & vbLf
        Else
            s = "CREATE PROCEDURE dbo.ZadnjeKalkulacijeTRGNew @MT int, @dateEnd datetime " & vbLf
        End If
        s &= "AS " & vbLf & _
            "BEGIN " & vbLf & _
            "SET NOCOUNT ON " & vbLf & _
            "SELECT a.ID AS IDArtikla, LEFT(a.Sifra, 80) AS Sifra, ISNULL(e.EAN, '') AS EAN, LEFT(a.Naziv, 50) AS naziv, a.Odjel AS odjel, z.NC, z.MPC, a.Vrsta"
        If jedanArtikl Then s &= ", z.PDVID, z.Ambalaza, z.Broj, z.Godina, z.VrstaDok"
        s &= " " & vbLf & _
            "FROM " & CijeneMT() & _
            "INNER JOIN Artikli a ON a.ID = z.IDArtikla " & vbLf & _
            "LEFT JOIN (SELECT IDArtikla, MAX(EAN) AS EAN FROM EAN GROUP BY IDArtikla) e ON e.IDArtikla = a.ID " & vbLf & _
            "WHERE z.rb = 1"
        If jedanArtikl Then s &= " AND z.IDArtikla = @IDArtikla"
        s &= " " & vbLf & "ORDER BY a.ID " & vbLf & "END"
        Return s
    End Function

    ''' <summary>
    ''' The purchase price of each article through its inflows, as AzurirajNC (modSmartOffice)
    ''' reckons it, from the movements in @k and the opening rows (Krug 0) in @nc: IDArtikla, the
    ''' stock Kol at its price NC, counted from Od. Articles with movements after odBez and no
    ''' opening row start at 0 from odBez (only those of Artikli a that fit artikli). @tip_nc 1 is
    ''' the moving average: each receipt, transfer in, production or return after Od takes the
    ''' stock before it at the old price plus its own quantity at its price (0 where the two make
    ''' no stock), one Krug of @nc per inflow; 2 the plain average of the opening stock and all
    ''' inflows (one Krug); any other value keeps the opening price. @n is the last Krug, and @c
    ''' holds the price from each inflow's Datum on.
    ''' </summary>
    Private Function NabavneCijene(ByVal odBez As String, Optional ByVal artikli As String = "1 = 1") As String
        Return "INSERT INTO @nc (IDArtikla, Kol, NC, Krug, Od) SELECT DISTINCT k.IDArtikla, 0, 0, 0, " & odBez & " FROM @k k INNER JOIN Artikli a ON a.ID = k.IDArtikla WHERE " & artikli & " AND k.Datum > " & odBez & " AND NOT EXISTS (SELECT 1 FROM @nc n WHERE n.IDArtikla = k.IDArtikla) " & vbLf & _
            "DECLARE @p TABLE (IDArtikla bigint, rb int, Datum datetime, Prije decimal(18,3), Ulaz decimal(18,3), NC decimal(18,5)) " & vbLf & _
            "DECLARE @c TABLE (IDArtikla bigint, Datum datetime, NC decimal(18,5)) " & vbLf & _
            "INSERT INTO @p (IDArtikla, rb, Datum, Prije, Ulaz, NC) " & vbLf & _
            "SELECT x.IDArtikla, ROW_NUMBER() OVER (PARTITION BY x.IDArtikla ORDER BY x.Datum, x.Ulaz DESC), x.Datum, x.Prije, x.Ulaz, x.NC FROM ( " & vbLf & _
            "  SELECT k.IDArtikla, k.Datum, k.Ulaz, k.NC, k.Dok, SUM(k.Ulaz - k.Izlaz - k.Prodano) OVER (PARTITION BY k.IDArtikla ORDER BY k.Datum, k.Ulaz DESC ROWS UNBOUNDED PRECEDING) - (k.Ulaz - k.Izlaz - k.Prodano) AS Prije " & vbLf & _
            "  FROM @k k INNER JOIN @nc n ON n.IDArtikla = k.IDArtikla AND n.Krug = 0 WHERE k.Datum > n.Od) x " & vbLf & _
            "WHERE x.Ulaz <> 0 AND x.Dok IN ('PRI', 'MSU', 'PRO', 'POV') " & vbLf & _
            "IF @tip_nc = 1 " & vbLf & _
            "BEGIN " & vbLf & _
            "  SET @i = 1 " & vbLf & _
            "  SET @n = ISNULL((SELECT MAX(rb) FROM @p), 0) " & vbLf & _
            "  WHILE @i <= @n " & vbLf & _
            "  BEGIN " & vbLf & _
            "    INSERT INTO @nc (IDArtikla, Kol, NC, Krug, Od) SELECT n.IDArtikla, n.Kol, " & vbLf & _
            "      CASE WHEN p.IDArtikla IS NULL THEN n.NC WHEN n.Kol + p.Prije + p.Ulaz <> 0 THEN 1.0 * ((n.Kol + p.Prije) * n.NC + p.Ulaz * p.NC) / (n.Kol + p.Prije + p.Ulaz) ELSE 0 END, @i, n.Od " & vbLf & _
            "    FROM @nc n LEFT JOIN @p p ON p.IDArtikla = n.IDArtikla AND p.rb = @i WHERE n.Krug = @i - 1 " & vbLf & _
            "    INSERT INTO @c (IDArtikla, Datum, NC) SELECT p.IDArtikla, p.Datum, n.NC FROM @p p INNER JOIN @nc n ON n.IDArtikla = p.IDArtikla AND n.Krug = @i WHERE p.rb = @i " & vbLf & _
            "    SET @i = @i + 1 " & vbLf & _
            "  END " & vbLf & _
            "END " & vbLf & _
            "ELSE IF @tip_nc = 2 " & vbLf & _
            "BEGIN " & vbLf & _
            "  SET @n = 1 " & vbLf & _
            "  INSERT INTO @nc (IDArtikla, Kol, NC, Krug, Od) SELECT n.IDArtikla, n.Kol, " & vbLf & _
            "    CASE WHEN n.Kol + ISNULL(t.Kol, 0) <> 0 THEN 1.0 * (n.Kol * n.NC + ISNULL(t.Iznos, 0)) / (n.Kol + ISNULL(t.Kol, 0)) ELSE n.NC END, 1, n.Od " & vbLf & _
            "  FROM @nc n LEFT JOIN (SELECT IDArtikla, SUM(Ulaz * NC) AS Iznos, SUM(Ulaz) AS Kol FROM @p GROUP BY IDArtikla) t ON t.IDArtikla = n.IDArtikla WHERE n.Krug = 0 " & vbLf & _
            "  INSERT INTO @c (IDArtikla, Datum, NC) SELECT IDArtikla, Od, NC FROM @nc WHERE Krug = 1 " & vbLf & _
            "END " & vbLf
    End Function

    ''' <summary>
    ''' The purchase prices of the articles that fit artikli (over Artikli a) in one MT: each
    ''' starts from the last closed full stocktake of its store kind up to granica ('T' for Vrsta
    ''' 9, 93 and 96, 'U' the rest), then NabavneCijene over the movements up to @dateEnd.
    ''' </summary>
    Private Function NCOdInventure(ByVal granica As String, ByVal artikli As String) As String
        Return "DECLARE @datum_inv_U datetime, @id_inv_U bigint, @datum_inv_T datetime, @id_inv_T bigint " & vbLf & _
            "SET @datum_inv_U = (SELECT MAX(DatumZaklj) FROM InventuraG WHERE MT = @MT AND VrstaSkladista = 'U' AND VrstaInventure = 1 AND Zakljuceno = 1 AND Storno = 0 AND DatumZaklj <= " & granica & ") " & vbLf & _
            "SET @id_inv_U = ISNULL((SELECT MAX(ID) FROM InventuraG WHERE MT = @MT AND VrstaSkladista = 'U' AND VrstaInventure = 1 AND Zakljuceno = 1 AND Storno = 0 AND DatumZaklj = @datum_inv_U), 0) " & vbLf & _
            "SET @datum_inv_T = (SELECT MAX(DatumZaklj) FROM InventuraG WHERE MT = @MT AND VrstaSkladista = 'T' AND VrstaInventure = 1 AND Zakljuceno = 1 AND Storno = 0 AND DatumZaklj <= " & granica & ") " & vbLf & _
            "SET @id_inv_T = ISNULL((SELECT MAX(ID) FROM InventuraG WHERE MT = @MT AND VrstaSkladista = 'T' AND VrstaInventure = 1 AND Zakljuceno = 1 AND Storno = 0 AND DatumZaklj = @datum_inv_T), 0) " & vbLf & _
            KretanjaMT() & _
            "DECLARE @nc TABLE (IDArtikla bigint, Kol decimal(18,3), NC decimal(18,5), Krug int, Od datetime) " & vbLf & _
            "DECLARE @i int, @n int " & vbLf & _
            "SET @n = 0 " & vbLf & _
            "INSERT INTO @nc (IDArtikla, Kol, NC, Krug, Od) SELECT s.IDArtikla, SUM(s.KolicinaPoslije), MAX(s.NC), 0, MAX(g.DatumZaklj) FROM InventuraS s INNER JOIN InventuraG g ON g.ID = s.ID INNER JOIN Artikli a ON a.ID = s.IDArtikla " & vbLf & _
            "  WHERE ((s.ID = @id_inv_T AND a.Vrsta IN (9, 93, 96)) OR (s.ID = @id_inv_U AND a.Vrsta NOT IN (9, 93, 96))) AND " & artikli & " GROUP BY s.IDArtikla " & vbLf & _
            NabavneCijene("CASE WHEN a.Vrsta IN (9, 93, 96) THEN ISNULL(@datum_inv_T, '1900-01-01') ELSE ISNULL(@datum_inv_U, '1900-01-01') END", artikli)
    End Function

    ''' <summary>
    ''' DajNCpoDanima: the purchase price of the article(s) of one MT from each date on (datum, nc),
    ''' as mNCArtikla reads it, taking the row with the latest datum: the stocktake's price from
    ''' its date, then the price after each inflow up to @dateEnd.
    ''' </summary>
    Private Function DajNCpoDanima() As String
        Return "CREATE PROCEDURE dbo.DajNCpoDanima @MT int, @dateStart datetime, @dateEnd datetime, @IDArtikla bigint, @VrstaArtikla bigint, @tip_nc int " & vbLf & _
            "AS " & vbLf & _
            "BEGIN " & vbLf & _
            "SET NOCOUNT ON " & vbLf & _
            NCOdInventure("@dateEnd", "(@IDArtikla = 0 OR a.ID = @IDArtikla) AND (@VrstaArtikla = 100 OR a.Vrsta = @VrstaArtikla)") & _
            "SELECT x.IDArtikla, x.datum, CAST(x.nc AS decimal(18,5)) AS nc FROM ( " & vbLf & _
            "  SELECT IDArtikla, Od AS datum, NC AS nc FROM @nc WHERE Krug = 0 AND Kol <> 0 " & vbLf & _
            "  UNION ALL SELECT IDArtikla, Datum, NC FROM @c) x " & vbLf & _
            "ORDER BY x.IDArtikla, x.datum " & vbLf & _
            "END"
    End Function

    ''' <summary>
    ''' DajNCArtikla: the cost of an article from its normative in one MT at @dateEnd, as NCPLU_Sas
    ''' reads it. The normative is the active NormG of the article for that MT, else the general one
    ''' (MT -1), the sales kind ('U') before production ('P'). Per ingredient (NormS): idsastojka,
    ''' its purchase price nc_sastojka, the net (normativ) and gross (normativ_bto) quantities, and in
    ''' every row nc_artikla, the sum of the ingredients' price times net quantity; and the ingredient's
    ''' own name (NazivSas), VAT (PDVID), packaging and KEUB group, which Sastavnica writes per line.
    ''' </summary>
    Private Function DajNCArtikla() As String
        Return "CREATE PROCEDURE dbo.DajNCArtikla @MT int, @IDArtikla bigint, @dateEnd datetime, @tip_nc int " & vbLf & _
            "AS " & vbLf & _
            "BEGIN " & vbLf & _
            "SET NOCOUNT ON " & vbLf & _
            "DECLARE @idNorm int " & vbLf & _
            "SET @idNorm = (SELECT TOP 1 idNorm FROM NormG WHERE idartikla = @IDArtikla AND aktivan = 1 AND MT IN (@MT, -1) " & vbLf & _
            "  ORDER BY CASE WHEN MT = @MT THEN 0 ELSE 1 END, CASE WHEN vrsta = 'U' THEN 0 ELSE 1 END) " & vbLf & _
            NCOdInventure("@dateEnd", "a.ID IN (SELECT idsastojka FROM NormS WHERE idNorm = @idNorm)") & _
            "DECLARE @s TABLE (idsastojka bigint, nc_sastojka decimal(18,5), normativ decimal(18,5), normativ_bto decimal(18,5)) " & vbLf & _
            "INSERT INTO @s (idsastojka, nc_sastojka, normativ, normativ_bto) " & vbLf & _
            "SELECT m.idsastojka, ISNULL(n.NC, 0), ISNULL(m.NormativNeto, 0), ISNULL(m.NormativBruto, 0) FROM NormS m LEFT JOIN @nc n ON n.IDArtikla = m.idsastojka AND n.Krug = @n WHERE m.idNorm = @idNorm " & vbLf & _
            "SELECT @IDArtikla AS idartikla, s.idsastojka, CAST(s.nc_sastojka AS decimal(18,5)) AS nc_sastojka, s.normativ, s.normativ_bto, " & vbLf & _
            "CAST((SELECT SUM(nc_sastojka * normativ) FROM @s) AS decimal(18,5)) AS nc_artikla, " & vbLf & _
            "ISNULL(a.Naziv, '') AS NazivSas, ISNULL(a.Porez, 0) AS PDVID, ISNULL(a.Ambalaza, 0) AS Ambalaza, ISNULL(d.Keub, 0) AS Keub, ISNULL(d.GrupaKeub, 0) AS GrupaKeub, ISNULL(d.PodgrupaKeub, 0) AS PodgrupaKeub " & vbLf & _
            "FROM @s s LEFT JOIN Artikli a ON a.ID = s.idsastojka LEFT JOIN Artikli_Dodatno d ON d.IDArtikla = s.idsastojka ORDER BY s.idsastojka " & vbLf & _
            "END"
    End Function

    ''' <summary>
    ''' AzurirajNC: writes the purchase price in force (NabavneCijene) into the outgoing lines of
    ''' one MT dated @dateStart to @dateEnd, in the tables that AzurirajNC (modSmartOffice) reprices:
    ''' open stocktakes, transfers out, write-offs, production ingredients, sales and their
    ''' ingredients, hotel bills, wholesale and delivery notes. Each article starts from the last
    ''' closed full stocktake of its store kind up to @dateStart. @IDArtikla 0 means all articles,
    ''' @vrstaArtikla 100 all kinds. @VPCInterna, @vrsta_dokumenta and @id_dokumenta name the
    ''' screen or document that asked; the whole period is repriced either way.
    ''' </summary>
    Private Function AzurirajNCProc() As String
        Dim artikli As String = "(@IDArtikla = 0 OR a.ID = @IDArtikla) AND (@vrstaArtikla = 100 OR a.Vrsta = @vrstaArtikla)"
        Dim s As String = "CREATE PROCEDURE dbo.AzurirajNC @MT int, @dateStart datetime, @dateEnd datetime, @IDArtikla bigint, @vrstaArtikla int, @tip_nc int, @VPCInterna int = 0, @vrsta_dokumenta int = -1, @id_dokumenta bigint = 0 " & vbLf & _
            "AS " & vbLf & _
            "BEGIN " & vbLf & _
            "SET NOCOUNT ON " & vbLf & _
            NCOdInventure("@dateStart", artikli)
        ' Lines table, its article column, key to the header, header table, header condition.
        Dim stavke As String()() = { _
            New String() {"InventuraS", "IDArtikla", "ID", "InventuraG", "MT = @MT AND Zakljuceno = 0"}, _
            New String() {"MedjusklS", "IDArtikla", "IDGlave", "MedjusklG", "Otpremno = @MT AND Ulaz = 0"}, _
            New String() {"OtpisS", "IDArtikla", "IDGlave", "OtpisG", "MT = @MT"}, _
            New String() {"ProizvodnjaN", "IDSastojka", "ID", "ProizvodnjaG", "MT = @MT"}, _
            New String() {"RacuniN", "IDSastojka", "ID", "RacuniG", "MT = @MT"}, _
            New String() {"MPRNorm", "IDSastojka", "ID", "MPRGlava", "MT = @MT"}, _
            New String() {"H_Norm", "IDSastojka", "ID", "H_Glava", "MT = @MT"}, _
            New String() {"RacuniS", "IDArtikla", "ID", "RacuniG", "MT = @MT"}, _
            New String() {"MPRStavke", "IDArtikla", "ID", "MPRGlava", "MT = @MT"}, _
            New String() {"H_Stavke", "IDArtikla", "ID", "H_Glava", "MT = @MT"}, _
            New String() {"VPRStavke", "IDArtikla", "ID", "VPRGlava", "MT = @MT"}, _
            New String() {"OtpremnicaS", "IDArtikla", "ID", "OtpremnicaG", "MT = @MT"}}
        For Each t As String() In stavke
            s &= "UPDATE " & t(0) & " SET NC = ISNULL((SELECT TOP 1 c.NC FROM @c c WHERE c.IDArtikla = " & t(0) & "." & t(1) & " AND c.Datum <= (SELECT g.Datum FROM " & t(3) & " g WHERE g.ID = " & t(0) & "." & t(2) & ") ORDER BY c.Datum DESC), " & vbLf & _
                "  (SELECT n.NC FROM @nc n WHERE n.IDArtikla = " & t(0) & "." & t(1) & " AND n.Krug = 0)) " & vbLf & _
                "WHERE " & t(2) & " IN (SELECT ID FROM " & t(3) & " WHERE " & t(4) & " AND Datum >= @dateStart AND Datum <= @dateEnd) " & vbLf & _
                "AND " & t(1) & " IN (SELECT IDArtikla FROM @nc) " & vbLf
        Next
        Return s & "END"
    End Function

    ''' <summary>
    ''' The open (not closed) stock documents of one MT, as frmNezakljuceniDok(umenti) list them:
    ''' vrstadok, brojdok, ID, datumdok. DajNezakljDok (day closing) takes those dated before the
    ''' end of @datum's day; DajNezakljDokNew (stocktake preparation) those of @Godina up to @datum
    ''' in the store kind @VrstaSkladista (calculations and price records belong to 'T').
    ''' </summary>
    Private Function NezakljuceniDok(ByVal zaInventuru As Boolean) As String
        Dim s As String
        Dim uvjet As String
        If zaInventuru Then
            s = "CREATE PROCEDURE dbo.DajNezakljDokNew @MT int, @datum datetime, @VrstaSkladista nvarchar(10), @Godina int " & vbLf
            uvjet = "Zakljuceno = 0 AND Godina = @Godina AND Datum <= @datum"
        Else
            s = "CREATE PROCEDURE dbo.DajNezakljDok @MT int, @datum datetime " & vbLf
            uvjet = "Zakljuceno = 0 AND Datum < DATEADD(day, 1, @datum)"
        End If
        Dim skladiste As String = If(zaInventuru, " AND VrstaSkladista = @VrstaSkladista", "")
        Dim samoT As String = If(zaInventuru, " AND @VrstaSkladista = 'T'", "")
        s &= "AS " & vbLf & _
            "BEGIN " & vbLf & _
            "SET NOCOUNT ON " & vbLf & _
            "SELECT x.vrstadok, x.brojdok, x.ID, x.datumdok FROM ( " & vbLf & _
            "SELECT 'PRIMKA' AS vrstadok, BrojPrimke AS brojdok, ID, Datum AS datumdok FROM PrimkeG WHERE MT = @MT AND " & uvjet & skladiste & " " & vbLf & _
            "UNION ALL SELECT 'MEĐUSKLADIŠNICA', RBMedjuskl, ID, Datum FROM MedjusklG WHERE ((Ulaz = 0 AND Otpremno = @MT) OR (Ulaz = 1 AND Dopremno = @MT)) AND " & uvjet & skladiste & " " & vbLf & _
            "UNION ALL SELECT 'OTPIS', BrojOtpisa, ID, Datum FROM OtpisG WHERE MT = @MT AND " & uvjet & skladiste & " " & vbLf & _
            "UNION ALL SELECT 'POVRAT', BrojPovrata, ID, Datum FROM PovratG WHERE MT = @MT AND " & uvjet & skladiste & " " & vbLf & _
            "UNION ALL SELECT 'OTPREMNICA', Broj, ID, Datum FROM OtpremnicaG WHERE MT = @MT AND " & uvjet & skladiste & " " & vbLf & _
            "UNION ALL SELECT 'VELEPRODAJA', Broj, ID, Datum FROM VPRGlava WHERE MT = @MT AND " & uvjet & skladiste & " " & vbLf & _
            "UNION ALL SELECT 'PROIZVODNJA', BrojProizvodnje, ID, Datum FROM ProizvodnjaG WHERE MT = @MT AND " & uvjet & skladiste & " " & vbLf & _
            "UNION ALL SELECT 'INVENTURA', BrInventure, ID, Datum FROM InventuraG WHERE MT = @MT AND " & uvjet & skladiste & " " & vbLf & _
            "UNION ALL SELECT 'KALKULACIJA', Broj, ID, Datum FROM KalkulacijeG WHERE MT = @MT AND " & uvjet & samoT & " " & vbLf & _
            "UNION ALL SELECT 'ZAPISNIK', BrojZapisnika, ID, Datum FROM ZapisnikG WHERE MT = @MT AND " & uvjet & skladiste & " " & vbLf & _
            ") x ORDER BY x.datumdok, x.vrstadok " & vbLf & _
            "END"
        Return s
    End Function

    ''' <summary>
    ''' ZadnjaPromjenaMT: notes in ZadnjaPromjena that the stock of an MT changed from @datum on
    ''' (to @datumDo), so that its prices are to be worked out again from there. A note whose
    ''' update has finished (ZavrsenoAzuriranje 1) is replaced; an open one keeps the earliest
    ''' date and the latest end. Returns the MT's note.
    ''' </summary>
    Private Function ZadnjaPromjenaMT() As String
        Return "CREATE PROCEDURE dbo.ZadnjaPromjenaMT @MT bigint, @datum datetime, @datumDo datetime " & vbLf & _
            "AS " & vbLf & _
            "BEGIN " & vbLf & _
            "SET NOCOUNT ON " & vbLf & _
            "IF NOT EXISTS (SELECT MT FROM ZadnjaPromjena WHERE MT = @MT) " & vbLf & _
            "  INSERT INTO ZadnjaPromjena (MT, datum, DatumDo, ZavrsenoAzuriranje) VALUES (@MT, @datum, @datumDo, 0) " & vbLf & _
            "ELSE " & vbLf & _
            "  UPDATE ZadnjaPromjena SET " & vbLf & _
            "    datum = CASE WHEN ZavrsenoAzuriranje = 1 OR @datum < datum THEN @datum ELSE datum END, " & vbLf & _
            "    DatumDo = CASE WHEN ZavrsenoAzuriranje = 1 OR @datumDo > DatumDo THEN @datumDo ELSE DatumDo END, " & vbLf & _
            "    ZavrsenoAzuriranje = 0 " & vbLf & _
            "  WHERE MT = @MT " & vbLf & _
            "SELECT MT, datum, DatumDo, ZavrsenoAzuriranje FROM ZadnjaPromjena WHERE MT = @MT " & vbLf & _
            "END"
    End Function

    ''' <summary>
    ''' PregledMinKolicine (frmPregledMinKolicina): the articles of one MT with a minimum quantity
    ''' (MinKolicine), their stock at @dateEnd (StanjeBezNC, both store kinds) and Razlika, the stock
    ''' less the minimum. @IDArtikla 0 means all; @status 1 lists all, 2 those below the minimum.
    ''' </summary>
    Private Function PregledMinKolicine() As String
        Return "CREATE PROCEDURE dbo.PregledMinKolicine @MT int, @dateEnd datetime, @IDArtikla bigint, @status int " & vbLf & _
            "AS " & vbLf & _
            "BEGIN " & vbLf & _
            "SET NOCOUNT ON " & vbLf & _
            "DECLARE @st TABLE (IDArtikla bigint, Sifra nvarchar(80), EAN nvarchar(50), NazivArtikla nvarchar(200), Vrsta bigint, Odjel int, OdjelNaziv nvarchar(50), MT int, Saldo decimal(18,3), " & vbLf & _
            "  UkUlaz decimal(18,3), UkIzlaz decimal(18,3), id_inv_U bigint, datum_inv_U datetime, id_inv_T bigint, datum_inv_T datetime) " & vbLf & _
            "INSERT INTO @st EXEC dbo.StanjeBezNC @MT, @dateEnd, 'U', @IDArtikla, 0, 2 " & vbLf & _
            "INSERT INTO @st EXEC dbo.StanjeBezNC @MT, @dateEnd, 'T', @IDArtikla, 0, 2 " & vbLf & _
            "SELECT m.MT, LEFT(ISNULL(t.NazivMT, ''), 100) AS NazivMT, a.Odjel AS OdjelID, LEFT(ISNULL(o.Naziv, ''), 50) AS OdjelNaziv, a.ID AS IDArtikla, LEFT(a.Naziv, 200) AS NazivArtikla, " & vbLf & _
            "CAST(m.MinKolicina AS decimal(18,3)) AS MinKolicina, CAST(ISNULL(s.Saldo, 0) AS decimal(18,3)) AS Stanje, CAST(ISNULL(s.Saldo, 0) - m.MinKolicina AS decimal(18,3)) AS Razlika " & vbLf & _
            "FROM MinKolicine m INNER JOIN Artikli a ON a.ID = m.IDArtikla " & vbLf & _
            "LEFT JOIN @st s ON s.IDArtikla = m.IDArtikla " & vbLf & _
            "LEFT JOIN MT t ON t.MT = m.MT " & vbLf & _
            "LEFT JOIN Odjeli o ON o.ID = a.Odjel " & vbLf & _
            "WHERE m.MT = @MT AND (@IDArtikla = 0 OR m.IDArtikla = @IDArtikla) " & vbLf & _
            "AND (@status = 1 OR ISNULL(s.Saldo, 0) < m.MinKolicina) " & vbLf & _
            "ORDER BY a.Odjel, a.ID " & vbLf & _
            "END"
    End Function

    ''' <summary>
    ''' PrviMinMaxMin (frmPrviMinus, frmPregledPrvogMinusa): the articles of one MT and store kind
    ''' whose stock (StanjeNaDanNew's: the stocktake plus the movements after it) went below zero
    ''' from @dateStart to @dateEnd: DatumMinusa and Dokument (the kind of document, as in
    ''' Kretanja) of the first movement that left it below zero, MaXMinus the lowest stock then.
    ''' @VrstaArt 1 food, 2 drink, 0 all; @IDArtikla and @odjel 0 mean all.
    ''' </summary>
    Private Function PrviMinMaxMin() As String
        Return "CREATE PROCEDURE dbo.PrviMinMaxMin @MT int, @dateStart datetime, @dateEnd datetime, @VrstaSkladista nvarchar(10), @IDArtikla bigint, @odjel bigint, @VrstaArt int " & vbLf & _
            "AS " & vbLf & _
            "BEGIN " & vbLf & _
            "SET NOCOUNT ON " & vbLf & _
            InventuraMT() & _
            KretanjaMT() & _
            "DECLARE @s TABLE (IDArtikla bigint, Datum datetime, Dok nvarchar(10), Saldo decimal(18,3), rb int) " & vbLf & _
            "INSERT INTO @s (IDArtikla, Datum, Dok, Saldo, rb) " & vbLf & _
            "SELECT x.IDArtikla, x.Datum, x.Dok, x.Saldo, ROW_NUMBER() OVER (PARTITION BY x.IDArtikla ORDER BY x.Datum, x.Ulaz DESC) FROM ( " & vbLf & _
            "  SELECT k.IDArtikla, k.Datum, k.Dok, k.Ulaz, ISNULL(i.Kolicina, 0) + SUM(k.Ulaz - k.Izlaz - k.Prodano) OVER (PARTITION BY k.IDArtikla ORDER BY k.Datum, k.Ulaz DESC ROWS UNBOUNDED PRECEDING) AS Saldo " & vbLf & _
            "  FROM @k k LEFT JOIN (SELECT IDArtikla, SUM(KolicinaPoslije) AS Kolicina FROM InventuraS WHERE ID = @id_inv GROUP BY IDArtikla) i ON i.IDArtikla = k.IDArtikla " & vbLf & _
            "  WHERE k.Datum > @datum_inv) x " & vbLf & _
            "WHERE x.Datum >= @dateStart AND x.Saldo < 0 " & vbLf & _
            "SELECT a.ID AS IDArtikla, LEFT(a.Naziv, 200) AS NazivArtikla, s.Datum AS DatumMinusa, s.Dok AS Dokument, CAST(m.MaXMinus AS decimal(18,3)) AS MaXMinus " & vbLf & _
            "FROM @s s INNER JOIN (SELECT IDArtikla, MIN(Saldo) AS MaXMinus FROM @s GROUP BY IDArtikla) m ON m.IDArtikla = s.IDArtikla " & vbLf & _
            "INNER JOIN Artikli a ON a.ID = s.IDArtikla " & vbLf & _
            "WHERE s.rb = 1 AND (@IDArtikla = 0 OR a.ID = @IDArtikla) AND (@odjel = 0 OR a.Odjel = @odjel) " & vbLf & _
            "AND ((@VrstaSkladista = 'T' AND a.Vrsta IN (9, 93, 96)) OR (@VrstaSkladista <> 'T' AND a.Vrsta NOT IN (9, 93, 96))) " & vbLf & _
            "AND (@VrstaArt = 0 OR (@VrstaArt = 1 AND a.Hrana = 1) OR (@VrstaArt = 2 AND a.Hrana = 0)) " & vbLf & _
            "ORDER BY s.Datum, a.ID " & vbLf & _
            "END"
    End Function

    ''' <summary>
    ''' The bar book of one MT's catering store ('U') from @dateStart to @dateEnd, per article:
    ''' Jucer the stock before @dateStart (the stocktake up to then plus the movements after it),
    ''' Primljeno what came in, Ukupno the two together, Prodano what went out or was sold, Ostatak
    ''' what is left, at the retail price of the MT's active tills (Cjenik MPC1).
    ''' KnjigaPrometaIZakljStanje adds Cijena and Iznos (Prodano at that price), and takes @odjel
    ''' ('0' or Odjeli IDs with commas) and @hranapice (1 food, 2 drink, 3 both); BH_KnjigaSanka adds
    ''' RB, JMJ, Visak (the partial stocktakes' surplus, counted apart from Primljeno) and MPV (Prodano at
    ''' that price). @tip 2 lists every article, any other value those with stock or movement;
    ''' @Sort 1 by name, 2 by department and name, 3 by ID.
    ''' </summary>
    Private Function KnjigaSanka(ByVal bh As Boolean) As String
        Dim s As String
        If bh Then
            s = "CREATE PROCEDURE dbo.BH_KnjigaSanka @MT int, @dateStart datetime, @dateEnd datetime, @tip int, @Sort int " & vbLf
        Else
            s = "CREATE PROCEDURE dbo.KnjigaPrometaIZakljStanje @MT int, @dateStart datetime, @dateEnd datetime, @odjel nvarchar(4000), @hranapice int, @tip int, @Sort int " & vbLf
        End If
        s &= "AS " & vbLf & _
            "BEGIN " & vbLf & _
            "SET NOCOUNT ON " & vbLf & _
            "DECLARE @VrstaSkladista nvarchar(10) " & vbLf & _
            "SET @VrstaSkladista = 'U' " & vbLf & _
            InventuraMT("@dateStart") & _
            KretanjaMT() & _
            "DECLARE @r TABLE (IDArtikla bigint, Jucer decimal(18,3), Primljeno decimal(18,3), Visak decimal(18,3), Prodano decimal(18,3)) " & vbLf & _
            "INSERT INTO @r (IDArtikla, Jucer, Primljeno, Visak, Prodano) " & vbLf & _
            "SELECT x.IDArtikla, SUM(x.Jucer), SUM(x.Primljeno), SUM(x.Visak), SUM(x.Prodano) FROM ( " & vbLf & _
            "  SELECT IDArtikla, SUM(KolicinaPoslije) AS Jucer, 0 AS Primljeno, 0 AS Visak, 0 AS Prodano FROM InventuraS WHERE ID = @id_inv GROUP BY IDArtikla " & vbLf & _
            "  UNION ALL SELECT IDArtikla, CASE WHEN Datum < @dateStart THEN Ulaz - Izlaz - Prodano ELSE 0 END, " & vbLf & _
            "    CASE WHEN Datum >= @dateStart AND Dok <> 'INV' THEN Ulaz ELSE 0 END, CASE WHEN Datum >= @dateStart AND Dok = 'INV' THEN Ulaz ELSE 0 END, " & vbLf & _
            "    CASE WHEN Datum >= @dateStart THEN Izlaz + Prodano ELSE 0 END FROM @k WHERE Datum > @datum_inv " & vbLf & _
            ") x GROUP BY x.IDArtikla " & vbLf & _
            "SELECT a.ID AS IDArtikla, "
        If bh Then s &= "ROW_NUMBER() OVER (ORDER BY CASE WHEN @Sort = 2 THEN a.Odjel ELSE 0 END, CASE WHEN @Sort = 3 THEN a.ID ELSE 0 END, a.Naziv, a.ID) AS RB, "
        s &= "LEFT(a.Naziv, 200) AS NazivArtikla, "
        If bh Then s &= "LEFT(ISNULL(j.NazivJMJ, ''), 50) AS JMJ, "
        s &= vbLf & _
            "CAST(ISNULL(r.Jucer, 0) AS decimal(18,3)) AS Jucer, CAST(ISNULL(r.Primljeno, 0) AS decimal(18,3)) AS Primljeno, " & vbLf & _
            "CAST(ISNULL(r.Jucer, 0) + ISNULL(r.Primljeno, 0) AS decimal(18,3)) AS Ukupno, CAST(ISNULL(r.Prodano, 0) AS decimal(18,3)) AS Prodano, " & vbLf & _
            "CAST(ISNULL(r.Jucer, 0) + ISNULL(r.Primljeno, 0) + ISNULL(r.Visak, 0) - ISNULL(r.Prodano, 0) AS decimal(18,3)) AS Ostatak, " & vbLf
        If bh Then
            s &= "CAST(ISNULL(r.Visak, 0) AS decimal(18,3)) AS Visak, CAST(ISNULL(r.Prodano, 0) * ISNULL(c.MPC, 0) AS decimal(18,2)) AS MPV " & vbLf
        Else
            s &= "CAST(ISNULL(c.MPC, 0) AS decimal(18,2)) AS Cijena, CAST(ISNULL(r.Prodano, 0) * ISNULL(c.MPC, 0) AS decimal(18,2)) AS Iznos " & vbLf
        End If
        s &= "FROM Artikli a " & vbLf & _
            "LEFT JOIN @r r ON r.IDArtikla = a.ID " & vbLf & _
            "LEFT JOIN (SELECT IDArtikla, MAX(MPC1) AS MPC FROM Cjenik WHERE MT = @MT AND Kasa IN (SELECT BrBrivovik FROM Brivovik WHERE MT = @MT AND Aktivno = 1) GROUP BY IDArtikla) c ON c.IDArtikla = a.ID " & vbLf
        If bh Then s &= "LEFT JOIN JMJ j ON j.IDJMJ = a.JMJ " & vbLf
        s &= "WHERE a.Vrsta NOT IN (9, 93, 96) " & vbLf & _
            "AND (@tip = 2 OR ISNULL(r.Jucer, 0) <> 0 OR ISNULL(r.Primljeno, 0) <> 0 OR ISNULL(r.Visak, 0) <> 0 OR ISNULL(r.Prodano, 0) <> 0) " & vbLf
        If Not bh Then
            s &= "AND (@odjel = '0' OR @odjel = '' OR ',' + @odjel + ',' LIKE '%,' + CAST(a.Odjel AS nvarchar(20)) + ',%') " & vbLf & _
                "AND (@hranapice = 3 OR (@hranapice = 1 AND a.Hrana = 1) OR (@hranapice = 2 AND a.Hrana = 0)) " & vbLf
        End If
        s &= "ORDER BY CASE WHEN @Sort = 2 THEN a.Odjel ELSE 0 END, CASE WHEN @Sort = 3 THEN a.ID ELSE 0 END, a.Naziv, a.ID " & vbLf & _
            "END"
        Return s
    End Function

    ''' <summary>
    ''' PregledProizvodnje_MSI_VPR (frmPregledProizvedenihArtikalaSStanjem): the articles produced
    ''' in one MT from @dateStart to @dateEnd (closed ProizvodnjaG), with Proizvedeno, the stock
    ''' before @dateStart (StanjeDatumOd) and at @dateEnd (StanjeDatumDo), what went out by
    ''' transfer (MSI) and delivery note (VPR) in the period, and Razlika: the stock at the start
    ''' plus production less MSI, VPR and the stock at the end. Stock counts from the last closed
    ''' full stocktake of the article's store kind up to @dateStart. @IDArtikla 0 means all.
    ''' </summary>
    Private Function PregledProizvodnje() As String
        Return "CREATE PROCEDURE dbo.PregledProizvodnje_MSI_VPR @MT int, @dateStart datetime, @dateEnd datetime, @IDArtikla bigint " & vbLf & _
            "AS " & vbLf & _
            "BEGIN " & vbLf & _
            "SET NOCOUNT ON " & vbLf & _
            "DECLARE @VrstaSkladista nvarchar(10) " & vbLf & _
            "SET @VrstaSkladista = 'U' " & vbLf & _
            InventuraMT("@dateStart") & _
            KretanjaMT() & _
            "DECLARE @r TABLE (IDArtikla bigint, Od decimal(18,3), Pro decimal(18,3), MSI decimal(18,3), VPR decimal(18,3), Do decimal(18,3)) " & vbLf & _
            "INSERT INTO @r (IDArtikla, Od, Pro, MSI, VPR, Do) " & vbLf & _
            "SELECT x.IDArtikla, SUM(x.Od), SUM(x.Pro), SUM(x.MSI), SUM(x.VPR), SUM(x.Do) FROM ( " & vbLf & _
            "  SELECT s.IDArtikla, s.KolicinaPoslije AS Od, 0 AS Pro, 0 AS MSI, 0 AS VPR, s.KolicinaPoslije AS Do FROM InventuraS s INNER JOIN Artikli a ON a.ID = s.IDArtikla " & vbLf & _
            "    WHERE (s.ID = @id_inv_T AND a.Vrsta IN (9, 93, 96)) OR (s.ID = @id_inv_U AND a.Vrsta NOT IN (9, 93, 96)) " & vbLf & _
            "  UNION ALL SELECT k.IDArtikla, CASE WHEN k.Datum < @dateStart THEN k.Ulaz - k.Izlaz - k.Prodano ELSE 0 END, " & vbLf & _
            "    CASE WHEN k.Datum >= @dateStart AND k.Dok = 'PRO' THEN k.Ulaz ELSE 0 END, CASE WHEN k.Datum >= @dateStart AND k.Dok = 'MSI' THEN k.Izlaz ELSE 0 END, " & vbLf & _
            "    CASE WHEN k.Datum >= @dateStart AND k.Dok = 'VPR' THEN k.Izlaz ELSE 0 END, k.Ulaz - k.Izlaz - k.Prodano " & vbLf & _
            "  FROM @k k INNER JOIN Artikli a ON a.ID = k.IDArtikla " & vbLf & _
            "  WHERE k.Datum > CASE WHEN a.Vrsta IN (9, 93, 96) THEN ISNULL(@datum_inv_T, '1900-01-01') ELSE ISNULL(@datum_inv_U, '1900-01-01') END " & vbLf & _
            ") x WHERE x.IDArtikla IN (SELECT s.IDArtikla FROM ProizvodnjaG g INNER JOIN ProizvodnjaS s ON g.ID = s.IDGlave WHERE g.MT = @MT AND g.Zakljuceno = 1 AND g.Storno = 0 AND g.DatumZaklj >= @dateStart AND g.DatumZaklj <= @dateEnd) " & vbLf & _
            "GROUP BY x.IDArtikla " & vbLf & _
            "SELECT @MT AS MT, LEFT(ISNULL(t.NazivMT, ''), 100) AS NazivMT, a.Odjel AS OdjelID, LEFT(ISNULL(o.Naziv, ''), 50) AS OdjelNaziv, a.ID AS IDArtikla, LEFT(a.Naziv, 200) AS NazivArtikla, " & vbLf & _
            "CAST(r.Pro AS decimal(18,3)) AS Proizvedeno, CAST(r.Od AS decimal(18,3)) AS StanjeDatumOd, CAST(r.MSI AS decimal(18,3)) AS MSI, CAST(r.VPR AS decimal(18,3)) AS VPR, " & vbLf & _
            "CAST(r.Do AS decimal(18,3)) AS StanjeDatumDo, CAST(r.Od + r.Pro - r.MSI - r.VPR - r.Do AS decimal(18,3)) AS Razlika " & vbLf & _
            "FROM @r r INNER JOIN Artikli a ON a.ID = r.IDArtikla " & vbLf & _
            "LEFT JOIN MT t ON t.MT = @MT " & vbLf & _
            "LEFT JOIN Odjeli o ON o.ID = a.Odjel " & vbLf & _
            "WHERE (@IDArtikla = 0 OR a.ID = @IDArtikla) " & vbLf & _
            "ORDER BY a.Odjel, a.Naziv " & vbLf & _
            "END"
    End Function

    ''' <summary>
    ''' obracun_kala (frm_kalo): the allowed shrinkage of one MT from @datum_od to @datum_do, per
    ''' article and kind of shrinkage set for it (Kalo_Artikli): utrosak the quantity used (sold,
    ''' directly or through normatives, and taken into production), postotak the kind's percentage,
    ''' kalo the shrinkage it allows, porez the article's PDV ID, nc its purchase price at
    ''' @datum_do (Config.VrstaNC as AzurirajNC reckons it) and iznos kalo at that price.
    ''' </summary>
    Private Function ObracunKala() As String
        Return "CREATE PROCEDURE dbo.obracun_kala @MT int, @datum_od datetime, @datum_do datetime " & vbLf & _
            "AS " & vbLf & _
            "BEGIN " & vbLf & _
            "SET NOCOUNT ON " & vbLf & _
            "DECLARE @dateEnd datetime, @tip_nc int " & vbLf & _
            "SET @dateEnd = @datum_do " & vbLf & _
            "SET @tip_nc = ISNULL((SELECT MAX(VrstaNC) FROM Config), 1) " & vbLf & _
            NCOdInventure("@dateEnd", "a.ID IN (SELECT IDArtikla FROM Kalo_Artikli WHERE Postotak <> 0)") & _
            "SELECT a.ID AS idartikla, v.IDKala AS idkala, LEFT(a.Naziv, 200) AS naziv, CAST(u.utrosak AS decimal(18,3)) AS utrosak, v.NazivKala, " & vbLf & _
            "CAST(ka.Postotak AS decimal(18,2)) AS postotak, CAST(u.utrosak * ka.Postotak / 100.0 AS decimal(18,3)) AS kalo, a.Porez AS porez, " & vbLf & _
            "CAST(ISNULL(n.NC, 0) AS decimal(18,5)) AS nc, CAST(u.utrosak * ka.Postotak / 100.0 * ISNULL(n.NC, 0) AS decimal(18,2)) AS iznos " & vbLf & _
            "FROM (SELECT IDArtikla, SUM(Prodano + CASE WHEN Dok = 'PRO' THEN Izlaz ELSE 0 END) AS utrosak FROM @k WHERE Datum >= @datum_od GROUP BY IDArtikla) u " & vbLf & _
            "INNER JOIN Kalo_Artikli ka ON ka.IDArtikla = u.IDArtikla " & vbLf & _
            "INNER JOIN Kalo_Vrste v ON v.IDKala = ka.IDKala " & vbLf & _
            "INNER JOIN Artikli a ON a.ID = u.IDArtikla " & vbLf & _
            "LEFT JOIN @nc n ON n.IDArtikla = a.ID AND n.Krug = @n " & vbLf & _
            "WHERE u.utrosak <> 0 AND ka.Postotak <> 0 " & vbLf & _
            "ORDER BY a.Naziv, v.IDKala " & vbLf & _
            "END"
    End Function

    ''' <summary>
    ''' DajPregled_JutroDanNoc (frmPregled_jutrodannoc): the sales (MPRStavke.Iznos) of one MT, or
    ''' of all with @MT 0, from @datum_od to @datum_do per day, split into morning, day and night
    ''' by the times of day given as 'HH:mm:ss' (night may run past midnight; its hours after
    ''' midnight count to the day before), each with its share of the day's total in percent.
    ''' @repka 1 takes in the representation bills (VrstaReprez), 0 leaves them out; with @MT 0,
    ''' @skupno 1 sums all MTs, 0 gives a row per MT.
    ''' </summary>
    Private Function PregledJutroDanNoc() As String
        Dim sek As String = "(DATEPART(hour, g.Datum) * 3600 + DATEPART(minute, g.Datum) * 60 + DATEPART(second, g.Datum))"
        Return "CREATE PROCEDURE dbo.DajPregled_JutroDanNoc @MT int, @datum_od datetime, @datum_do datetime, @jutro_od nvarchar(20), @jutro_do nvarchar(20), @dan_od nvarchar(20), @dan_do nvarchar(20), @noc_od nvarchar(20), @noc_do nvarchar(20), @skupno bit, @repka bit " & vbLf & _
            "AS " & vbLf & _
            "BEGIN " & vbLf & _
            "SET NOCOUNT ON " & vbLf & _
            "DECLARE @jo int, @jd int, @do int, @dd int, @no int, @nd int " & vbLf & _
            "SET @jo = CAST(LEFT(@jutro_od, 2) AS int) * 3600 + CAST(SUBSTRING(@jutro_od, 4, 2) AS int) * 60 + CAST(SUBSTRING(@jutro_od, 7, 2) AS int) " & vbLf & _
            "SET @jd = CAST(LEFT(@jutro_do, 2) AS int) * 3600 + CAST(SUBSTRING(@jutro_do, 4, 2) AS int) * 60 + CAST(SUBSTRING(@jutro_do, 7, 2) AS int) " & vbLf & _
            "SET @do = CAST(LEFT(@dan_od, 2) AS int) * 3600 + CAST(SUBSTRING(@dan_od, 4, 2) AS int) * 60 + CAST(SUBSTRING(@dan_od, 7, 2) AS int) " & vbLf & _
            "SET @dd = CAST(LEFT(@dan_do, 2) AS int) * 3600 + CAST(SUBSTRING(@dan_do, 4, 2) AS int) * 60 + CAST(SUBSTRING(@dan_do, 7, 2) AS int) " & vbLf & _
            "SET @no = CAST(LEFT(@noc_od, 2) AS int) * 3600 + CAST(SUBSTRING(@noc_od, 4, 2) AS int) * 60 + CAST(SUBSTRING(@noc_od, 7, 2) AS int) " & vbLf & _
            "SET @nd = CAST(LEFT(@noc_do, 2) AS int) * 3600 + CAST(SUBSTRING(@noc_do, 4, 2) AS int) * 60 + CAST(SUBSTRING(@noc_do, 7, 2) AS int) " & vbLf & _
            "DECLARE @r TABLE (MT bigint, Dan datetime, Jutro decimal(18,2), DanIznos decimal(18,2), Noc decimal(18,2)) " & vbLf & _
            "INSERT INTO @r (MT, Dan, Jutro, DanIznos, Noc) " & vbLf & _
            "SELECT CASE WHEN @MT = 0 AND @skupno = 1 THEN 0 ELSE g.MT END, " & vbLf & _
            "  CASE WHEN @no > @nd AND " & sek & " <= @nd THEN DATEADD(day, -1, CAST(g.Datum AS date)) ELSE CAST(g.Datum AS date) END, " & vbLf & _
            "  CASE WHEN " & sek & " BETWEEN @jo AND @jd THEN s.Iznos ELSE 0 END, " & vbLf & _
            "  CASE WHEN " & sek & " BETWEEN @do AND @dd THEN s.Iznos ELSE 0 END, " & vbLf & _
            "  CASE WHEN (@no <= @nd AND " & sek & " BETWEEN @no AND @nd) OR (@no > @nd AND (" & sek & " >= @no OR " & sek & " <= @nd)) THEN s.Iznos ELSE 0 END " & vbLf & _
            "FROM MPRGlava g INNER JOIN MPRStavke s ON g.ID = s.ID " & vbLf & _
            "WHERE (@MT = 0 OR g.MT = @MT) AND g.Datum >= @datum_od AND g.Datum <= @datum_do AND (@repka = 1 OR g.VrstaReprez = 0) " & vbLf & _
            "SELECT DATEPART(week, x.Dan) AS tjedan, " & vbLf & _
            "  CASE DATEPART(weekday, x.Dan) WHEN 1 THEN 'Nedjelja' WHEN 2 THEN 'Ponedjeljak' WHEN 3 THEN 'Utorak' WHEN 4 THEN 'Srijeda' WHEN 5 THEN 'Četvrtak' WHEN 6 THEN 'Petak' ELSE 'Subota' END AS danIme, " & vbLf & _
            "  x.Dan AS datum, CAST(x.Jutro AS decimal(18,2)) AS jutro, CAST(CASE WHEN x.Uk <> 0 THEN 100.0 * x.Jutro / x.Uk ELSE 0 END AS decimal(18,2)) AS jutro_p, " & vbLf & _
            "  CAST(x.DanIznos AS decimal(18,2)) AS dan, CAST(CASE WHEN x.Uk <> 0 THEN 100.0 * x.DanIznos / x.Uk ELSE 0 END AS decimal(18,2)) AS dan_p, " & vbLf & _
            "  CAST(x.Noc AS decimal(18,2)) AS noc, CAST(CASE WHEN x.Uk <> 0 THEN 100.0 * x.Noc / x.Uk ELSE 0 END AS decimal(18,2)) AS noc_p, " & vbLf & _
            "  CAST(x.Uk AS decimal(18,2)) AS ukupno, x.MT " & vbLf & _
            "FROM (SELECT MT, Dan, SUM(Jutro) AS Jutro, SUM(DanIznos) AS DanIznos, SUM(Noc) AS Noc, SUM(Jutro + DanIznos + Noc) AS Uk FROM @r GROUP BY MT, Dan) x " & vbLf & _
            "ORDER BY x.MT, x.Dan " & vbLf & _
            "END"
    End Function

    ''' <summary>
    ''' Stock per article of one MT at @dateEnd as StanjeNaDanNew counts it, with the purchase price
    ''' (StanjeiNCnaDanNew) or without it (StanjeBezNC). UkUlaz/UkIzlaz and their values count from
    ''' the stocktake, or from @dateStart where that is later. The price starts at the stocktake's
    ''' and takes in each receipt, transfer in, production and return after it as AzurirajNC does:
    ''' @tip_nc 1 the moving average (stock before the inflow at the old price plus the inflow at
    ''' its own, 0 where the two make no stock), 2 the plain average of the stocktake and all
    ''' inflows. MPC, Porez (its PDV ID), PDV_P and Ambalaza are the calculation's in force (the
    ''' article's tax and packaging where there is none, MPC 0); @bez_ambalaze 1 takes Ambalaza off
    ''' MPC. ProsUlNC is the average purchase price of the inflows counted in UkUlaz. Columns are
    ''' spelt as the stock screens' grids name them (Mono finds a grid column only in its exact case).
    ''' @hrana_pice 1 food, 2 drink, 3 both.
    ''' </summary>
    Private Function StanjeSaNC(ByVal saNC As Boolean) As String
        Dim s As String
        If saNC Then
            s = "CREATE PROCEDURE dbo.StanjeiNCnaDanNew @MT int, @dateEnd datetime, @VrstaSkladista nvarchar(10), @IDArtikla bigint, @odjel bigint, @tip int, @tip_nc int = 1, @dateStart datetime = NULL, @hrana_pice int = 3, @bez_ambalaze int = 0 " & vbLf
        Else
            s = "CREATE PROCEDURE dbo.StanjeBezNC @MT int, @dateEnd datetime, @VrstaSkladista nvarchar(10), @IDArtikla bigint, @odjel bigint, @tip int, @hrana_pice int = 3, @tip_nc int = 1, @dateStart datetime = NULL " & vbLf
        End If
        s &= "AS " & vbLf & _
            "BEGIN " & vbLf & _
            "SET NOCOUNT ON " & vbLf & _
            InventuraMT() & _
            KretanjaMT() & _
            "DECLARE @od datetime " & vbLf & _
            "SET @od = @datum_inv " & vbLf & _
            "IF @dateStart IS NOT NULL AND @dateStart > @od SET @od = @dateStart " & vbLf & _
            "DECLARE @nc TABLE (IDArtikla bigint, Kol decimal(18,3), NC decimal(18,5), Krug int, Od datetime) " & vbLf & _
            "DECLARE @i int, @n int " & vbLf & _
            "SET @n = 0 " & vbLf & _
            "INSERT INTO @nc (IDArtikla, Kol, NC, Krug, Od) SELECT IDArtikla, SUM(KolicinaPoslije), MAX(NC), 0, @datum_inv FROM InventuraS WHERE ID = @id_inv GROUP BY IDArtikla " & vbLf
        If saNC Then s &= NabavneCijene("@datum_inv")
        s &= "SELECT a.ID AS IDArtikla, LEFT(a.Sifra, 80) AS sifra, ISNULL(e.EAN, '') AS ean, LEFT(a.Naziv, 200) AS NazivArtikla, a.Vrsta, a.Odjel, LEFT(ISNULL(o.Naziv, ''), 50) AS OdjelNaziv, @MT AS MT, " & vbLf & _
            "CAST(ISNULL(n.Kol, 0) + ISNULL(u.Ulaz, 0) - ISNULL(u.Izlaz, 0) AS decimal(18,3)) AS Saldo, " & vbLf
        If saNC Then
            s &= "CAST(ISNULL(n.NC, 0) AS decimal(18,5)) AS NC, CAST(ISNULL(z.MPC - CASE WHEN @bez_ambalaze = 1 THEN ISNULL(z.Ambalaza, 0) ELSE 0 END, 0) AS decimal(18,2)) AS MPC, " & vbLf & _
                "CAST((ISNULL(n.Kol, 0) + ISNULL(u.Ulaz, 0) - ISNULL(u.Izlaz, 0)) * ISNULL(n.NC, 0) AS decimal(18,2)) AS Iznos, " & vbLf & _
                "CAST(ISNULL(u.UkUlaz, 0) AS decimal(18,3)) AS UkUlaz, CAST(ISNULL(u.UkIzlaz, 0) AS decimal(18,3)) AS UkIzlaz, CAST(ISNULL(u.UlazFin, 0) AS decimal(18,2)) AS uk_ulaz_fin, CAST(ISNULL(u.IzlazFin, 0) AS decimal(18,2)) AS uk_izlaz_fin, " & vbLf & _
                "ISNULL(z.PDVID, a.Porez) AS porez, ISNULL(pdv.Stopa, 0) AS pdv_p, ISNULL(z.Ambalaza, a.Ambalaza) AS ambalaza, " & vbLf & _
                "CAST(CASE WHEN ISNULL(u.UkUlaz, 0) <> 0 THEN 1.0 * u.UlazFin / u.UkUlaz ELSE 0 END AS decimal(18,5)) AS prosulnc, " & vbLf
        Else
            s &= "CAST(ISNULL(u.UkUlaz, 0) AS decimal(18,3)) AS UkUlaz, CAST(ISNULL(u.UkIzlaz, 0) AS decimal(18,3)) AS UkIzlaz, " & vbLf
        End If
        s &= "@id_inv_U AS id_inv_u, @datum_inv_U AS datum_inv_u, @id_inv_T AS id_inv_T, @datum_inv_T AS datum_inv_T " & vbLf & _
            "FROM Artikli a " & vbLf & _
            "LEFT JOIN @nc n ON n.IDArtikla = a.ID AND n.Krug = @n " & vbLf & _
            "LEFT JOIN (SELECT IDArtikla, SUM(Ulaz) AS Ulaz, SUM(Izlaz + Prodano) AS Izlaz, " & vbLf & _
            "  SUM(CASE WHEN Datum > @od THEN Ulaz ELSE 0 END) AS UkUlaz, SUM(CASE WHEN Datum > @od THEN Izlaz + Prodano ELSE 0 END) AS UkIzlaz, " & vbLf & _
            "  SUM(CASE WHEN Datum > @od THEN Ulaz * NC ELSE 0 END) AS UlazFin, SUM(CASE WHEN Datum > @od THEN (Izlaz + Prodano) * NC ELSE 0 END) AS IzlazFin " & vbLf & _
            "  FROM @k WHERE Datum > @datum_inv GROUP BY IDArtikla) u ON u.IDArtikla = a.ID " & vbLf & _
            "LEFT JOIN Odjeli o ON o.ID = a.Odjel " & vbLf & _
            "LEFT JOIN (SELECT IDArtikla, MAX(EAN) AS EAN FROM EAN GROUP BY IDArtikla) e ON e.IDArtikla = a.ID " & vbLf
        If saNC Then
            s &= "LEFT JOIN " & CijeneMT() & " ON z.IDArtikla = a.ID AND z.rb = 1 " & vbLf & _
                "LEFT JOIN PoreziPDV pdv ON pdv.ID = ISNULL(z.PDVID, a.Porez) " & vbLf
        End If
        s &= "WHERE (@IDArtikla = 0 OR a.ID = @IDArtikla) AND (@odjel = 0 OR a.Odjel = @odjel) " & vbLf & _
            "AND ((@VrstaSkladista = 'T' AND a.Vrsta IN (9, 93, 96)) OR (@VrstaSkladista <> 'T' AND a.Vrsta NOT IN (9, 93, 96))) " & vbLf & _
            "AND (@hrana_pice = 3 OR (@hrana_pice = 1 AND a.Hrana = 1) OR (@hrana_pice = 2 AND a.Hrana = 0)) " & vbLf & _
            "AND (@tip = 2 OR n.IDArtikla IS NOT NULL OR u.IDArtikla IS NOT NULL) " & vbLf & _
            "ORDER BY a.ID " & vbLf & _
            "END"
        Return s
    End Function

    ''' <summary>
    ''' The sale lines that the sales overviews below add up, into the table variable @p: closed
    ''' receipts (MPRGlava/MPRStavke) or, where nezakljuceni holds, the open ones (RacuniG/RacuniS,
    ''' which keep no bar: Sank 0), those that fit uvjet (over x, the columns of @p). Brutto is the
    ''' line's amount less the receipt's discount, Ambalaza its packaging; Netto, PDV and PP are the
    ''' line's tax rows (MprPorezi/RacuniPorezi, VrstaPoreza 0 PDV, 1 PP) or, for a line without
    ''' them, worked out from the article's PDV and its MT's PP rate as mIzracunajFinParametre does
    ''' (none on a receipt BezPoreza). NC is the purchase value: the line's and its normative's.
    ''' Hrana 1 food, 0 drink; Virman 1 for a receipt paid by bank transfer (payment Vrsta 3).
    ''' </summary>
    Private Function Prodaja(ByVal uvjet As String, Optional ByVal nezakljuceni As String = "1 = 0") As String
        Dim osnovica As String = "(x.Brutto - x.Ambalaza) / (1 + (x.StopaPDV + x.StopaPP) / 100.0)"
        Dim s As String = "DECLARE @p TABLE (ID bigint, MT bigint, Kasa int, Sank int, Z int, Datum datetime, VrstaReprez int, Operater int, Loyalty nvarchar(255), BrRacuna nvarchar(50), " & vbLf & _
            "  IDArtikla bigint, Hrana int, Kolicina decimal(18,3), Brutto decimal(18,4), Ambalaza decimal(18,4), StopaPDV decimal(18,2), StopaPP decimal(18,2), Netto decimal(18,4), PDV decimal(18,4), PP decimal(18,4), NC decimal(18,4), Virman int) " & vbLf & _
            "INSERT INTO @p (ID, MT, Kasa, Sank, Z, Datum, VrstaReprez, Operater, Loyalty, BrRacuna, IDArtikla, Hrana, Kolicina, Brutto, Ambalaza, StopaPDV, StopaPP, Netto, PDV, PP, NC, Virman) " & vbLf & _
            "SELECT x.ID, x.MT, x.Kasa, x.Sank, x.Z, x.Datum, x.VrstaReprez, x.Operater, x.Loyalty, x.BrRacuna, x.IDArtikla, x.Hrana, x.Kolicina, x.Brutto, x.Ambalaza, x.StopaPDV, x.StopaPP, " & vbLf & _
            "  ISNULL(x.Netto, " & osnovica & "), ISNULL(x.PDV, " & osnovica & " * x.StopaPDV / 100.0), ISNULL(x.PP, " & osnovica & " * x.StopaPP / 100.0), x.NC, x.Virman FROM ( "
        ' Header, lines, tax rows, normative and payments of closed and of open receipts.
        Dim t As String()() = { _
            New String() {"MPRGlava", "MPRStavke", "MprPorezi", "MPRNorm", "MPRPlacanja", "g.Sank", "NOT (" & nezakljuceni & ")"}, _
            New String() {"RacuniG", "RacuniS", "RacuniPorezi", "RacuniN", "RacuniP", "0", nezakljuceni}}
        For i As Integer = 0 To 1
            If i = 1 Then s &= "UNION ALL "
            s &= "SELECT g.ID, g.MT, g.Kasa, " & t(i)(5) & " AS Sank, g.Z, g.Datum, g.VrstaReprez, g.Operater, g.Loyalty, g.BrRacuna, s.IDArtikla, CASE WHEN a.Hrana = 1 THEN 1 ELSE 0 END AS Hrana, s.Kolicina, " & vbLf & _
                "  s.Iznos * (1 - g.Popust / 100.0) AS Brutto, s.Kolicina * s.Ambalaza AS Ambalaza, " & vbLf & _
                "  CASE WHEN r.ID IS NOT NULL THEN ISNULL(r.StopaPDV, 0) WHEN g.BezPoreza = 1 THEN 0 ELSE ISNULL(pdv.Stopa, 0) END AS StopaPDV, " & vbLf & _
                "  CASE WHEN r.ID IS NOT NULL THEN ISNULL(r.StopaPP, 0) WHEN g.BezPoreza = 1 THEN 0 ELSE ISNULL((SELECT MAX(m.Stopa) FROM MTPP m WHERE m.PPID = a.PP AND m.MT = g.MT), 0) END AS StopaPP, " & vbLf & _
                "  r.Osnovica AS Netto, r.PDV, r.PP, s.Kolicina * s.NC + ISNULL(n.NC, 0) AS NC, " & vbLf & _
                "  CASE WHEN EXISTS (SELECT 1 FROM " & t(i)(4) & " pl INNER JOIN VrstePlacanja vp ON vp.ID = pl.IDPlacanja WHERE pl.ID = g.ID AND vp.Vrsta = 3) THEN 1 ELSE 0 END AS Virman " & vbLf & _
                "FROM " & t(i)(0) & " g INNER JOIN " & t(i)(1) & " s ON s.ID = g.ID " & vbLf & _
                "LEFT JOIN Artikli a ON a.ID = s.IDArtikla " & vbLf & _
                "LEFT JOIN PoreziPDV pdv ON pdv.ID = a.Porez " & vbLf & _
                "LEFT JOIN (SELECT ID, BrStavke, MAX(CASE WHEN VrstaPoreza = 0 THEN Stopa END) AS StopaPDV, MAX(CASE WHEN VrstaPoreza = 1 THEN Stopa END) AS StopaPP, MAX(Osnovica) AS Osnovica, " & vbLf & _
                "  SUM(CASE WHEN VrstaPoreza = 0 THEN IznosPoreza ELSE 0 END) AS PDV, SUM(CASE WHEN VrstaPoreza = 1 THEN IznosPoreza ELSE 0 END) AS PP FROM " & t(i)(2) & " GROUP BY ID, BrStavke) r ON r.ID = s.ID AND r.BrStavke = s.BrStavke " & vbLf & _
                "LEFT JOIN (SELECT ID, BrStavke, SUM(Kolicina * Normativ * NC) AS NC FROM " & t(i)(3) & " GROUP BY ID, BrStavke) n ON n.ID = s.ID AND n.BrStavke = s.BrStavke " & vbLf & _
                "WHERE " & t(i)(6) & " " & vbLf
        Next
        Return s & ") x WHERE " & uvjet & " " & vbLf
    End Function

    ''' <summary>The filter of the sales overviews' usual parameters over x: @mt, @kasa, @sank (-1 all), the period and @bez_repke (1 leaves out representation bills).</summary>
    Private Function ProdajaUvjet(Optional ByVal od As String = "@datum_od", Optional ByVal [do] As String = "@datum_do") As String
        Return "(@mt = -1 OR x.MT = @mt) AND (@kasa = -1 OR x.Kasa = @kasa) AND (@sank = -1 OR x.Sank = @sank) AND x.Datum >= " & od & " AND x.Datum <= " & [do] & " AND (@bez_repke = 0 OR x.VrstaReprez = 0)"
    End Function

    ''' <summary>
    ''' DajNorm (modSmartOffice.DajNorm): the normative of an article for one MT, as DajNCArtikla
    ''' chooses it: the active NormG of that MT, else the general one (MT -1), the sales kind ('U')
    ''' before production ('P'). One row per ingredient (NormS) with the columns the normative
    ''' screens, Info artikla and the sales imports read.
    ''' </summary>
    Private Function DajNormProc() As String
        Return "CREATE PROCEDURE dbo.DajNorm @MT bigint, @idartikla bigint " & vbLf & _
            "AS " & vbLf & _
            "BEGIN " & vbLf & _
            "SET NOCOUNT ON " & vbLf & _
            "DECLARE @idNorm int " & vbLf & _
            "SET @idNorm = (SELECT TOP 1 idNorm FROM NormG WHERE idartikla = @idartikla AND aktivan = 1 AND MT IN (@MT, -1) " & vbLf & _
            "  ORDER BY CASE WHEN MT = @MT THEN 0 ELSE 1 END, CASE WHEN vrsta = 'U' THEN 0 ELSE 1 END, idNorm DESC) " & vbLf & _
            "SELECT s.idNorm AS IdNorm, s.idNormS AS IdNormS, s.idsastojka AS IDSastojka, LEFT(ISNULL(a.Naziv, ''), 200) AS Naziv, " & vbLf & _
            "CAST(ISNULL(s.NormativNeto, 0) AS decimal(18,5)) AS NormativNeto, CAST(ISNULL(s.NormativBruto, 0) AS decimal(18,5)) AS NormativBruto, " & vbLf & _
            "g.idartikla AS idartikla, g.MT AS mt, g.vrsta AS VrstaNorm, LEFT(ISNULL(p.Naziv, ''), 200) AS NazivArtikla " & vbLf & _
            "FROM NormS s INNER JOIN NormG g ON g.idNorm = s.idNorm " & vbLf & _
            "LEFT JOIN Artikli a ON a.ID = s.idsastojka " & vbLf & _
            "LEFT JOIN Artikli p ON p.ID = g.idartikla " & vbLf & _
            "WHERE s.idNorm = @idNorm " & vbLf & _
            "ORDER BY s.idNormS " & vbLf & _
            "END"
    End Function

    ''' <summary>
    ''' log_normativa (Povijest normativa): the normatives that the sales of an article used, as
    ''' MPRNorm keeps them with each sold line, in one MT (@mt -1 all) from @od_datuma to
    ''' @do_datuma. kon_norm is a line's normative, "ingredient*quantity" pairs by ingredient ID
    ''' joined with commas; one row per period (minDat to maxDat) in which the sales kept the same
    ''' normative, oldest first.
    ''' </summary>
    Private Function LogNormativa() As String
        Return "CREATE PROCEDURE dbo.log_normativa @mt int, @idArtikla int, @od_datuma datetime, @do_datuma datetime " & vbLf & _
            "AS " & vbLf & _
            "BEGIN " & vbLf & _
            "SET NOCOUNT ON " & vbLf & _
            "IF OBJECT_ID('tempdb..#log_n') IS NOT NULL DROP TABLE #log_n " & vbLf & _
            "IF OBJECT_ID('tempdb..#log_r') IS NOT NULL DROP TABLE #log_r " & vbLf & _
            "CREATE TABLE #log_n (ID bigint, BrStavke int, Datum datetime, IDSastojka bigint, Normativ decimal(18,4), rb int) " & vbLf & _
            "INSERT INTO #log_n (ID, BrStavke, Datum, IDSastojka, Normativ, rb) " & vbLf & _
            "SELECT n.ID, n.BrStavke, g.Datum, n.IDSastojka, n.Normativ, ROW_NUMBER() OVER (PARTITION BY n.ID, n.BrStavke ORDER BY n.IDSastojka) " & vbLf & _
            "FROM MPRNorm n INNER JOIN MPRGlava g ON g.ID = n.ID " & vbLf & _
            "WHERE n.IDArtikla = @idArtikla AND (@mt = -1 OR g.MT = @mt) AND g.Datum >= @od_datuma AND g.Datum <= @do_datuma " & vbLf & _
            "CREATE TABLE #log_r (ID bigint, BrStavke int, Datum datetime, kon_norm nvarchar(4000)) " & vbLf & _
            "INSERT INTO #log_r (ID, BrStavke, Datum, kon_norm) SELECT ID, BrStavke, Datum, CAST(IDSastojka AS nvarchar(20)) + '*' + CAST(Normativ AS nvarchar(30)) FROM #log_n WHERE rb = 1 " & vbLf & _
            "DECLARE @i int, @k int " & vbLf & _
            "SET @i = 2 " & vbLf & _
            "SET @k = ISNULL((SELECT MAX(rb) FROM #log_n), 0) " & vbLf & _
            "WHILE @i <= @k " & vbLf & _
            "BEGIN " & vbLf & _
            "  UPDATE #log_r SET kon_norm = kon_norm + ',' + (SELECT CAST(n.IDSastojka AS nvarchar(20)) + '*' + CAST(n.Normativ AS nvarchar(30)) FROM #log_n n " & vbLf & _
            "    WHERE n.ID = #log_r.ID AND n.BrStavke = #log_r.BrStavke AND n.rb = @i) " & vbLf & _
            "  WHERE EXISTS (SELECT 1 FROM #log_n n WHERE n.ID = #log_r.ID AND n.BrStavke = #log_r.BrStavke AND n.rb = @i) " & vbLf & _
            "  SET @i = @i + 1 " & vbLf & _
            "END " & vbLf & _
            "SELECT CAST(MIN(y.Datum) AS datetime) AS minDat, CAST(MAX(y.Datum) AS datetime) AS maxDat, y.kon_norm FROM ( " & vbLf & _
            "  SELECT Datum, kon_norm, ROW_NUMBER() OVER (ORDER BY Datum, ID, BrStavke) - ROW_NUMBER() OVER (PARTITION BY kon_norm ORDER BY Datum, ID, BrStavke) AS grupa FROM #log_r) y " & vbLf & _
            "GROUP BY y.kon_norm, y.grupa " & vbLf & _
            "ORDER BY MIN(y.Datum) " & vbLf & _
            "DROP TABLE #log_n " & vbLf & _
            "DROP TABLE #log_r " & vbLf & _
            "END"
    End Function

    ''' <summary>
    ''' promet_po_grupama (Prodaja po grupama): the sales of the MTs in @mt and departments in
    ''' @odjeli (each '-1' for all, else IDs with commas) in a period per department (Odjeli), and
    ''' per article within it with @po_artiklima 1: kolicina, brutto, netto (the tax base), pdv, pp,
    ''' ambalaza, nc (the purchase value) and ruc (netto less nc). @kasa, @sank and @bez_repke as in
    ''' ProdajaUvjet.
    ''' </summary>
    Private Function PrometPoGrupama() As String
        Return "CREATE PROCEDURE dbo.promet_po_grupama @mt nvarchar(4000), @datum_od datetime, @datum_do datetime, @kasa int, @sank int, @bez_repke int, @odjeli nvarchar(4000), @po_artiklima int " & vbLf & _
            "AS " & vbLf & _
            "BEGIN " & vbLf & _
            "SET NOCOUNT ON " & vbLf & _
            Prodaja("(@mt = '-1' OR ',' + REPLACE(@mt, ' ', '') + ',' LIKE '%,' + CAST(x.MT AS nvarchar(20)) + ',%') AND (@kasa = -1 OR x.Kasa = @kasa) AND (@sank = -1 OR x.Sank = @sank) " & _
                "AND x.Datum >= @datum_od AND x.Datum <= @datum_do AND (@bez_repke = 0 OR x.VrstaReprez = 0)") & _
            "SELECT y.idartikla, y.odjel, LEFT(ISNULL(o.Naziv, ''), 100) AS naziv_odjela, LEFT(y.naziv, 200) AS naziv, " & vbLf & _
            "CAST(SUM(y.Kolicina) AS decimal(18,3)) AS kolicina, CAST(SUM(y.Brutto) AS decimal(18,2)) AS brutto, CAST(SUM(y.Netto) AS decimal(18,2)) AS netto, " & vbLf & _
            "CAST(SUM(y.PDV) AS decimal(18,2)) AS pdv, CAST(SUM(y.PP) AS decimal(18,2)) AS pp, CAST(SUM(y.Ambalaza) AS decimal(18,2)) AS ambalaza, " & vbLf & _
            "CAST(SUM(y.NC) AS decimal(18,2)) AS nc, CAST(SUM(y.Netto - y.NC) AS decimal(18,2)) AS ruc " & vbLf & _
            "FROM (SELECT CASE WHEN @po_artiklima = 1 THEN p.IDArtikla ELSE 0 END AS idartikla, ISNULL(a.Odjel, 0) AS odjel, " & vbLf & _
            "  CASE WHEN @po_artiklima = 1 THEN ISNULL(a.Naziv, '') ELSE '' END AS naziv, p.Kolicina, p.Brutto, p.Netto, p.PDV, p.PP, p.Ambalaza, p.NC " & vbLf & _
            "  FROM @p p LEFT JOIN Artikli a ON a.ID = p.IDArtikla " & vbLf & _
            "  WHERE @odjeli = '-1' OR ',' + REPLACE(@odjeli, ' ', '') + ',' LIKE '%,' + CAST(ISNULL(a.Odjel, 0) AS nvarchar(20)) + ',%') y " & vbLf & _
            "LEFT JOIN Odjeli o ON o.ID = y.odjel " & vbLf & _
            "GROUP BY y.odjel, o.Naziv, y.idartikla, y.naziv " & vbLf & _
            "ORDER BY y.odjel, y.naziv " & vbLf & _
            "END"
    End Function

    ''' <summary>The Croatian name of the month of d.</summary>
    Private Function NazivMjeseca(ByVal d As String) As String
        Return "CASE MONTH(" & d & ") WHEN 1 THEN 'Siječanj' WHEN 2 THEN 'Veljača' WHEN 3 THEN 'Ožujak' WHEN 4 THEN 'Travanj' WHEN 5 THEN 'Svibanj' WHEN 6 THEN 'Lipanj' " & _
            "WHEN 7 THEN 'Srpanj' WHEN 8 THEN 'Kolovoz' WHEN 9 THEN 'Rujan' WHEN 10 THEN 'Listopad' WHEN 11 THEN 'Studeni' ELSE 'Prosinac' END"
    End Function

    ''' <summary>
    ''' promet_po_mjesecima_grupama (the Excel export of Robno-materijalni pregled): the sales per
    ''' year, month, MT and article: pcode its ID, naziv its name, artikl its department (group),
    ''' kolicina, brutto, porez (PDV and PP), marza (the tax base less the purchase value) and
    ''' nabava (the purchase value); nazivMT and lokacija (its town) name the MT.
    ''' </summary>
    Private Function PrometPoMjesecimaGrupama() As String
        Return "CREATE PROCEDURE dbo.promet_po_mjesecima_grupama @mt int, @kasa int, @datum_od datetime, @datum_do datetime, @sank int, @bez_repke int " & vbLf & _
            "AS " & vbLf & _
            "BEGIN " & vbLf & _
            "SET NOCOUNT ON " & vbLf & _
            Prodaja(ProdajaUvjet()) & _
            "SELECT y.godina, y.mjesec, y.mt, LEFT(ISNULL(t.NazivMT, ''), 100) AS nazivMT, y.IDArtikla AS pcode, LEFT(ISNULL(a.Naziv, ''), 200) AS naziv, " & vbLf & _
            "CAST(SUM(y.Kolicina) AS decimal(18,3)) AS kolicina, CAST(SUM(y.Brutto) AS decimal(18,2)) AS brutto, CAST(SUM(y.PDV + y.PP) AS decimal(18,2)) AS porez, " & vbLf & _
            "CAST(SUM(y.Netto - y.NC) AS decimal(18,2)) AS marza, CAST(SUM(y.NC) AS decimal(18,2)) AS nabava, " & vbLf & _
            "MAX(" & NazivMjeseca("y.Datum") & ") AS naziv_mjeseca, LEFT(ISNULL(t.Grad, ''), 100) AS lokacija, LEFT(ISNULL(o.Naziv, ''), 100) AS artikl " & vbLf & _
            "FROM (SELECT YEAR(Datum) AS godina, MONTH(Datum) AS mjesec, MT AS mt, Datum, IDArtikla, Kolicina, Brutto, Netto, PDV, PP, NC FROM @p) y " & vbLf & _
            "LEFT JOIN MT t ON t.MT = y.mt " & vbLf & _
            "LEFT JOIN Artikli a ON a.ID = y.IDArtikla " & vbLf & _
            "LEFT JOIN Odjeli o ON o.ID = a.Odjel " & vbLf & _
            "GROUP BY y.godina, y.mjesec, y.mt, t.NazivMT, t.Grad, y.IDArtikla, a.Naziv, o.Naziv " & vbLf & _
            "ORDER BY y.godina, y.mjesec, y.mt, a.Naziv " & vbLf & _
            "END"
    End Function

    ''' <summary>
    ''' promet_artikli_all_po_id (Pregled prometa po šankovima, the goods print of Pregled
    ''' virmanskih računa): the sales of the receipts whose IDs @idovi_racuna lists with commas,
    ''' closed ones (MPRGlava) or with @nezakljuceni 1 open ones (RacuniG). First result set per
    ''' article and tax rate (stopapdv, stopapp): kolicina, mpv (the amount), osnovica, pdv, pp,
    ''' ambalaza and hrana (1 food, 0 drink). The goods print, which passes no @nezakljuceni, gets a
    ''' second ("porezi"): the same amounts per tax rate; the bar overview reads one table only.
    ''' </summary>
    Private Function PrometArtikliAllPoId() As String
        Return "CREATE PROCEDURE dbo.promet_artikli_all_po_id @idovi_racuna nvarchar(max), @nezakljuceni int = NULL " & vbLf & _
            "AS " & vbLf & _
            "BEGIN " & vbLf & _
            "SET NOCOUNT ON " & vbLf & _
            Prodaja("',' + REPLACE(@idovi_racuna, ' ', '') + ',' LIKE '%,' + CAST(x.ID AS nvarchar(20)) + ',%'", "ISNULL(@nezakljuceni, 0) = 1") & _
            "SELECT p.IDArtikla, LEFT(ISNULL(a.Naziv, ''), 200) AS NazivArtikla, CAST(SUM(p.Kolicina) AS decimal(18,3)) AS kolicina, CAST(SUM(p.Brutto) AS decimal(18,2)) AS mpv, " & vbLf & _
            "p.StopaPDV AS stopapdv, p.StopaPP AS stopapp, CAST(SUM(p.Netto) AS decimal(18,2)) AS osnovica, CAST(SUM(p.PDV) AS decimal(18,2)) AS pdv, CAST(SUM(p.PP) AS decimal(18,2)) AS pp, " & vbLf & _
            "p.Hrana AS hrana, CAST(SUM(p.Ambalaza) AS decimal(18,2)) AS ambalaza " & vbLf & _
            "FROM @p p LEFT JOIN Artikli a ON a.ID = p.IDArtikla " & vbLf & _
            "GROUP BY p.IDArtikla, a.Naziv, p.StopaPDV, p.StopaPP, p.Hrana " & vbLf & _
            "ORDER BY p.Hrana, a.Naziv " & vbLf & _
            "IF @nezakljuceni IS NULL " & vbLf & _
            "SELECT StopaPDV AS stopapdv, StopaPP AS stopapp, CAST(SUM(Netto) AS decimal(18,2)) AS osnovica, CAST(SUM(PDV) AS decimal(18,2)) AS pdv, CAST(SUM(PP) AS decimal(18,2)) AS pp, " & vbLf & _
            "CAST(SUM(Ambalaza) AS decimal(18,2)) AS ambalaza, CAST(SUM(Brutto) AS decimal(18,2)) AS mpv " & vbLf & _
            "FROM @p GROUP BY StopaPDV, StopaPP ORDER BY StopaPDV, StopaPP " & vbLf & _
            "END"
    End Function

    ''' <summary>
    ''' The head of the three Financijski indeksi procedures: the sales of the period (Tekuca 1)
    ''' and of the same period a year before (Tekuca 0) in @p, with @od_pg and @do_pg that period.
    ''' </summary>
    Private Function IndeksiProdaja() As String
        Return "SET NOCOUNT ON " & vbLf & _
            "DECLARE @od_pg datetime, @do_pg datetime " & vbLf & _
            "SET @od_pg = DATEADD(year, -1, @datum_od) " & vbLf & _
            "SET @do_pg = DATEADD(year, -1, @datum_do) " & vbLf & _
            Prodaja("(" & ProdajaUvjet() & ") OR (" & ProdajaUvjet("@od_pg", "@do_pg") & ")")
    End Function

    ''' <summary>The index of a figure to the same figure a year before (100 the same, 0 where there was none).</summary>
    Private Function Indeks(ByVal sada As String, ByVal prije As String) As String
        Return "CAST(CASE WHEN " & prije & " <> 0 THEN 100.0 * " & sada & " / " & prije & " ELSE 0 END AS decimal(18,2))"
    End Function

    ''' <summary>
    ''' financijski_indexi (Financijski indeksi, Indeksi poslovanja): per MT the number of receipts,
    ''' the amount (brutto), the tax base (netto) and the average receipt in the period and in the
    ''' same period a year before (the columns ending in _pg), with their indices.
    ''' </summary>
    Private Function FinancijskiIndexi() As String
        Dim sada As String = "CASE WHEN p.Datum >= @datum_od THEN "
        Dim prije As String = "CASE WHEN p.Datum < @datum_od THEN "
        Return "CREATE PROCEDURE dbo.financijski_indexi @mt int, @datum_od datetime, @datum_do datetime, @kasa int, @sank int, @bez_repke int " & vbLf & _
            "AS " & vbLf & _
            "BEGIN " & vbLf & _
            IndeksiProdaja() & _
            "SELECT y.mt, LEFT(ISNULL(t.NazivMT, ''), 100) AS naziv_mt, y.broj_racuna, CAST(y.brutto AS decimal(18,2)) AS brutto, CAST(y.netto AS decimal(18,2)) AS netto, " & vbLf & _
            "CAST(CASE WHEN y.broj_racuna <> 0 THEN 1.0 * y.brutto / y.broj_racuna ELSE 0 END AS decimal(18,2)) AS prosjecni_racun, " & vbLf & _
            "y.broj_racuna_pg, CAST(y.brutto_pg AS decimal(18,2)) AS brutto_pg, CAST(y.netto_pg AS decimal(18,2)) AS netto_pg, " & vbLf & _
            "CAST(CASE WHEN y.broj_racuna_pg <> 0 THEN 1.0 * y.brutto_pg / y.broj_racuna_pg ELSE 0 END AS decimal(18,2)) AS prosjecni_racun_pg, " & vbLf & _
            Indeks("y.broj_racuna", "y.broj_racuna_pg") & " AS index_broj_racuna, " & Indeks("y.brutto", "y.brutto_pg") & " AS index_brutto, " & Indeks("y.netto", "y.netto_pg") & " AS index_netto " & vbLf & _
            "FROM (SELECT p.MT AS mt, COUNT(DISTINCT " & sada & "p.ID END) AS broj_racuna, SUM(" & sada & "p.Brutto ELSE 0 END) AS brutto, SUM(" & sada & "p.Netto ELSE 0 END) AS netto, " & vbLf & _
            "  COUNT(DISTINCT " & prije & "p.ID END) AS broj_racuna_pg, SUM(" & prije & "p.Brutto ELSE 0 END) AS brutto_pg, SUM(" & prije & "p.Netto ELSE 0 END) AS netto_pg " & vbLf & _
            "  FROM @p p GROUP BY p.MT) y " & vbLf & _
            "LEFT JOIN MT t ON t.MT = y.mt " & vbLf & _
            "ORDER BY y.mt " & vbLf & _
            "END"
    End Function

    ''' <summary>
    ''' promet_artikli_indexi (Financijski indeksi, Robni pregled s udjelima u prodaji): per article
    ''' the quantity and amount sold in the period, their shares of the period's totals in percent,
    ''' the same a year before (_pg) and the indices.
    ''' </summary>
    Private Function PrometArtikliIndexi() As String
        Return "CREATE PROCEDURE dbo.promet_artikli_indexi @mt int, @datum_od datetime, @datum_do datetime, @kasa int, @sank int, @bez_repke int " & vbLf & _
            "AS " & vbLf & _
            "BEGIN " & vbLf & _
            IndeksiProdaja() & _
            "DECLARE @uk_kol decimal(18,3), @uk_brutto decimal(18,4) " & vbLf & _
            "SET @uk_kol = ISNULL((SELECT SUM(Kolicina) FROM @p WHERE Datum >= @datum_od), 0) " & vbLf & _
            "SET @uk_brutto = ISNULL((SELECT SUM(Brutto) FROM @p WHERE Datum >= @datum_od), 0) " & vbLf & _
            "SELECT y.idartikla, LEFT(ISNULL(a.Naziv, ''), 200) AS naziv, ISNULL(a.Odjel, 0) AS odjel, LEFT(ISNULL(o.Naziv, ''), 100) AS naziv_odjela, " & vbLf & _
            "CAST(y.kolicina AS decimal(18,3)) AS kolicina, CAST(y.brutto AS decimal(18,2)) AS brutto, CAST(y.netto AS decimal(18,2)) AS netto, " & vbLf & _
            Indeks("y.kolicina", "@uk_kol") & " AS udio_kolicine, " & Indeks("y.brutto", "@uk_brutto") & " AS udio_brutto, " & vbLf & _
            "CAST(y.kolicina_pg AS decimal(18,3)) AS kolicina_pg, CAST(y.brutto_pg AS decimal(18,2)) AS brutto_pg, " & vbLf & _
            Indeks("y.kolicina", "y.kolicina_pg") & " AS index_kolicine, " & Indeks("y.brutto", "y.brutto_pg") & " AS index_brutto " & vbLf & _
            "FROM (SELECT p.IDArtikla AS idartikla, SUM(CASE WHEN p.Datum >= @datum_od THEN p.Kolicina ELSE 0 END) AS kolicina, SUM(CASE WHEN p.Datum >= @datum_od THEN p.Brutto ELSE 0 END) AS brutto, " & vbLf & _
            "  SUM(CASE WHEN p.Datum >= @datum_od THEN p.Netto ELSE 0 END) AS netto, SUM(CASE WHEN p.Datum < @datum_od THEN p.Kolicina ELSE 0 END) AS kolicina_pg, " & vbLf & _
            "  SUM(CASE WHEN p.Datum < @datum_od THEN p.Brutto ELSE 0 END) AS brutto_pg FROM @p p GROUP BY p.IDArtikla) y " & vbLf & _
            "LEFT JOIN Artikli a ON a.ID = y.idartikla " & vbLf & _
            "LEFT JOIN Odjeli o ON o.ID = a.Odjel " & vbLf & _
            "ORDER BY y.brutto DESC, a.Naziv " & vbLf & _
            "END"
    End Function

    ''' <summary>
    ''' nabava_prodaja (Financijski indeksi, Nabava i prodaja po lokacijama): per MT the purchase
    ''' value of its closed, not cancelled receipts of goods (PrimkeG, by date) in the period
    ''' (nabava), its sales (prodaja_brutto, prodaja_netto), their purchase value (nc_prodaje),
    ''' ruc (netto less that) and udio_nabave, the purchases in percent of the tax base of the sales.
    ''' </summary>
    Private Function NabavaProdaja() As String
        Return "CREATE PROCEDURE dbo.nabava_prodaja @mt int, @datum_od datetime, @datum_do datetime, @kasa int, @sank int, @bez_repke int " & vbLf & _
            "AS " & vbLf & _
            "BEGIN " & vbLf & _
            "SET NOCOUNT ON " & vbLf & _
            Prodaja(ProdajaUvjet()) & _
            "SELECT t.MT AS mt, LEFT(t.NazivMT, 100) AS naziv_mt, CAST(ISNULL(n.nabava, 0) AS decimal(18,2)) AS nabava, " & vbLf & _
            "CAST(ISNULL(p.brutto, 0) AS decimal(18,2)) AS prodaja_brutto, CAST(ISNULL(p.netto, 0) AS decimal(18,2)) AS prodaja_netto, CAST(ISNULL(p.nc, 0) AS decimal(18,2)) AS nc_prodaje, " & vbLf & _
            "CAST(ISNULL(p.netto, 0) - ISNULL(p.nc, 0) AS decimal(18,2)) AS ruc, " & Indeks("ISNULL(n.nabava, 0)", "ISNULL(p.netto, 0)") & " AS udio_nabave " & vbLf & _
            "FROM MT t " & vbLf & _
            "LEFT JOIN (SELECT g.MT, SUM(s.Kolicina * s.NC) AS nabava FROM PrimkeG g INNER JOIN PrimkeS s ON s.IDGlave = g.ID " & vbLf & _
            "  WHERE g.Zakljuceno = 1 AND g.Storno = 0 AND g.Datum >= @datum_od AND g.Datum <= @datum_do GROUP BY g.MT) n ON n.MT = t.MT " & vbLf & _
            "LEFT JOIN (SELECT MT, SUM(Brutto) AS brutto, SUM(Netto) AS netto, SUM(NC) AS nc FROM @p GROUP BY MT) p ON p.MT = t.MT " & vbLf & _
            "WHERE (@mt = -1 OR t.MT = @mt) AND (n.MT IS NOT NULL OR p.MT IS NOT NULL) " & vbLf & _
            "ORDER BY t.MT " & vbLf & _
            "END"
    End Function

    ''' <summary>
    ''' pregled_subvencija (Subvencionirana prehrana): the receipts of one MT (@mt -1 all), issued
    ''' by one operator (@djelatnik -1 all), from @datum_od to @datum_do, closed or with
    ''' @nezakljuceni 1 open, that were paid in part with the subsidy (payment 10, as the
    ''' student-meal import writes it): the loyalty card on the receipt (loycardid) and its holder,
    ''' else the operator (NazivKorisnika), the MT, Datum, BrRacuna, the receipt's amount
    ''' (izn_racuna) and the subsidy (izn_subv).
    ''' </summary>
    Private Function PregledSubvencija() As String
        Dim s As String = "CREATE PROCEDURE dbo.pregled_subvencija @datum_od datetime, @datum_do datetime, @mt int, @djelatnik int, @nezakljuceni int " & vbLf & _
            "AS " & vbLf & _
            "BEGIN " & vbLf & _
            "SET NOCOUNT ON " & vbLf & _
            "SELECT x.Loyalty AS loycardid, LEFT(ISNULL(k.NazivKorisnika, ISNULL(o.ImeOper + ' ' + o.PrezimeOper, '')), 100) AS NazivKorisnika, LEFT(ISNULL(t.NazivMT, ''), 100) AS naziv_mt, " & vbLf & _
            "x.Datum, x.BrRacuna, CAST(x.izn_racuna AS decimal(18,2)) AS izn_racuna, CAST(x.izn_subv AS decimal(18,2)) AS izn_subv FROM ( "
        Dim t As String()() = {New String() {"MPRGlava", "MPRStavke", "MPRPlacanja", "0"}, New String() {"RacuniG", "RacuniS", "RacuniP", "1"}}
        For i As Integer = 0 To 1
            If i = 1 Then s &= "UNION ALL "
            s &= "SELECT g.ID, g.MT, g.Operater, g.Loyalty, g.Datum, g.BrRacuna, " & vbLf & _
                "  (SELECT SUM(st.Iznos) FROM " & t(i)(1) & " st WHERE st.ID = g.ID) * (1 - g.Popust / 100.0) AS izn_racuna, " & vbLf & _
                "  (SELECT SUM(pl.Iznos) FROM " & t(i)(2) & " pl WHERE pl.ID = g.ID AND pl.IDPlacanja = 10) AS izn_subv " & vbLf & _
                "FROM " & t(i)(0) & " g WHERE @nezakljuceni = " & t(i)(3) & " AND (@mt = -1 OR g.MT = @mt) AND (@djelatnik = -1 OR g.Operater = @djelatnik) AND g.Datum >= @datum_od AND g.Datum <= @datum_do " & vbLf
        Next
        Return s & ") x " & vbLf & _
            "LEFT JOIN (SELECT Kartica, MAX(NazivKorisnika) AS NazivKorisnika FROM LoyalityCard GROUP BY Kartica) k ON k.Kartica = x.Loyalty AND x.Loyalty <> '' " & vbLf & _
            "LEFT JOIN Operateri o ON o.ID = x.Operater " & vbLf & _
            "LEFT JOIN MT t ON t.MT = x.MT " & vbLf & _
            "WHERE ISNULL(x.izn_subv, 0) <> 0 " & vbLf & _
            "ORDER BY x.Datum, x.ID " & vbLf & _
            "END"
    End Function

    ''' <summary>
    ''' pregled_obracuna_s_kasa (Obračun blagajne, One click) and its _hrana_pice form: the closed
    ''' sales of one MT (@mt 0 or -1 all) and till (@kasa -1 all) from @datum_od to @datum_do per
    ''' day (dat) and, for one till, per its Z (z, else 0). The amounts that follow: per PDV rate
    ''' its base and tax (OsnPDV25, PDV25, ...) and per PP rate (OsnPP3, PP3, ...), or with
    ''' hranaPice the base, taxes and amount of food and of drink; then Ambalaza, virmani (what was
    ''' paid by bank transfer, payment Vrsta 3) and brutto. @bez_repke 1 leaves out
    ''' representation bills. The rate columns are as many as the rates sold, so that form makes its
    ''' select as text (EXEC) over the lines in #obracun.
    ''' </summary>
    Private Function PregledObracunaSKasa(ByVal hranaPice As Boolean) As String
        Dim s As String = "CREATE PROCEDURE dbo.pregled_obracuna_s_kasa" & If(hranaPice, "_hrana_pice", "") & " @mt int, @datum_od datetime, @datum_do datetime, @kasa int, @bez_repke int " & vbLf & _
            "AS " & vbLf & _
            "BEGIN " & vbLf & _
            "SET NOCOUNT ON " & vbLf & _
            "DECLARE @sank int " & vbLf & _
            "SET @sank = -1 " & vbLf & _
            "IF @mt = 0 SET @mt = -1 " & vbLf & _
            Prodaja(ProdajaUvjet()) & _
            "DECLARE @v TABLE (z int, dat datetime, Iznos decimal(18,4)) " & vbLf & _
            "INSERT INTO @v (z, dat, Iznos) SELECT CASE WHEN @kasa = -1 THEN 0 ELSE g.Z END, CAST(g.Datum AS date), pl.Iznos " & vbLf & _
            "FROM MPRGlava g INNER JOIN MPRPlacanja pl ON pl.ID = g.ID INNER JOIN VrstePlacanja vp ON vp.ID = pl.IDPlacanja " & vbLf & _
            "WHERE vp.Vrsta = 3 AND g.ID IN (SELECT ID FROM @p) " & vbLf
        If hranaPice Then
            Dim h As String = "SUM(CASE WHEN p.Hrana = 1 THEN "
            Dim d As String = "SUM(CASE WHEN p.Hrana = 0 THEN "
            Return s & "SELECT y.z, CAST(y.dat AS datetime) AS dat, " & vbLf & _
                "CAST(" & h & "p.Netto ELSE 0 END) AS decimal(18,2)) AS OsnHrana, CAST(" & h & "p.PDV ELSE 0 END) AS decimal(18,2)) AS PDVHrana, CAST(" & h & "p.PP ELSE 0 END) AS decimal(18,2)) AS PPHrana, CAST(" & h & "p.Brutto ELSE 0 END) AS decimal(18,2)) AS BruttoHrana, " & vbLf & _
                "CAST(" & d & "p.Netto ELSE 0 END) AS decimal(18,2)) AS OsnPice, CAST(" & d & "p.PDV ELSE 0 END) AS decimal(18,2)) AS PDVPice, CAST(" & d & "p.PP ELSE 0 END) AS decimal(18,2)) AS PPPice, CAST(" & d & "p.Brutto ELSE 0 END) AS decimal(18,2)) AS BruttoPice, " & vbLf & _
                "CAST(SUM(p.Ambalaza) AS decimal(18,2)) AS Ambalaza, CAST(ISNULL((SELECT SUM(v.Iznos) FROM @v v WHERE v.z = y.z AND v.dat = y.dat), 0) AS decimal(18,2)) AS virmani, CAST(SUM(p.Brutto) AS decimal(18,2)) AS brutto " & vbLf & _
                "FROM (SELECT DISTINCT CASE WHEN @kasa = -1 THEN 0 ELSE Z END AS z, CAST(Datum AS date) AS dat FROM @p) y " & vbLf & _
                "INNER JOIN @p p ON CASE WHEN @kasa = -1 THEN 0 ELSE p.Z END = y.z AND CAST(p.Datum AS date) = y.dat " & vbLf & _
                "GROUP BY y.z, y.dat " & vbLf & _
                "ORDER BY y.dat, y.z " & vbLf & _
                "END"
        End If
        Return s & "IF OBJECT_ID('tempdb..#obracun') IS NOT NULL DROP TABLE #obracun " & vbLf & _
            "IF OBJECT_ID('tempdb..#obracun_v') IS NOT NULL DROP TABLE #obracun_v " & vbLf & _
            "SELECT CASE WHEN @kasa = -1 THEN 0 ELSE Z END AS z, CAST(Datum AS date) AS dat, StopaPDV, StopaPP, Netto, PDV, PP, Ambalaza, Brutto INTO #obracun FROM @p " & vbLf & _
            "SELECT z, dat, Iznos INTO #obracun_v FROM @v " & vbLf & _
            "DECLARE @sql nvarchar(max), @st decimal(18,2), @ime nvarchar(20) " & vbLf & _
            "SET @sql = 'SELECT x.z, CAST(x.dat AS datetime) AS dat' " & vbLf & _
            "SET @st = (SELECT MIN(StopaPDV) FROM #obracun) " & vbLf & _
            "WHILE @st IS NOT NULL " & vbLf & _
            "BEGIN " & vbLf & _
            "  SET @ime = REPLACE(CAST(@st AS nvarchar(20)), '.00', '') " & vbLf & _
            "  SET @sql = @sql + ', CAST(SUM(CASE WHEN x.StopaPDV = ' + CAST(@st AS nvarchar(20)) + ' THEN x.Netto ELSE 0 END) AS decimal(18,2)) AS [OsnPDV' + @ime + ']' " & vbLf & _
            "    + ', CAST(SUM(CASE WHEN x.StopaPDV = ' + CAST(@st AS nvarchar(20)) + ' THEN x.PDV ELSE 0 END) AS decimal(18,2)) AS [PDV' + @ime + ']' " & vbLf & _
            "  SET @st = (SELECT MIN(StopaPDV) FROM #obracun WHERE StopaPDV > @st) " & vbLf & _
            "END " & vbLf & _
            "SET @st = (SELECT MIN(StopaPP) FROM #obracun WHERE StopaPP <> 0) " & vbLf & _
            "WHILE @st IS NOT NULL " & vbLf & _
            "BEGIN " & vbLf & _
            "  SET @ime = REPLACE(CAST(@st AS nvarchar(20)), '.00', '') " & vbLf & _
            "  SET @sql = @sql + ', CAST(SUM(CASE WHEN x.StopaPP = ' + CAST(@st AS nvarchar(20)) + ' THEN x.Netto ELSE 0 END) AS decimal(18,2)) AS [OsnPP' + @ime + ']' " & vbLf & _
            "    + ', CAST(SUM(CASE WHEN x.StopaPP = ' + CAST(@st AS nvarchar(20)) + ' THEN x.PP ELSE 0 END) AS decimal(18,2)) AS [PP' + @ime + ']' " & vbLf & _
            "  SET @st = (SELECT MIN(StopaPP) FROM #obracun WHERE StopaPP > @st) " & vbLf & _
            "END " & vbLf & _
            "SET @sql = @sql + ', CAST(SUM(x.Ambalaza) AS decimal(18,2)) AS Ambalaza, CAST(ISNULL((SELECT SUM(v.Iznos) FROM #obracun_v v WHERE v.z = x.z AND v.dat = x.dat), 0) AS decimal(18,2)) AS virmani, ' " & vbLf & _
            "  + 'CAST(SUM(x.Brutto) AS decimal(18,2)) AS brutto FROM #obracun x GROUP BY x.z, x.dat ORDER BY x.dat, x.z' " & vbLf & _
            "EXEC (@sql) " & vbLf & _
            "DROP TABLE #obracun " & vbLf & _
            "DROP TABLE #obracun_v " & vbLf & _
            "END"
    End Function

    ''' <summary>
    ''' knjiga_prometa (Knjiga prometa ugostiteljstvo): the closed sales of one MT from @period_od
    ''' to @period_do. First result set one row a day (rb, datum, opis) with what was paid in cash
    ''' (payment Vrsta 0), by card (1), by bank transfer (3) and otherwise, and ukupno; the second
    ''' the taxes (vrsta_poreza PDV or PP, stopa, osnovica, iznos_poreza), with @bez_virmana 1
    ''' without the receipts paid by bank transfer.
    ''' </summary>
    Private Function KnjigaPrometa() As String
        Dim v As String = "SUM(CASE WHEN ISNULL(vp.Vrsta, 0) "
        Return "CREATE PROCEDURE dbo.knjiga_prometa @MT bigint, @period_od datetime, @period_do datetime, @bez_virmana int " & vbLf & _
            "AS " & vbLf & _
            "BEGIN " & vbLf & _
            "SET NOCOUNT ON " & vbLf & _
            Prodaja("x.MT = @MT AND x.Datum >= @period_od AND x.Datum <= @period_do") & _
            "SELECT ROW_NUMBER() OVER (ORDER BY y.datum) AS rb, CAST(y.datum AS datetime) AS datum, 'Dnevni utržak' AS opis, " & vbLf & _
            "CAST(y.gotovina AS decimal(18,2)) AS gotovina, CAST(y.kartice AS decimal(18,2)) AS kartice, CAST(y.virman AS decimal(18,2)) AS virman, CAST(y.ostalo AS decimal(18,2)) AS ostalo, " & vbLf & _
            "CAST(y.gotovina + y.kartice + y.virman + y.ostalo AS decimal(18,2)) AS ukupno " & vbLf & _
            "FROM (SELECT CAST(g.Datum AS date) AS datum, " & v & "= 0 THEN pl.Iznos ELSE 0 END) AS gotovina, " & v & "= 1 THEN pl.Iznos ELSE 0 END) AS kartice, " & vbLf & _
            "  " & v & "= 3 THEN pl.Iznos ELSE 0 END) AS virman, " & v & "NOT IN (0, 1, 3) THEN pl.Iznos ELSE 0 END) AS ostalo " & vbLf & _
            "  FROM MPRGlava g INNER JOIN MPRPlacanja pl ON pl.ID = g.ID LEFT JOIN VrstePlacanja vp ON vp.ID = pl.IDPlacanja " & vbLf & _
            "  WHERE g.MT = @MT AND g.Datum >= @period_od AND g.Datum <= @period_do GROUP BY CAST(g.Datum AS date)) y " & vbLf & _
            "ORDER BY y.datum " & vbLf & _
            "SELECT 'PDV' AS vrsta_poreza, StopaPDV AS stopa, CAST(SUM(Netto) AS decimal(18,2)) AS osnovica, CAST(SUM(PDV) AS decimal(18,2)) AS iznos_poreza FROM @p WHERE @bez_virmana = 0 OR Virman = 0 GROUP BY StopaPDV " & vbLf & _
            "UNION ALL SELECT 'PP', StopaPP, CAST(SUM(Netto) AS decimal(18,2)), CAST(SUM(PP) AS decimal(18,2)) FROM @p WHERE (@bez_virmana = 0 OR Virman = 0) AND StopaPP <> 0 GROUP BY StopaPP " & vbLf & _
            "ORDER BY 1, 2 " & vbLf & _
            "END"
    End Function

End Module
