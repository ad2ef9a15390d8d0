Imports DevExpress.XtraEditors

Partial Module modSmartPregledi

    ' The overviews for external bookkeeping (frmVanjskoKnjizenje). They read the closed receipts
    ' (MPRGlava, MPRStavke, MPRPorezi, MPRNorm) of the period. MT = 0 takes every cost centre and
    ' kasa = 0 every register, as in the other overviews of this module. A line is retail (TRG)
    ' when its article kind is 9 or 96 and catering (UGO) otherwise; food and drink follow
    ' Artikli.Hrana of the article sold. A receipt paid by representation is one without a payment
    ' whose kind (VrstePlacanja.Vrsta) is other than 2, as in Pregled_pp. BezRepke leaves such
    ' receipts out of the taxes, the net, the discounts, the packaging and the tax-exempt sales.

    Private Const vkTRG As String = "MPRStavke.Vrsta IN (9, 96)"

    ''' <summary>
    ''' The receipts of the period for MT and kasa (@p0 MT, @p1 kasa, @p2 from, @p3 to), and with
    ''' BezR only those with a payment other than representation.
    ''' </summary>
    Private Function vkRacuni(ByVal BezR As Boolean) As String
        Return "MPRGlava.Datum BETWEEN @p2 AND @p3 AND (@p0 = 0 OR MPRGlava.MT = @p0) AND (@p1 = 0 OR MPRGlava.Kasa = @p1)" & _
               If(BezR, " AND MPRGlava.ID IN (SELECT MPRPlacanja.ID FROM MPRPlacanja INNER JOIN VrstePlacanja ON MPRPlacanja.IDPlacanja = VrstePlacanja.ID WHERE VrstePlacanja.Vrsta <> 2)", "")
    End Function

    Private Function vkUpit(ByVal SQL As String, ByVal MT As Long, ByVal kasa As Integer, ByVal datum_od As Date, ByVal datum_do As Date) As DataTable
        Return SelectResultPar(SQL, MT, kasa, datum_od.Date, datum_do.Date.AddDays(1).AddSeconds(-1))
    End Function

    Private Function vkIznos(ByVal dt As DataTable, ByVal Kolona As String) As Decimal
        If dt Is Nothing OrElse dt.Rows.Count = 0 OrElse IsDBNull(dt.Rows(0)(Kolona)) Then Return 0
        Return CDec(dt.Rows(0)(Kolona))
    End Function

    ''' <summary>
    ''' One row of totals, catering (Ugo) and retail (Trg): gross sales with and without
    ''' representation (UkBtto*, UkBtto*BezR), tax-exempt sales (UkBezPoreza*), net sales, that is
    ''' gross less taxes and packaging (UkNto*), discounts (UkPopust*), packaging (UkAmbalaza*), and
    ''' the purchase value of the goods sold (UkNV*: catering from the normatives, split into drink
    ''' and food, retail from the line's purchase price), also without representation (*BezR).
    ''' </summary>
    Function Pregled_vk_main(ByVal MT As Long, ByVal kasa As Integer, ByVal BezRepke As Boolean, ByVal datum_od As Date, ByVal datum_do As Date) As DataTable
        Dim rez As New DataTable("vk_main")
        Dim Kolone() As String = {"UkBttoUgo", "UkBttoTrg", "UkBttoUgoBezR", "UkBttoTrgBezR", "UkBezPorezaUgo", "UkBezPorezaTrg", "UkNtoUgo", "UkNtoTrg", _
                                  "UkPopustUgo", "UkPopustTrg", "UkAmbalazaUgo", "UkAmbalazaTrg", "UkNVUgo", "UkNVTrg", "UkNVUgoPice", "UkNVUgohrana", _
                                  "UkNVUgoPiceBezR", "UkNVUgohranaBezR", "UkNVTrgBezR"}
        For Each k As String In Kolone
            rez.Columns.Add(k, GetType(Decimal))
        Next
        Dim red As DataRow = rez.NewRow
        For Each k As String In Kolone
            red(k) = 0D
        Next

        Try
            Const Bruto As String = "MPRStavke.Kolicina * MPRStavke.MPC * (1 - MPRStavke.Popust / 100) * (1 - MPRGlava.Popust / 100)"
            Dim dt As DataTable

            For Each BezR As Boolean In New Boolean() {False, True}
                dt = vkUpit("SELECT SUM(CASE WHEN " & vkTRG & " THEN 0 ELSE " & Bruto & " END) AS Ugo, SUM(CASE WHEN " & vkTRG & " THEN " & Bruto & " ELSE 0 END) AS Trg, " & _
                            "SUM(CASE WHEN " & vkTRG & " THEN MPRStavke.Kolicina * MPRStavke.NC ELSE 0 END) AS NVTrg " & _
                            "FROM MPRGlava INNER JOIN MPRStavke ON MPRGlava.ID = MPRStavke.ID WHERE " & vkRacuni(BezR), MT, kasa, datum_od, datum_do)
                red(If(BezR, "UkBttoUgoBezR", "UkBttoUgo")) = vkIznos(dt, "Ugo")
                red(If(BezR, "UkBttoTrgBezR", "UkBttoTrg")) = vkIznos(dt, "Trg")
                red(If(BezR, "UkNVTrgBezR", "UkNVTrg")) = vkIznos(dt, "NVTrg")

                dt = vkUpit("SELECT SUM(CASE WHEN Artikli.Hrana = 1 THEN 0 ELSE MPRNorm.Kolicina * MPRNorm.Normativ * MPRNorm.NC END) AS Pice, " & _
                            "SUM(CASE WHEN Artikli.Hrana = 1 THEN MPRNorm.Kolicina * MPRNorm.Normativ * MPRNorm.NC ELSE 0 END) AS Hrana " & _
                            "FROM MPRGlava INNER JOIN MPRNorm ON MPRGlava.ID = MPRNorm.ID LEFT JOIN Artikli ON Artikli.ID = MPRNorm.IDArtikla WHERE " & vkRacuni(BezR), MT, kasa, datum_od, datum_do)
                red(If(BezR, "UkNVUgoPiceBezR", "UkNVUgoPice")) = vkIznos(dt, "Pice")
                red(If(BezR, "UkNVUgohranaBezR", "UkNVUgohrana")) = vkIznos(dt, "Hrana")
            Next
            red("UkNVUgo") = red("UkNVUgoPice") + red("UkNVUgohrana")

            dt = vkUpit("SELECT SUM(CASE WHEN " & vkTRG & " THEN 0 ELSE " & Bruto & " END) AS BrutoUgo, SUM(CASE WHEN " & vkTRG & " THEN " & Bruto & " ELSE 0 END) AS BrutoTrg, " & _
                        "SUM(CASE WHEN " & vkTRG & " OR MPRGlava.BezPoreza = 0 THEN 0 ELSE " & Bruto & " END) AS BezPorUgo, SUM(CASE WHEN " & vkTRG & " AND MPRGlava.BezPoreza = 1 THEN " & Bruto & " ELSE 0 END) AS BezPorTrg, " & _
                        "SUM(CASE WHEN " & vkTRG & " THEN 0 ELSE MPRStavke.Kolicina * MPRStavke.MPC - " & Bruto & " END) AS PopUgo, SUM(CASE WHEN " & vkTRG & " THEN MPRStavke.Kolicina * MPRStavke.MPC - " & Bruto & " ELSE 0 END) AS PopTrg, " & _
                        "SUM(CASE WHEN " & vkTRG & " THEN 0 ELSE MPRStavke.Kolicina * MPRStavke.Ambalaza END) AS AmbUgo, SUM(CASE WHEN " & vkTRG & " THEN MPRStavke.Kolicina * MPRStavke.Ambalaza ELSE 0 END) AS AmbTrg " & _
                        "FROM MPRGlava INNER JOIN MPRStavke ON MPRGlava.ID = MPRStavke.ID WHERE " & vkRacuni(BezRepke), MT, kasa, datum_od, datum_do)
            red("UkBezPorezaUgo") = vkIznos(dt, "BezPorUgo")
            red("UkBezPorezaTrg") = vkIznos(dt, "BezPorTrg")
            red("UkPopustUgo") = vkIznos(dt, "PopUgo")
            red("UkPopustTrg") = vkIznos(dt, "PopTrg")
            red("UkAmbalazaUgo") = vkIznos(dt, "AmbUgo")
            red("UkAmbalazaTrg") = vkIznos(dt, "AmbTrg")
            Dim BrutoUgo As Decimal = vkIznos(dt, "BrutoUgo")
            Dim BrutoTrg As Decimal = vkIznos(dt, "BrutoTrg")

            dt = vkUpit("SELECT SUM(CASE WHEN " & vkTRG & " THEN 0 ELSE MPRPorezi.IznosPoreza END) AS PorUgo, SUM(CASE WHEN " & vkTRG & " THEN MPRPorezi.IznosPoreza ELSE 0 END) AS PorTrg " & _
                        "FROM MPRGlava INNER JOIN MPRStavke ON MPRGlava.ID = MPRStavke.ID INNER JOIN MPRPorezi ON MPRPorezi.ID = MPRStavke.ID AND MPRPorezi.BrStavke = MPRStavke.BrStavke " & _
                        "WHERE " & vkRacuni(BezRepke), MT, kasa, datum_od, datum_do)
            red("UkNtoUgo") = BrutoUgo - vkIznos(dt, "PorUgo") - red("UkAmbalazaUgo")
            red("UkNtoTrg") = BrutoTrg - vkIznos(dt, "PorTrg") - red("UkAmbalazaTrg")

        Catch ex As Exception
            XtraMessageBox.Show(ex.Message, ml_string(6512, "PREGLED REALIZACIJE ZA VANJSKO KNJIŽENJE"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

        rez.Rows.Add(red)
        Return rez
    End Function

    ''' <summary>
    ''' The consumption taxes (MPRPorezi kind 1) of the period, one row per tax and rate: Naziv,
    ''' StopaPP, OsnovicaPP and IznosPP.
    ''' </summary>
    Function Pregled_vk_pp(ByVal MT As Long, ByVal kasa As Integer, ByVal BezRepke As Boolean, ByVal datum_od As Date, ByVal datum_do As Date) As DataTable
        Dim dt As DataTable = vkUpit("SELECT PoreziPP.Naziv, MPRPorezi.Stopa AS StopaPP, SUM(MPRPorezi.Osnovica) AS OsnovicaPP, SUM(MPRPorezi.IznosPoreza) AS IznosPP " & _
                                     "FROM MPRGlava INNER JOIN MPRPorezi ON MPRGlava.ID = MPRPorezi.ID LEFT JOIN PoreziPP ON PoreziPP.ID = MPRPorezi.PorezID " & _
                                     "WHERE MPRPorezi.VrstaPoreza = 1 AND " & vkRacuni(BezRepke) & " GROUP BY PoreziPP.Naziv, MPRPorezi.Stopa ORDER BY MPRPorezi.Stopa", MT, kasa, datum_od, datum_do)
        If dt Is Nothing Then XtraMessageBox.Show(ml_string(6316, "Greška kod prikaza poreza na potrošnju "), ml_string(6512, "PREGLED REALIZACIJE ZA VANJSKO KNJIŽENJE"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        Return dt
    End Function

    ''' <summary>
    ''' The VAT (MPRPorezi kind 0) of the period, one row per rate: base and tax of catering
    ''' (OsnovicaUgo, PorezUgo), of retail (OsnovicaTrg, PorezTrg) and in all (OsnovicaUk, PorezUk).
    ''' </summary>
    Function Pregled_vk_pdv(ByVal MT As Long, ByVal kasa As Integer, ByVal BezRepke As Boolean, ByVal datum_od As Date, ByVal datum_do As Date) As DataTable
        Return vkPDV("SUM(CASE WHEN " & vkTRG & " THEN 0 ELSE MPRPorezi.Osnovica END) AS OsnovicaUgo, SUM(CASE WHEN " & vkTRG & " THEN 0 ELSE MPRPorezi.IznosPoreza END) AS PorezUgo, ", _
                     BezRepke, MT, kasa, datum_od, datum_do)
    End Function

    ''' <summary>
    ''' As Pregled_vk_pdv, with catering split into food (OsnovicaUgoH, PorezUgoH) and drink
    ''' (OsnovicaUgoP, PorezUgoP).
    ''' </summary>
    Function Pregled_vk_pdv_HP(ByVal MT As Long, ByVal kasa As Integer, ByVal BezRepke As Boolean, ByVal datum_od As Date, ByVal datum_do As Date) As DataTable
        Return vkPDV("SUM(CASE WHEN " & vkTRG & " OR Artikli.Hrana = 0 THEN 0 ELSE MPRPorezi.Osnovica END) AS OsnovicaUgoH, SUM(CASE WHEN " & vkTRG & " OR Artikli.Hrana = 0 THEN 0 ELSE MPRPorezi.IznosPoreza END) AS PorezUgoH, " & _
                     "SUM(CASE WHEN " & vkTRG & " OR Artikli.Hrana = 1 THEN 0 ELSE MPRPorezi.Osnovica END) AS OsnovicaUgoP, SUM(CASE WHEN " & vkTRG & " OR Artikli.Hrana = 1 THEN 0 ELSE MPRPorezi.IznosPoreza END) AS PorezUgoP, ", _
                     BezRepke, MT, kasa, datum_od, datum_do)
    End Function

    Private Function vkPDV(ByVal KoloneUgo As String, ByVal BezRepke As Boolean, ByVal MT As Long, ByVal kasa As Integer, ByVal datum_od As Date, ByVal datum_do As Date) As DataTable
        Dim dt As DataTable = vkUpit("SELECT MPRPorezi.Stopa, " & KoloneUgo & _
                                     "SUM(CASE WHEN " & vkTRG & " THEN MPRPorezi.Osnovica ELSE 0 END) AS OsnovicaTrg, SUM(CASE WHEN " & vkTRG & " THEN MPRPorezi.IznosPoreza ELSE 0 END) AS PorezTrg, " & _
                                     "SUM(MPRPorezi.Osnovica) AS OsnovicaUk, SUM(MPRPorezi.IznosPoreza) AS PorezUk " & _
                                     "FROM MPRGlava INNER JOIN MPRStavke ON MPRGlava.ID = MPRStavke.ID " & _
                                     "INNER JOIN MPRPorezi ON MPRPorezi.ID = MPRStavke.ID AND MPRPorezi.BrStavke = MPRStavke.BrStavke " & _
                                     "LEFT JOIN Artikli ON Artikli.ID = MPRStavke.IDArtikla " & _
                                     "WHERE MPRPorezi.VrstaPoreza = 0 AND " & vkRacuni(BezRepke) & " GROUP BY MPRPorezi.Stopa ORDER BY MPRPorezi.Stopa", MT, kasa, datum_od, datum_do)
        If dt Is Nothing Then XtraMessageBox.Show(ml_string(3811, "GREŠKA !"), ml_string(6512, "PREGLED REALIZACIJE ZA VANJSKO KNJIŽENJE"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        Return dt
    End Function

End Module
