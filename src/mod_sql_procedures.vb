Imports System.Data.SqlClient

''' <summary>
''' The stored procedures that the stock screens call by name (EXEC dbo.X, INSERT INTO #T EXEC
''' dbo.X). UpdateBaze rebuilds them at its end, after all table steps, so they always match the
''' tables of this version. Each result set keeps the column order and types of the #temp tables
''' its callers fill from it.
''' </summary>
Module mod_sql_procedures

    ''' <summary>
    ''' Drops and creates every procedure below on myConnection. With pokreni_sve False only the
    ''' missing ones are created. Every procedure is tried; the first error is thrown at the end,
    ''' so UpdateBaze shows "Err: mod_sql_procedures".
    ''' </summary>
    Public Sub KreirajSQLProcedure(ByVal pokreni_sve As Boolean)
        Dim procedure As New Dictionary(Of String, String)
        procedure.Add("StanjeNaDanNew", StanjeNaDanNew())
        procedure.Add("UlazIzlazProdano", UlazIzlazProdano())
        procedure.Add("Voditelj_StanjeSkl", Voditelj_StanjeSkl())
        procedure.Add("UlazIzlazProdanoSank", UlazIzlazProdanoSank())
        procedure.Add("UlazneKolicine", UlazneKolicine())
        procedure.Add("ZadnjeKalkulacijeTRGNew", ZadnjeKalkulacijeTRG(False))
        procedure.Add("ZadnjeKalkulacijeTRGJedanArtiklNew", ZadnjeKalkulacijeTRG(True))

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
            "DECLARE @datum_inv_U datetime, @id_inv_U bigint, @datum_inv_T datetime, @id_inv_T bigint, @id_inv bigint, @datum_inv datetime " & vbLf & _
            "SET @datum_inv_U = (SELECT MAX(DatumZaklj) FROM InventuraG WHERE MT = @MT AND VrstaSkladista = 'U' AND VrstaInventure = 1 AND Zakljuceno = 1 AND Storno = 0 AND DatumZaklj <= @dateEnd) " & vbLf & _
            "SET @id_inv_U = ISNULL((SELECT MAX(ID) FROM InventuraG WHERE MT = @MT AND VrstaSkladista = 'U' AND VrstaInventure = 1 AND Zakljuceno = 1 AND Storno = 0 AND DatumZaklj = @datum_inv_U), 0) " & vbLf & _
            "SET @datum_inv_T = (SELECT MAX(DatumZaklj) FROM InventuraG WHERE MT = @MT AND VrstaSkladista = 'T' AND VrstaInventure = 1 AND Zakljuceno = 1 AND Storno = 0 AND DatumZaklj <= @dateEnd) " & vbLf & _
            "SET @id_inv_T = ISNULL((SELECT MAX(ID) FROM InventuraG WHERE MT = @MT AND VrstaSkladista = 'T' AND VrstaInventure = 1 AND Zakljuceno = 1 AND Storno = 0 AND DatumZaklj = @datum_inv_T), 0) " & vbLf & _
            "IF @VrstaSkladista = 'T' " & vbLf & _
            "BEGIN SET @id_inv = @id_inv_T SET @datum_inv = ISNULL(@datum_inv_T, '1900-01-01') END " & vbLf & _
            "ELSE " & vbLf & _
            "BEGIN SET @id_inv = @id_inv_U SET @datum_inv = ISNULL(@datum_inv_U, '1900-01-01') END " & vbLf & _
            KretanjaMT() & _
            "SELECT a.ID AS IDArtikla, " & vbLf & _
            "ISNULL(i.Kolicina, 0) + ISNULL(u.UkUlaz, 0) - ISNULL(u.UkIzlaz, 0) AS Saldo, " & vbLf & _
            "ISNULL(n.NC, ISNULL(i.NC, 0)) AS NC, ISNULL(u.UkUlaz, 0) AS UkUlaz, ISNULL(u.UkIzlaz, 0) AS UkIzlaz, " & vbLf & _
            "@id_inv_U AS id_inv_U, @datum_inv_U AS datum_inv_U, @id_inv_T AS id_inv_T, @datum_inv_T AS datum_inv_T, " & vbLf & _
            "LEFT(a.Naziv, 200) AS NazivArtikla, a.Vrsta, ISNULL(u.ProsUlNC, 0) AS ProsUlNC " & vbLf & _
            "FROM Artikli a " & vbLf & _
            "LEFT JOIN (SELECT IDArtikla, SUM(KolicinaPoslije) AS Kolicina, MAX(NC) AS NC FROM InventuraS WHERE ID = @id_inv GROUP BY IDArtikla) i ON i.IDArtikla = a.ID " & vbLf & _
            "LEFT JOIN (SELECT IDArtikla, SUM(Ulaz) AS UkUlaz, SUM(Izlaz + Prodano) AS UkIzlaz, " & vbLf & _
            "  CASE WHEN SUM(Ulaz) <> 0 THEN SUM(Ulaz * NC) / SUM(Ulaz) ELSE 0 END AS ProsUlNC " & vbLf & _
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
            "u.Primka, u.Otpis, u.Povrat, u.MSU, u.MSI, u.NBV, CASE WHEN u.NabavaKol <> 0 THEN u.NBV / u.NabavaKol ELSE 0 END AS NC, u.NabavaKol " & vbLf & _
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
    ''' The retail price in force per article of one MT at @dateEnd: the newest closed, not
    ''' cancelled calculation (VrstaDok 'Kalk', from its VrijediOd) or price change record
    ''' (ZapisnikG, VrstaDok 'Zap', from its Datum). The one-article form adds PDVID, Ambalaza and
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
            "FROM (SELECT d.*, ROW_NUMBER() OVER (PARTITION BY d.IDArtikla ORDER BY d.Datum DESC, d.Broj DESC) AS rb FROM ( " & vbLf & _
            "  SELECT s.IDArtikla, s.NC, s.MPC, s.PDV_ID AS PDVID, s.Ambalaza, g.Broj, g.Godina, 'Kalk' AS VrstaDok, ISNULL(g.VrijediOd, g.Datum) AS Datum " & vbLf & _
            "  FROM KalkulacijeG g INNER JOIN KalkulacijeS s ON g.ID = s.ID WHERE g.MT = @MT AND g.Zakljuceno = 1 AND g.Storno = 0 AND ISNULL(g.VrijediOd, g.Datum) <= @dateEnd " & vbLf & _
            "  UNION ALL SELECT s.IDArtikla, s.NC, s.NovaMPC, s.PDVID, s.Ambalaza, g.BrojZapisnika, g.Godina, 'Zap', g.Datum " & vbLf & _
            "  FROM ZapisnikG g INNER JOIN ZapisnikS s ON g.ID = s.IDZapisnika WHERE g.MT = @MT AND g.Zakljuceno = 1 AND g.Storno = 0 AND g.Datum <= @dateEnd " & vbLf & _
            "  ) d) z " & vbLf & _
            "INNER JOIN Artikli a ON a.ID = z.IDArtikla " & vbLf & _
            "LEFT JOIN (SELECT IDArtikla, MAX(EAN) AS EAN FROM EAN GROUP BY IDArtikla) e ON e.IDArtikla = a.ID " & vbLf & _
            "WHERE z.rb = 1"
        If jedanArtikl Then s &= " AND z.IDArtikla = @IDArtikla"
        s &= " " & vbLf & "ORDER BY a.ID " & vbLf & "END"
        Return s
    End Function

End Module
