' Builds cash-register settlement overviews and a consumption-tax summary as in-memory DataTables
' from receipt headers, item lines, tax rows and payment rows. Both settlement functions first run
' one totals query that yields one row per day, or one row per Z closing (per closing and day in
' the _anal variant). For each such row they then run a fixed series of aggregate queries and copy
' the results into a shared set of Decimal columns. Pregled_pp first lists the location, tax and
' rate combinations found in the range, then runs one totals query per combination. The functions
' keep no state between calls; every table and query string is local, and on an error the partly
' filled table is returned after a message box.
Imports DevExpress.XtraEditors
''' <summary>
''' The functions are module-level, so callers reach them without an instance, and each call starts
''' from freshly built local tables.
''' </summary>
Module modSmartPregledi

    ''' <summary>
    ''' Builds the settlement overview for one location MT over datum_od to datum_do. With kasa = 0
    ''' there is one row per calendar day across all registers. Any other kasa gives one row per Z
    ''' closing of that register. repka = True counts every receipt. repka = False counts only
    ''' receipts with at least one payment whose Vrsta is not 2. Errors are shown in a message box
    ''' and never thrown, and the table is returned with the rows filled so far.
    ''' </summary>
    Function pregled_obracuna_blagajne(ByVal MT As Long, ByVal kasa As Integer, ByVal repka As Boolean, ByVal datum_od As Date, ByVal datum_do As Date) As DataTable
        ' stkomanda is reused for every per-row query. It is fully reassigned before each
        ' SelectResult call, so no text from an earlier query carries into the next.
        Dim stkomanda As String
        ' dtw drives the whole loop. Its Dat, Izn and Godina columns, plus Z in per-closing mode,
        ' feed both the output row and the WHERE clauses of all later queries for that row.
        Dim dtw As DataTable 'drži rezultate upita
        ' dtporezi is overwritten by each base and tax query in turn. Each result must be copied
        ' into the row before the next query replaces it.
        Dim dtporezi As DataTable 'drzi rezultate upita
        ' dtporezi_bez holds two different one-row results per output row: first the Iznos sum of
        ' tax-exempt items, then the IznPor sum of their tax.
        Dim dtporezi_bez As DataTable 'drzi rezultate upita
        ' virmani receives the one-row bank-transfer sum for the current row.
        Dim virmani As DataTable 'drzi rezultate upita
        ' Virm is the Decimal through which the bank-transfer sum passes before it is written into
        ' the Virman column.
        Dim Virm As Decimal

        ' A caller may pass -1 for all registers. It is turned into 0 before any query is built,
        ' so it takes exactly the same per-day, all-register path as 0.
        Dim kasa_break As Boolean = (kasa = -1)
        If kasa_break = True Then kasa = 0

        stkomanda = ""

        ' All four tables get a definite value before the Try. Each one is assigned by
        ' SelectResult inside the loop before it is read.
        dtw = Nothing
        dtporezi = Nothing
        dtporezi_bez = Nothing
        virmani = Nothing
        Try
            ' Lets the form repaint before the blocking queries below. An exception from it is
            ' swallowed so it can never stop the overview.
            System.Windows.Forms.Application.DoEvents()
        Catch ex As Exception
        End Try

        ' Result schema. Every decimal column is given a number for each row, never DBNull. This
        ' is so column sums in the caller work over all rows.
        Dim pregled_obracuna As New DataTable 'prazna tabela u koju uzimamo podatke iz selecta

        'definiranje kolona
        Dim Kolona1 As DataColumn = New DataColumn("Z", GetType(Int64))
        ' Datum receives dtw.Dat. In per-day mode that is the day itself. In per-closing mode it
        ' is the earliest day of the closing that falls within datum_od to datum_do.
        Dim Kolona11 As DataColumn = New DataColumn("Datum", GetType(Date))
        ' Columns come in base and tax pairs. OsnX holds the summed Osnovica and the matching
        ' column without Osn holds the summed IznosPoreza of the selected MprPorezi rows.
        Dim Kolona12 As DataColumn = New DataColumn("OsnPDV0", GetType(Decimal))
        Dim Kolona13 As DataColumn = New DataColumn("PDV0", GetType(Decimal))
        Dim Kolona14 As DataColumn = New DataColumn("OsnPP0", GetType(Decimal))
        Dim Kolona15 As DataColumn = New DataColumn("PP0", GetType(Decimal))

        Dim Kolona16 As DataColumn = New DataColumn("OsnPDV", GetType(Decimal))
        Dim Kolona17 As DataColumn = New DataColumn("PDV", GetType(Decimal))
        Dim Kolona18 As DataColumn = New DataColumn("OsnPP", GetType(Decimal))
        Dim Kolona2 As DataColumn = New DataColumn("PP", GetType(Decimal))
        ' Iznos is the gross takings from dtw.Izn, recomputed from kolicina, mpc and both
        ' discounts. BezPoreza, by contrast, starts from the stored MprStavke.Iznos of each item.
        Dim Kolona3 As DataColumn = New DataColumn("Iznos", GetType(Decimal))

        Dim Kolona4 As DataColumn = New DataColumn("OsnPDV23", GetType(Decimal))
        Dim Kolona5 As DataColumn = New DataColumn("PDV23", GetType(Decimal))
        ' BezPoreza and Virman are computed by their own queries and are not subtracted from or
        ' added to Iznos. Each stands as a separate figure in the row.
        Dim Kolona6 As DataColumn = New DataColumn("BezPoreza", GetType(Decimal))
        Dim Kolona7 As DataColumn = New DataColumn("Virman", GetType(Decimal))

        ' The loop fills these rate columns in a different order from the one in which they are
        ' added here. This does not matter, because every assignment is made by column name.
        Dim Kolona8 As DataColumn = New DataColumn("OsnPDV10", GetType(Decimal))
        Dim Kolona9 As DataColumn = New DataColumn("PDV10", GetType(Decimal))
        Dim Kolona20 As DataColumn = New DataColumn("OsnPDV25", GetType(Decimal))
        Dim Kolona21 As DataColumn = New DataColumn("PDV25", GetType(Decimal))

        Dim Kolona22 As DataColumn = New DataColumn("OsnPDV5", GetType(Decimal))
        Dim Kolona23 As DataColumn = New DataColumn("PDV5", GetType(Decimal))
        Dim Kolona24 As DataColumn = New DataColumn("OsnPDV13", GetType(Decimal))
        Dim Kolona25 As DataColumn = New DataColumn("PDV13", GetType(Decimal))

        'dodavanje kolona tabeli
        pregled_obracuna.Columns.Add(Kolona1)
        ' Z and Datum come first, followed by base and tax pairs. Callers read the columns by
        ' name, and both overview functions build the same names and types.
        pregled_obracuna.Columns.Add(Kolona11)
        'sve nule dodajem i 0 jer je u listi SUM
        pregled_obracuna.Columns.Add(Kolona12)
        ' The Add order fixes each column's ordinal position in the table, which is what any
        ' consumer reading by index would see.
        pregled_obracuna.Columns.Add(Kolona13)
        pregled_obracuna.Columns.Add(Kolona14)
        pregled_obracuna.Columns.Add(Kolona15)

        pregled_obracuna.Columns.Add(Kolona16)
        pregled_obracuna.Columns.Add(Kolona17)
        pregled_obracuna.Columns.Add(Kolona18)
        pregled_obracuna.Columns.Add(Kolona2)
        pregled_obracuna.Columns.Add(Kolona3)
        pregled_obracuna.Columns.Add(Kolona4)
        pregled_obracuna.Columns.Add(Kolona5)
        pregled_obracuna.Columns.Add(Kolona6)
        pregled_obracuna.Columns.Add(Kolona7)
        pregled_obracuna.Columns.Add(Kolona8)
        pregled_obracuna.Columns.Add(Kolona9)
        pregled_obracuna.Columns.Add(Kolona20)
        pregled_obracuna.Columns.Add(Kolona21)

        pregled_obracuna.Columns.Add(Kolona22)
        pregled_obracuna.Columns.Add(Kolona23)
        pregled_obracuna.Columns.Add(Kolona24)
        pregled_obracuna.Columns.Add(Kolona25)

        ' One Try covers everything from the first query to the last row. A failing query
        ' therefore ends the whole loop, not just the current row.
        Try
            ' repka decides whether receipts paid with payment Vrsta 2 are excluded. It does so in
            ' this query and in every per-row tax query, but not in the bank-transfer query.
            If repka = True Then
                ' kasa also sets the shape of dtw. Per-day rows carry Dat, Izn and Godina, and
                ' per-closing rows add Z, which the loop reads only when kasa is not 0. As an
                ' example of the date truncation, a receipt at 18:00 has a float fraction of 0.75.
                ' FLOOR removes it, and the cast back gives that day at 00:00.
                If kasa = 0 Then
                    ' The nested CAST and FLOOR drop the time of day from a SQL Server datetime,
                    ' so all receipts of one calendar day fall into one group. Each line counts as
                    ' quantity × price × (1 − line discount %) × (1 − receipt discount %). For
                    ' example, 2 × 50.00 with 10 % and 5 % gives 100.00 × 0.90 × 0.95 = 85.50. The
                    ' range starts at midnight of datum_od and ends at 23:59:59 of datum_do, so
                    ' the last day counts in full.
                    dtw = SelectResult(" select CAST(FLOOR(CAST(MprGlava.Datum AS FLOAT )) AS DATETIME) as Dat, sum(MprStavke.kolicina*MprStavke.mpc *(1-MprStavke.Popust/100) * (1-MprGlava.Popust/100)) as Izn, Godina from MprGlava Inner join MprStavke on MprGlava.ID=MprStavke.ID " & _
                    " where MprGlava.MT=" & MT & " and MprGlava.Datum between '" & Format(datum_od, "yyyy-MM-dd") & "' and '" & Format(datum_do, "yyyy-MM-dd 23:59:59") & "'" & _
                    " Group by CAST(FLOOR(CAST(MprGlava.Datum AS FLOAT )) AS DATETIME), Godina order by CAST(FLOOR(CAST(MprGlava.Datum AS FLOAT )) AS DATETIME)", Nothing, True)
                Else
                    ' Per-closing mode groups by Z and Godina, takes the first day of the closing
                    ' as Dat, and is ordered by Z. Later queries identify the closing by the pair
                    ' Z and Godina together, never by Z alone.
                    dtw = SelectResult(" select Z,MIN(CAST(FLOOR(CAST(MprGlava.Datum AS FLOAT )) AS DATETIME)) as Dat, sum(MprStavke.kolicina*MprStavke.mpc *(1-MprStavke.Popust/100) * (1-MprGlava.Popust/100)) as Izn, Godina from MprGlava Inner join MprStavke on MprGlava.ID=MprStavke.ID " & _
                    " where MprGlava.MT=" & MT & " and MprGlava.Kasa=" & kasa & " and MprGlava.Datum between '" & Format(datum_od, "yyyy-MM-dd") & "' and '" & Format(datum_do, "yyyy-MM-dd 23:59:59") & "'" & _
                    " Group by MprGlava.Z, Godina order by MprGlava.Z ", Nothing, True)
                End If

            Else
                ' The same totals as above, restricted to receipts with a payment whose Vrsta is
                ' not 2.
                If kasa = 0 Then
                    ' The inner select returns one row per receipt that has at least one payment
                    ' whose VrstePlacanja.Vrsta is not 2. It groups by the receipt ID so that a
                    ' receipt with two or more payment rows joins to its items only once.
                    ' Otherwise its lines would be summed once per payment.
                    dtw = SelectResult("SELECT x.Dat, sum(MprStavke.kolicina*MprStavke.mpc *(1-MprStavke.Popust/100) * (1-x.Popust/100)) as Izn, x.Godina FROM MprStavke" & _
                   " INNER JOIN (select MPRGlava.id ,CAST(FLOOR(CAST(MprGlava.Datum AS FLOAT )) AS DATETIME) as Dat, MPRGlava.Godina, MprGlava.Popust " & _
                   " from MPRGlava inner join MPRPlacanja on MPRGlava.ID=MPRPlacanja.ID " & _
                   " inner join VrstePlacanja on MPRPlacanja.IDPlacanja=VrstePlacanja.ID" & _
                   " where(VrstePlacanja.Vrsta <> 2 and MPRGlava.Datum BETWEEN '" & Format(datum_od, "yyyy-MM-dd") & "' and '" & Format(datum_do, "yyyy-MM-dd 23:59:59") & "' and MPRGlava.MT=" & MT & ")" & _
                    " group by MPRGlava.ID,MPRGlava.Datum,MPRGlava.Godina, MprGlava.Popust ) X" & _
                    " on MprStavke.ID=X.ID group by x.Dat, x.Godina order by x.Dat", Nothing, True)
                Else
                    ' The per-closing counterpart: Z passes through the inner select so the outer
                    ' query can group and order by it.
                    dtw = SelectResult("SELECT x.Z, MIN(x.Dat) as Dat, sum(MprStavke.kolicina*MprStavke.mpc *(1-MprStavke.Popust/100) * (1-x.Popust/100)) as Izn, x.Godina FROM MprStavke" & _
                    " INNER JOIN (select MPRGlava.id, MPRGlava.Z,CAST(FLOOR(CAST(MprGlava.Datum AS FLOAT )) AS DATETIME) as Dat, MPRGlava.Godina, MprGlava.Popust " & _
                    " from MPRGlava inner join MPRPlacanja on MPRGlava.ID=MPRPlacanja.ID " & _
                    " inner join VrstePlacanja on MPRPlacanja.IDPlacanja=VrstePlacanja.ID" & _
                    " where(VrstePlacanja.Vrsta <> 2 and MPRGlava.Datum BETWEEN '" & Format(datum_od, "yyyy-MM-dd") & "' and '" & Format(datum_do, "yyyy-MM-dd 23:59:59") & "' and MPRGlava.MT=" & MT & " and MprGlava.Kasa=" & kasa & ")" & _
                    " group by MPRGlava.ID,MPRGlava.Z,MPRGlava.Datum,MPRGlava.Godina, MprGlava.Popust ) X" & _
                    " on MprStavke.ID=X.ID group by x.Z, x.Godina order by x.Z", Nothing, True)
                End If

            End If

            ' Each dtw row becomes one output row and triggers eleven further queries: tax-exempt
            ' takings, the tax on them, seven VAT rates, consumption tax and bank transfers.
            ' Per-day rows select receipts by that day's bounds. Per-closing rows select by Kasa,
            ' Z and Godina and ignore the date.
            For i = 0 To dtw.Rows.Count - 1
                ' NewRow only creates a row with this table's schema. It does not join the table
                ' until Rows.Add at the end of the iteration.
                Dim red As DataRow = pregled_obracuna.NewRow
                ' The per-day query returns no Z column, so a fixed 0 fills the Int64 column.
                If kasa = 0 Then
                    red.Item("Z") = 0
                Else
                    ' Z is taken from dtw as returned. In per-closing mode the same value is also
                    ' concatenated into every later WHERE clause for this row.
                    red.Item("Z") = dtw.Rows(i)("Z")
                End If

                ' Dat is already truncated to midnight, so Datum never carries a time of day.
                red.Item("Datum") = dtw.Rows(i)("Dat")
                ' Unlike the tax columns, Iznos is copied as returned from dtw without an IsDBNull
                ' test.
                red.Item("Iznos") = dtw.Rows(i)("Izn")

                ' Tax-exempt takings: the sum of item Iznos on receipts flagged BezPoreza = 1.
                ' When repka is False, the same Vrsta <> 2 condition is added.
                If repka = True Then
                    ' This sum uses the stored MprStavke.Iznos of each item line. The row's Iznos
                    ' is instead recomputed from kolicina, mpc and both discount percentages.
                    If kasa = 0 Then
                        ' The bounds are midnight and 23:59:59 of the row's day. The day comes
                        ' from Dat, which already has no time part.
                        stkomanda = " SELECT sum(MPRStavke.Iznos) as Iznos " & _
                   " FROM MprStavke INNER JOIN  MPRGlava on MPRGlava.ID = MPRStavke.ID where " & _
                   " MPRGlava.BezPoreza=1 " & _
                   " and MPRGlava.MT=" & MT & " and MPRGlava.Datum BETWEEN '" & Format(Convert.ToDateTime(dtw.Rows(i)("Dat")), "yyyy-MM-dd") & "' and '" & Format(Convert.ToDateTime(dtw.Rows(i)("Dat")), "yyyy-MM-dd 23:59:59") & "'"
                    Else
                        ' Per-closing variant. No date condition is used, so every receipt of that
                        ' Kasa, Z and Godina counts.
                        stkomanda = " SELECT sum(MPRStavke.Iznos) as Iznos " & _
                       " FROM MprStavke INNER JOIN  MPRGlava on MPRGlava.ID = MPRStavke.ID where " & _
                       " MPRGlava.BezPoreza=1 " & _
                       " and MPRGlava.MT=" & MT & " and MprGlava.Kasa=" & kasa & " and Z=" & dtw.Rows(i)("Z") & " and Godina=" & dtw.Rows(i)("Godina")
                    End If
                    ' The single column of this result is named Iznos, and it is read right after
                    ' the If block.
                    dtporezi_bez = SelectResult(stkomanda, Nothing, True)
                Else
                    ' With repka False the payment condition is an IN over all MprPlacanja rows
                    ' whose payment kind is not Vrsta 2. That subquery has no date bound of its
                    ' own; the outer WHERE limits receipts to the location and to the day or
                    ' closing.
                    If kasa = 0 Then
                        ' A receipt paid partly with Vrsta 2 and partly with another kind still
                        ' has all its tax-exempt items counted. One qualifying payment row is
                        ' enough to put its ID in the IN list.
                        stkomanda = " SELECT sum(MPRStavke.Iznos) as Iznos " & _
                    " FROM MprStavke INNER JOIN  MPRGlava on MPRGlava.ID = MPRStavke.ID " & _
                    " where MPRGlava.ID in (select MprPlacanja.ID from MprPlacanja" & _
                    " INNER JOIN VrstePlacanja on MprPlacanja.IDPlacanja=VrstePlacanja.ID " & _
                    " where VrstePlacanja.Vrsta <> 2) " & _
                    " and MPRGlava.BezPoreza=1 " & _
                    " and MPRGlava.MT=" & MT & " and MPRGlava.Datum BETWEEN '" & Format(Convert.ToDateTime(dtw.Rows(i)("Dat")), "yyyy-MM-dd") & "' and '" & Format(Convert.ToDateTime(dtw.Rows(i)("Dat")), "yyyy-MM-dd 23:59:59") & "'"
                    Else
                        stkomanda = " SELECT sum(MPRStavke.Iznos) as Iznos " & _
                    " FROM MprStavke INNER JOIN  MPRGlava on MPRGlava.ID = MPRStavke.ID " & _
                    " where MPRGlava.ID in (select MprPlacanja.ID from MprPlacanja" & _
                    " INNER JOIN VrstePlacanja on MprPlacanja.IDPlacanja=VrstePlacanja.ID " & _
                    " where VrstePlacanja.Vrsta <> 2) " & _
                    " and MPRGlava.BezPoreza=1 " & _
                    " and MPRGlava.MT=" & MT & " and MprGlava.Kasa=" & kasa & " and Z=" & dtw.Rows(i)("Z") & " and Godina=" & dtw.Rows(i)("Godina")
                    End If
                    dtporezi_bez = SelectResult(stkomanda, Nothing, True)
                End If


                ' BezP keeps the gross tax-exempt amount. It has to be captured here because
                ' dtporezi_bez is replaced by the tax query below, before the net value is
                ' computed.
                Dim BezP As Decimal = 0
                ' A SUM with no GROUP BY always returns exactly one row, and its value is NULL
                ' when nothing matches. So Rows(0) is always there, and NULL is read as zero.
                If IsDBNull(dtporezi_bez.Rows(0)("Iznos")) = True Then
                    BezP = 0
                Else
                    ' Assigning the database value to a Decimal converts it implicitly. Any
                    ' non-NULL sum is used as returned.
                    BezP = dtporezi_bez.Rows(0)("Iznos")
                End If

                ' Tax recorded on the items of BezPoreza receipts. Joining MprStavke on both ID
                ' and BrStavke keeps only tax rows that belong to an existing item line of the
                ' receipt.
                If repka = True Then
                    ' This tax query has no VrstaPoreza or Stopa condition. Every tax row on a
                    ' BezPoreza receipt item is subtracted, whatever its kind or rate.
                    If kasa = 0 Then
                        stkomanda = " SELECT sum(MPRPorezi.IznosPoreza) as IznPor" & _
                            " FROM MprPorezi INNER JOIN MPRGlava on " & _
                            " MPRGlava.ID = MprPorezi.ID inner join mprstavke on mprstavke.id = MprPorezi.id and mprstavke.brstavke = mprporezi.brstavke " & _
                            " where mprglava.MT =" & MT & _
                            " and MPRGlava.Datum BETWEEN '" & Format(Convert.ToDateTime(dtw.Rows(i)("Dat")), "yyyy-MM-dd") & "' and '" & Format(Convert.ToDateTime(dtw.Rows(i)("Dat")), "yyyy-MM-dd 23:59:59") & "' And MPRGlava.BezPoreza = 1"
                    Else
                        stkomanda = " SELECT sum(MPRPorezi.IznosPoreza) as IznPor" & _
                              " FROM MprPorezi INNER JOIN MPRGlava on " & _
                              " MPRGlava.ID = MprPorezi.ID inner join mprstavke on mprstavke.id = MprPorezi.id and mprstavke.brstavke = mprporezi.brstavke " & _
                              " where mprglava.MT =" & MT & " and MprGlava.Kasa=" & kasa & " and Z=" & dtw.Rows(i)("Z") & " and Godina=" & dtw.Rows(i)("Godina") & " And MPRGlava.BezPoreza = 1"
                    End If
                    ' From here on, dtporezi_bez holds IznPor in place of Iznos. Reading Iznos
                    ' from it after this point would fail, because the table no longer has that
                    ' column.
                    dtporezi_bez = SelectResult(stkomanda, Nothing, True)
                Else
                    ' The repka False tax query uses the same payment IN condition as the gross
                    ' query above. For a given row, gross and tax therefore cover the same set of
                    ' receipts.
                    If kasa = 0 Then
                        stkomanda = " SELECT sum(MPRPorezi.IznosPoreza) as IznPor" & _
                        " FROM MprPorezi INNER JOIN MPRGlava on " & _
                        " MPRGlava.ID = MprPorezi.ID inner join mprstavke on mprstavke.id = MprPorezi.id and mprstavke.brstavke = mprporezi.brstavke " & _
                        " where MPRGlava.ID in (select MprPlacanja.ID from MprPlacanja" & _
                        " INNER JOIN VrstePlacanja on MprPlacanja.IDPlacanja=VrstePlacanja.ID " & _
                        " where VrstePlacanja.Vrsta <> 2) " & _
                        " and mprglava.MT =" & MT & _
                        " and MPRGlava.Datum BETWEEN '" & Format(Convert.ToDateTime(dtw.Rows(i)("Dat")), "yyyy-MM-dd") & "' and '" & Format(Convert.ToDateTime(dtw.Rows(i)("Dat")), "yyyy-MM-dd 23:59:59") & "' And MPRGlava.BezPoreza = 1"
                    Else
                        stkomanda = " SELECT sum(MPRPorezi.IznosPoreza) as IznPor" & _
                              " FROM MprPorezi INNER JOIN MPRGlava on " & _
                              " MPRGlava.ID = MprPorezi.ID inner join mprstavke on mprstavke.id = MprPorezi.id and mprstavke.brstavke = mprporezi.brstavke " & _
                              " where MPRGlava.ID in (select MprPlacanja.ID from MprPlacanja" & _
                              " INNER JOIN VrstePlacanja on MprPlacanja.IDPlacanja=VrstePlacanja.ID " & _
                              " where VrstePlacanja.Vrsta <> 2) " & _
                              " and mprglava.MT =" & MT & " and MprGlava.Kasa=" & kasa & " and Z=" & dtw.Rows(i)("Z") & " and Godina=" & dtw.Rows(i)("Godina") & " And MPRGlava.BezPoreza = 1"
                    End If
                    dtporezi_bez = SelectResult(stkomanda, Nothing, True)

                End If


                ' BezPoreza is the tax-exempt takings net of the tax recorded on those same items.
                ' For example, items of 120.00 carrying 20.00 of tax give 100.00. When no tax rows
                ' match, the gross amount is kept as it is.
                If Not IsDBNull(dtporezi_bez.Rows(0)("IznPor")) Then
                    red.Item("BezPoreza") = BezP - dtporezi_bez.Rows(0)("IznPor")
                Else
                    red.Item("BezPoreza") = BezP
                End If

                ' VrstaPoreza = 0 tax rows are split by Stopa into the PDV columns: 0, 22, 23, 25,
                ' 10, 5 and 13, one query each. A tax row with any other Stopa lands in no column
                ' of the overview. Receipts are picked with IN rather than a join, so a receipt
                ' with several payment rows still has its tax rows counted once.
                If repka = True Then
                    ' For per-day rows the subquery lists the IDs of this location's receipts
                    ' within the row's day. It covers all registers, and neither Kasa nor Godina
                    ' plays any part.
                    If kasa = 0 Then
                        ' Stopa = 0 with VrstaPoreza = 0 fills OsnPDV0 and PDV0.
                        stkomanda = "Select sum(Osnovica) as Osn, Sum(IznosPoreza) as Por from MprPorezi where VrstaPoreza=0 and Stopa=0 and id in " & _
                                    "(Select ID From MprGlava where MT=" & MT & _
                                    " and MPRGlava.Datum BETWEEN '" & Format(Convert.ToDateTime(dtw.Rows(i)("Dat")), "yyyy-MM-dd") & "' and '" & Format(Convert.ToDateTime(dtw.Rows(i)("Dat")), "yyyy-MM-dd 23:59:59") & "')"
                    Else
                        ' The row's Iznos from dtw counts only receipts dated within datum_od to
                        ' datum_do, while this per-closing subquery has no date condition at all.
                        stkomanda = "Select sum(Osnovica) as Osn, Sum(IznosPoreza) as Por from MprPorezi where VrstaPoreza=0 and Stopa=0 and id in " & _
                        "(Select ID From MprGlava where MT=" & MT & " and Kasa=" & kasa & " and Z=" & dtw.Rows(i)("Z") & " and Godina=" & dtw.Rows(i)("Godina") & ")"
                    End If
                    ' Osn and Por are read just below, before the next rate query replaces
                    ' dtporezi.
                    dtporezi = SelectResult(stkomanda, Nothing, True)

                Else
                    If kasa = 0 Then
                        ' The join to MprPlacanja sits inside the IN subquery, so extra payment
                        ' rows only repeat IDs in the list and do not repeat tax rows.
                        stkomanda = "Select sum(Osnovica) as Osn, Sum(IznosPoreza) as Por from MprPorezi where VrstaPoreza=0 and Stopa=0 and id in " & _
                        "(Select MprGlava.ID From MprGlava INNER JOIN MprPlacanja on MprGlava.ID=MprPlacanja.ID INNER JOIN VrstePlacanja on MprPlacanja.IDPlacanja=VrstePlacanja.ID where VrstePlacanja.Vrsta <> 2 and MT=" & MT & _
                        " and MPRGlava.Datum BETWEEN '" & Format(Convert.ToDateTime(dtw.Rows(i)("Dat")), "yyyy-MM-dd") & "' and '" & Format(Convert.ToDateTime(dtw.Rows(i)("Dat")), "yyyy-MM-dd 23:59:59") & "')"
                    Else
                        ' Tax rows are not split by payment. A receipt with mixed payments
                        ' contributes its full Osnovica and IznosPoreza at this rate, not a share
                        ' matching its non-Vrsta-2 payments.
                        stkomanda = "Select sum(Osnovica) as Osn, Sum(IznosPoreza) as Por from MprPorezi where VrstaPoreza=0 and Stopa=0 and id in " & _
                        "(Select MprGlava.ID From MprGlava INNER JOIN MprPlacanja on MprGlava.ID=MprPlacanja.ID INNER JOIN VrstePlacanja on MprPlacanja.IDPlacanja=VrstePlacanja.ID where VrstePlacanja.Vrsta <> 2 and MT=" & MT & " and Kasa=" & kasa & " and Z=" & dtw.Rows(i)("Z") & " and Godina=" & dtw.Rows(i)("Godina") & ")"
                    End If

                    dtporezi = SelectResult(stkomanda, Nothing, True)
                End If


                ' The same single-row rule applies to every rate query: a NULL Osn or Por means no
                ' tax rows at that rate and is stored as 0.
                If IsDBNull(dtporezi.Rows(0)("Osn")) = True Then
                    ' Storing 0 instead of DBNull keeps the Decimal column summable. For example,
                    ' a day with no rate-0 rows shows 0.00 rather than an empty cell.
                    red.Item("OsnPDV0") = 0
                Else
                    red.Item("OsnPDV0") = dtporezi.Rows(0)("Osn")
                End If

                ' Por is tested on its own. A NULL tax with a non-NULL base would still store the
                ' base and write 0 as the tax.
                If IsDBNull(dtporezi.Rows(0)("Por")) = True Then
                    red.Item("PDV0") = 0
                Else
                    red.Item("PDV0") = dtporezi.Rows(0)("Por")
                End If

                ' Rate 22 fills the unsuffixed OsnPDV and PDV columns, not a column named after
                ' the rate.
                If repka = True Then
                    ' Every rate block repeats the same four-way choice. repka picks all receipts
                    ' or only payment-filtered ones, and kasa picks the day bounds or the Kasa, Z
                    ' and Godina keys.
                    If kasa = 0 Then
                        stkomanda = "Select sum(Osnovica) as Osn, Sum(IznosPoreza) as Por from MprPorezi where VrstaPoreza=0 and Stopa=22 and id in " & _
                                    "(Select ID From MprGlava where MT=" & MT & " and MPRGlava.Datum BETWEEN '" & Format(Convert.ToDateTime(dtw.Rows(i)("Dat")), "yyyy-MM-dd") & "' and '" & Format(Convert.ToDateTime(dtw.Rows(i)("Dat")), "yyyy-MM-dd 23:59:59") & "')"
                    Else
                        stkomanda = "Select sum(Osnovica) as Osn, Sum(IznosPoreza) as Por from MprPorezi where VrstaPoreza=0 and Stopa=22 and id in " & _
                         "(Select ID From MprGlava where MT=" & MT & " and Kasa=" & kasa & " and Z=" & dtw.Rows(i)("Z") & " and Godina=" & dtw.Rows(i)("Godina") & ")"
                    End If
                    dtporezi = SelectResult(stkomanda, Nothing, True)
                Else
                    If kasa = 0 Then
                        stkomanda = "Select sum(Osnovica) as Osn, Sum(IznosPoreza) as Por from MprPorezi where VrstaPoreza=0 and Stopa=22 and id in " & _
                                    "(Select MprGlava.ID From MprGlava INNER JOIN MprPlacanja on MprGlava.ID=MprPlacanja.ID INNER JOIN VrstePlacanja on MprPlacanja.IDPlacanja=VrstePlacanja.ID where VrstePlacanja.Vrsta <> 2 and MT=" & MT & _
                                    " and MPRGlava.Datum BETWEEN '" & Format(Convert.ToDateTime(dtw.Rows(i)("Dat")), "yyyy-MM-dd") & "' and '" & Format(Convert.ToDateTime(dtw.Rows(i)("Dat")), "yyyy-MM-dd 23:59:59") & "')"
                    Else
                        ' In this branch kasa has already passed the -1 to 0 step and is never 0,
                        ' so the Kasa condition always names one specific register.
                        stkomanda = "Select sum(Osnovica) as Osn, Sum(IznosPoreza) as Por from MprPorezi where VrstaPoreza=0 and Stopa=22 and id in " & _
                                    "(Select MprGlava.ID From MprGlava INNER JOIN MprPlacanja on MprGlava.ID=MprPlacanja.ID INNER JOIN VrstePlacanja on MprPlacanja.IDPlacanja=VrstePlacanja.ID where VrstePlacanja.Vrsta <> 2 and MT=" & MT & " and Kasa=" & kasa & " and Z=" & dtw.Rows(i)("Z") & " and Godina=" & dtw.Rows(i)("Godina") & ")"
                    End If
                    dtporezi = SelectResult(stkomanda, Nothing, True)
                End If


                If IsDBNull(dtporezi.Rows(0)("Osn")) = True Then
                    red.Item("OsnPDV") = 0
                Else
                    red.Item("OsnPDV") = dtporezi.Rows(0)("Osn")
                End If

                If IsDBNull(dtporezi.Rows(0)("Por")) = True Then
                    red.Item("PDV") = 0
                Else
                    red.Item("PDV") = dtporezi.Rows(0)("Por")
                End If


                ' Rate 23 goes to OsnPDV23 and PDV23.
                If repka = True Then
                    ' Rate 23 follows the same four query forms. Its base and tax land in their
                    ' own pair, separate from rates 22 and 25, and Iznos is never split by rate.
                    If kasa = 0 Then
                        stkomanda = "Select sum(Osnovica) as Osn, Sum(IznosPoreza) as Por from MprPorezi where VrstaPoreza=0 and Stopa=23 and id in " & _
                            "(Select ID From MprGlava where MT=" & MT & " and MPRGlava.Datum BETWEEN '" & Format(Convert.ToDateTime(dtw.Rows(i)("Dat")), "yyyy-MM-dd") & "' and '" & Format(Convert.ToDateTime(dtw.Rows(i)("Dat")), "yyyy-MM-dd 23:59:59") & "')"
                    Else
                        stkomanda = "Select sum(Osnovica) as Osn, Sum(IznosPoreza) as Por from MprPorezi where VrstaPoreza=0 and Stopa=23 and id in " & _
                            "(Select ID From MprGlava where MT=" & MT & " and Kasa=" & kasa & " and Z=" & dtw.Rows(i)("Z") & " and Godina=" & dtw.Rows(i)("Godina") & ")"
                    End If
                    dtporezi = SelectResult(stkomanda, Nothing, True)
                Else
                    If kasa = 0 Then
                        stkomanda = "Select sum(Osnovica) as Osn, Sum(IznosPoreza) as Por from MprPorezi where VrstaPoreza=0 and Stopa=23 and id in " & _
                                    "(Select MprGlava.ID From MprGlava INNER JOIN MprPlacanja on MprGlava.ID=MprPlacanja.ID INNER JOIN VrstePlacanja on MprPlacanja.IDPlacanja=VrstePlacanja.ID where VrstePlacanja.Vrsta <> 2 and MT=" & MT & _
                                    " and MPRGlava.Datum BETWEEN '" & Format(Convert.ToDateTime(dtw.Rows(i)("Dat")), "yyyy-MM-dd") & "' and '" & Format(Convert.ToDateTime(dtw.Rows(i)("Dat")), "yyyy-MM-dd 23:59:59") & "')"
                    Else
                        stkomanda = "Select sum(Osnovica) as Osn, Sum(IznosPoreza) as Por from MprPorezi where VrstaPoreza=0 and Stopa=23 and id in " & _
                                    "(Select MprGlava.ID From MprGlava INNER JOIN MprPlacanja on MprGlava.ID=MprPlacanja.ID INNER JOIN VrstePlacanja on MprPlacanja.IDPlacanja=VrstePlacanja.ID where VrstePlacanja.Vrsta <> 2 and MT=" & MT & " and Kasa=" & kasa & " and Z=" & dtw.Rows(i)("Z") & " and Godina=" & dtw.Rows(i)("Godina") & ")"
                    End If
                    dtporezi = SelectResult(stkomanda, Nothing, True)
                End If


                ' Same NULL-to-zero mapping as above, applied to the rate 23 pair.
                If IsDBNull(dtporezi.Rows(0)("Osn")) = True Then
                    red.Item("OsnPDV23") = 0
                Else
                    red.Item("OsnPDV23") = dtporezi.Rows(0)("Osn")
                End If

                If IsDBNull(dtporezi.Rows(0)("Por")) = True Then
                    red.Item("PDV23") = 0
                Else
                    red.Item("PDV23") = dtporezi.Rows(0)("Por")
                End If

                ' Rate 25 goes to OsnPDV25 and PDV25.
                If repka = True Then
                    ' Rate 25 block. Each rate query reads the receipt list again in its own
                    ' subquery, so one output row triggers seven separate scans for the VAT rates
                    ' alone.
                    If kasa = 0 Then
                        stkomanda = "Select sum(Osnovica) as Osn, Sum(IznosPoreza) as Por from MprPorezi where VrstaPoreza=0 and Stopa=25 and id in " & _
                            "(Select ID From MprGlava where MT=" & MT & " and MPRGlava.Datum BETWEEN '" & Format(Convert.ToDateTime(dtw.Rows(i)("Dat")), "yyyy-MM-dd") & "' and '" & Format(Convert.ToDateTime(dtw.Rows(i)("Dat")), "yyyy-MM-dd 23:59:59") & "')"
                    Else
                        stkomanda = "Select sum(Osnovica) as Osn, Sum(IznosPoreza) as Por from MprPorezi where VrstaPoreza=0 and Stopa=25 and id in " & _
                        "(Select ID From MprGlava where MT=" & MT & " and Kasa=" & kasa & " and Z=" & dtw.Rows(i)("Z") & " and Godina=" & dtw.Rows(i)("Godina") & ")"
                    End If
                    dtporezi = SelectResult(stkomanda, Nothing, True)
                Else
                    If kasa = 0 Then
                        stkomanda = "Select sum(Osnovica) as Osn, Sum(IznosPoreza) as Por from MprPorezi where VrstaPoreza=0 and Stopa=25 and id in " & _
                                    "(Select MprGlava.ID From MprGlava INNER JOIN MprPlacanja on MprGlava.ID=MprPlacanja.ID INNER JOIN VrstePlacanja on MprPlacanja.IDPlacanja=VrstePlacanja.ID where VrstePlacanja.Vrsta <> 2 and MT=" & MT & _
                                    " and MPRGlava.Datum BETWEEN '" & Format(Convert.ToDateTime(dtw.Rows(i)("Dat")), "yyyy-MM-dd") & "' and '" & Format(Convert.ToDateTime(dtw.Rows(i)("Dat")), "yyyy-MM-dd 23:59:59") & "')"
                    Else
                        stkomanda = "Select sum(Osnovica) as Osn, Sum(IznosPoreza) as Por from MprPorezi where VrstaPoreza=0 and Stopa=25 and id in " & _
                        "(Select MprGlava.ID From MprGlava INNER JOIN MprPlacanja on MprGlava.ID=MprPlacanja.ID INNER JOIN VrstePlacanja on MprPlacanja.IDPlacanja=VrstePlacanja.ID where VrstePlacanja.Vrsta <> 2 and MT=" & MT & " and Kasa=" & kasa & " and Z=" & dtw.Rows(i)("Z") & " and Godina=" & dtw.Rows(i)("Godina") & ")"
                    End If
                    dtporezi = SelectResult(stkomanda, Nothing, True)
                End If


                If IsDBNull(dtporezi.Rows(0)("Osn")) = True Then
                    red.Item("OsnPDV25") = 0
                Else
                    red.Item("OsnPDV25") = dtporezi.Rows(0)("Osn")
                End If

                If IsDBNull(dtporezi.Rows(0)("Por")) = True Then
                    red.Item("PDV25") = 0
                Else
                    red.Item("PDV25") = dtporezi.Rows(0)("Por")
                End If

                ' Rate 10 goes to OsnPDV10 and PDV10.
                If repka = True Then
                    ' Rate 10 block. The OsnPDV columns of a row add up to the whole VAT base only
                    ' when every VrstaPoreza = 0 row carries one of the seven listed rates.
                    If kasa = 0 Then
                        stkomanda = "Select sum(Osnovica) as Osn, Sum(IznosPoreza) as Por from MprPorezi where VrstaPoreza=0 and Stopa=10 and id in " & _
                        "(Select ID From MprGlava where MT=" & MT & " and MPRGlava.Datum BETWEEN '" & Format(Convert.ToDateTime(dtw.Rows(i)("Dat")), "yyyy-MM-dd") & "' and '" & Format(Convert.ToDateTime(dtw.Rows(i)("Dat")), "yyyy-MM-dd 23:59:59") & "')"
                    Else
                        stkomanda = "Select sum(Osnovica) as Osn, Sum(IznosPoreza) as Por from MprPorezi where VrstaPoreza=0 and Stopa=10 and id in " & _
                        "(Select ID From MprGlava where MT=" & MT & " and Kasa=" & kasa & " and Z=" & dtw.Rows(i)("Z") & " and Godina=" & dtw.Rows(i)("Godina") & ")"
                    End If
                    dtporezi = SelectResult(stkomanda, Nothing, True)
                Else
                    If kasa = 0 Then
                        stkomanda = "Select sum(Osnovica) as Osn, Sum(IznosPoreza) as Por from MprPorezi where VrstaPoreza=0 and Stopa=10 and id in " & _
                    "(Select MprGlava.ID From MprGlava INNER JOIN MprPlacanja on MprGlava.ID=MprPlacanja.ID INNER JOIN VrstePlacanja on MprPlacanja.IDPlacanja=VrstePlacanja.ID where VrstePlacanja.Vrsta <> 2 and MT=" & MT & " and MPRGlava.Datum BETWEEN '" & Format(Convert.ToDateTime(dtw.Rows(i)("Dat")), "yyyy-MM-dd") & "' and '" & Format(Convert.ToDateTime(dtw.Rows(i)("Dat")), "yyyy-MM-dd 23:59:59") & "')"
                    Else
                        stkomanda = "Select sum(Osnovica) as Osn, Sum(IznosPoreza) as Por from MprPorezi where VrstaPoreza=0 and Stopa=10 and id in " & _
                        "(Select MprGlava.ID From MprGlava INNER JOIN MprPlacanja on MprGlava.ID=MprPlacanja.ID INNER JOIN VrstePlacanja on MprPlacanja.IDPlacanja=VrstePlacanja.ID where VrstePlacanja.Vrsta <> 2 and MT=" & MT & " and Kasa=" & kasa & " and Z=" & dtw.Rows(i)("Z") & " and Godina=" & dtw.Rows(i)("Godina") & ")"
                    End If
                    dtporezi = SelectResult(stkomanda, Nothing, True)
                End If

                If IsDBNull(dtporezi.Rows(0)("Osn")) = True Then
                    red.Item("OsnPDV10") = 0
                Else
                    red.Item("OsnPDV10") = dtporezi.Rows(0)("Osn")
                End If

                If IsDBNull(dtporezi.Rows(0)("Por")) = True Then
                    red.Item("PDV10") = 0
                Else
                    red.Item("PDV10") = dtporezi.Rows(0)("Por")
                End If

                ' Rate 5 goes to OsnPDV5 and PDV5.
                If repka = True Then
                    ' Rate 5 block. Stopa is compared with a whole-number literal, so a stored
                    ' rate matches only if it equals that number exactly.
                    If kasa = 0 Then
                        stkomanda = "Select sum(Osnovica) as Osn, Sum(IznosPoreza) as Por from MprPorezi where VrstaPoreza=0 and Stopa=5 and id in " & _
                    "(Select ID From MprGlava where MT=" & MT & " and MPRGlava.Datum BETWEEN '" & Format(Convert.ToDateTime(dtw.Rows(i)("Dat")), "yyyy-MM-dd") & "' and '" & Format(Convert.ToDateTime(dtw.Rows(i)("Dat")), "yyyy-MM-dd 23:59:59") & "')"
                    Else
                        stkomanda = "Select sum(Osnovica) as Osn, Sum(IznosPoreza) as Por from MprPorezi where VrstaPoreza=0 and Stopa=5 and id in " & _
                        "(Select ID From MprGlava where MT=" & MT & " and Kasa=" & kasa & " and Z=" & dtw.Rows(i)("Z") & " and Godina=" & dtw.Rows(i)("Godina") & ")"
                    End If
                    dtporezi = SelectResult(stkomanda, Nothing, True)
                Else
                    If kasa = 0 Then
                        stkomanda = "Select sum(Osnovica) as Osn, Sum(IznosPoreza) as Por from MprPorezi where VrstaPoreza=0 and Stopa=5 and id in " & _
                        "(Select MprGlava.ID From MprGlava INNER JOIN MprPlacanja on MprGlava.ID=MprPlacanja.ID INNER JOIN VrstePlacanja on MprPlacanja.IDPlacanja=VrstePlacanja.ID where VrstePlacanja.Vrsta <> 2 and MT=" & MT & " and MPRGlava.Datum BETWEEN '" & Format(Convert.ToDateTime(dtw.Rows(i)("Dat")), "yyyy-MM-dd") & "' and '" & Format(Convert.ToDateTime(dtw.Rows(i)("Dat")), "yyyy-MM-dd 23:59:59") & "')"
                    Else
                        stkomanda = "Select sum(Osnovica) as Osn, Sum(IznosPoreza) as Por from MprPorezi where VrstaPoreza=0 and Stopa=5 and id in " & _
                        "(Select MprGlava.ID From MprGlava INNER JOIN MprPlacanja on MprGlava.ID=MprPlacanja.ID INNER JOIN VrstePlacanja on MprPlacanja.IDPlacanja=VrstePlacanja.ID where VrstePlacanja.Vrsta <> 2 and MT=" & MT & " and Kasa=" & kasa & " and Z=" & dtw.Rows(i)("Z") & " and Godina=" & dtw.Rows(i)("Godina") & ")"
                    End If
                    dtporezi = SelectResult(stkomanda, Nothing, True)
                End If

                If IsDBNull(dtporezi.Rows(0)("Osn")) = True Then
                    red.Item("OsnPDV5") = 0
                Else
                    red.Item("OsnPDV5") = dtporezi.Rows(0)("Osn")
                End If

                If IsDBNull(dtporezi.Rows(0)("Por")) = True Then
                    red.Item("PDV5") = 0
                Else
                    red.Item("PDV5") = dtporezi.Rows(0)("Por")
                End If


                ' Rate 13 goes to OsnPDV13 and PDV13.
                If repka = True Then
                    ' Rate 13 is the last VAT block. After it, dtporezi is reused for the
                    ' VrstaPoreza = 1 totals.
                    If kasa = 0 Then
                        stkomanda = "Select sum(Osnovica) as Osn, Sum(IznosPoreza) as Por from MprPorezi where VrstaPoreza=0 and Stopa=13 and id in " & _
                        "(Select ID From MprGlava where MT=" & MT & " and MPRGlava.Datum BETWEEN '" & Format(Convert.ToDateTime(dtw.Rows(i)("Dat")), "yyyy-MM-dd") & "' and '" & Format(Convert.ToDateTime(dtw.Rows(i)("Dat")), "yyyy-MM-dd 23:59:59") & "')"
                    Else
                        stkomanda = "Select sum(Osnovica) as Osn, Sum(IznosPoreza) as Por from MprPorezi where VrstaPoreza=0 and Stopa=13 and id in " & _
                        "(Select ID From MprGlava where MT=" & MT & " and Kasa=" & kasa & " and Z=" & dtw.Rows(i)("Z") & " and Godina=" & dtw.Rows(i)("Godina") & ")"
                    End If
                    dtporezi = SelectResult(stkomanda, Nothing, True)
                Else
                    If kasa = 0 Then
                        stkomanda = "Select sum(Osnovica) as Osn, Sum(IznosPoreza) as Por from MprPorezi where VrstaPoreza=0 and Stopa=13 and id in " & _
                        "(Select MprGlava.ID From MprGlava INNER JOIN MprPlacanja on MprGlava.ID=MprPlacanja.ID INNER JOIN VrstePlacanja on MprPlacanja.IDPlacanja=VrstePlacanja.ID where VrstePlacanja.Vrsta <> 2 and MT=" & MT & " and MPRGlava.Datum BETWEEN '" & Format(Convert.ToDateTime(dtw.Rows(i)("Dat")), "yyyy-MM-dd") & "' and '" & Format(Convert.ToDateTime(dtw.Rows(i)("Dat")), "yyyy-MM-dd 23:59:59") & "')"
                    Else
                        stkomanda = "Select sum(Osnovica) as Osn, Sum(IznosPoreza) as Por from MprPorezi where VrstaPoreza=0 and Stopa=13 and id in " & _
                        "(Select MprGlava.ID From MprGlava INNER JOIN MprPlacanja on MprGlava.ID=MprPlacanja.ID INNER JOIN VrstePlacanja on MprPlacanja.IDPlacanja=VrstePlacanja.ID where VrstePlacanja.Vrsta <> 2 and MT=" & MT & " and Kasa=" & kasa & " and Z=" & dtw.Rows(i)("Z") & " and Godina=" & dtw.Rows(i)("Godina") & ")"
                    End If
                    dtporezi = SelectResult(stkomanda, Nothing, True)
                End If

                If IsDBNull(dtporezi.Rows(0)("Osn")) = True Then
                    red.Item("OsnPDV13") = 0
                Else
                    red.Item("OsnPDV13") = dtporezi.Rows(0)("Osn")
                End If

                If IsDBNull(dtporezi.Rows(0)("Por")) = True Then
                    red.Item("PDV13") = 0
                Else
                    red.Item("PDV13") = dtporezi.Rows(0)("Por")
                End If

                ' VrstaPoreza = 1 tax rows are summed over all rates together into OsnPP and PP.
                ' The split by tax and rate is what Pregled_pp returns.
                If repka = True Then
                    ' Unlike the rate blocks, this query has no Stopa or PorezID condition, so
                    ' every VrstaPoreza = 1 row of the selected receipts counts.
                    If kasa = 0 Then
                        stkomanda = "Select sum(Osnovica) as Osn, Sum(IznosPoreza) as Por from MprPorezi where VrstaPoreza=1 and id in " & _
                        "(Select ID From MprGlava where MT=" & MT & " and MPRGlava.Datum BETWEEN '" & Format(Convert.ToDateTime(dtw.Rows(i)("Dat")), "yyyy-MM-dd") & "' and '" & Format(Convert.ToDateTime(dtw.Rows(i)("Dat")), "yyyy-MM-dd 23:59:59") & "')"
                    Else
                        stkomanda = "Select sum(Osnovica) as Osn, Sum(IznosPoreza) as Por from MprPorezi where VrstaPoreza=1 and id in " & _
                        "(Select ID From MprGlava where MT=" & MT & " and Kasa=" & kasa & " and Z=" & dtw.Rows(i)("Z") & " and Godina=" & dtw.Rows(i)("Godina") & ")"
                    End If
                    dtporezi = SelectResult(stkomanda, Nothing, True)
                Else
                    If kasa = 0 Then
                        stkomanda = "Select sum(Osnovica) as Osn, Sum(IznosPoreza) as Por from MprPorezi where VrstaPoreza=1 and id in " & _
                        "(Select MprGlava.ID From MprGlava INNER JOIN MprPlacanja on MprGlava.ID=MprPlacanja.ID INNER JOIN VrstePlacanja on MprPlacanja.IDPlacanja=VrstePlacanja.ID where VrstePlacanja.Vrsta <> 2 and MT=" & MT & " and MPRGlava.Datum BETWEEN '" & Format(Convert.ToDateTime(dtw.Rows(i)("Dat")), "yyyy-MM-dd") & "' and '" & Format(Convert.ToDateTime(dtw.Rows(i)("Dat")), "yyyy-MM-dd 23:59:59") & "')"
                    Else
                        ' The payment filter sits inside the IN subquery here too, so a receipt
                        ' with several qualifying payment rows still has its consumption-tax rows
                        ' summed once.
                        stkomanda = "Select sum(Osnovica) as Osn, Sum(IznosPoreza) as Por from MprPorezi where VrstaPoreza=1 and id in " & _
                        "(Select MprGlava.ID From MprGlava INNER JOIN MprPlacanja on MprGlava.ID=MprPlacanja.ID INNER JOIN VrstePlacanja on MprPlacanja.IDPlacanja=VrstePlacanja.ID where VrstePlacanja.Vrsta <> 2 and MT=" & MT & " and Kasa=" & kasa & " and Z=" & dtw.Rows(i)("Z") & " and Godina=" & dtw.Rows(i)("Godina") & ")"
                    End If

                    dtporezi = SelectResult(stkomanda, Nothing, True)
                End If

                If IsDBNull(dtporezi.Rows(0)("Osn")) = True Then
                    red.Item("OsnPP") = 0
                Else
                    red.Item("OsnPP") = dtporezi.Rows(0)("Osn")
                End If

                If IsDBNull(dtporezi.Rows(0)("Por")) = True Then
                    red.Item("PP") = 0
                Else
                    red.Item("PP") = dtporezi.Rows(0)("Por")
                End If

                ' No query fills OsnPP0 and PP0. They are set to 0 so these columns hold numbers
                ' like all the others.
                red.Item("OsnPP0") = 0
                red.Item("PP0") = 0

                ' Bank-transfer amount: receipts paid with payment Vrsta 3 that have both a
                ' non-zero BrojR1 and a non-zero Kupac. It uses the same line formula as Iznos.
                ' This query is built the same way whether repka is set or not.
                If kasa = 0 Then
                    ' Vrsta = 3 is tested on a payment row. A receipt counts if any of its
                    ' payments has that kind, even when it has others as well, and its whole item
                    ' total is added, not the payment amount. Both BrojR1 <> 0 and Kupac <> 0 must
                    ' hold, so a receipt with a customer but BrojR1 = 0 is left out.
                    stkomanda = " Select SUM(MprStavke.kolicina*MprStavke.mpc *(1-MprStavke.Popust/100) * (1-MprGlava.Popust/100)) as Virman from MPRGlava  inner join MPRStavke on MPRGlava.ID = MPRStavke.ID " & _
             " INNER JOIN MprPlacanja on MprGlava.ID=MprPlacanja.ID " & _
             " INNER JOIN VrstePlacanja on MprPlacanja.IDPlacanja=VrstePlacanja.ID " & _
             " where VrstePlacanja.Vrsta = 3 " & _
             " and MPRGlava.BrojR1 <> 0 and MPRGlava.Kupac <> 0 " & _
             " and mprglava.MT = " & MT & " and MPRGlava.Datum BETWEEN '" & Format(Convert.ToDateTime(dtw.Rows(i)("Dat")), "yyyy-MM-dd") & "' and '" & Format(Convert.ToDateTime(dtw.Rows(i)("Dat")), "yyyy-MM-dd 23:59:59") & "'"
                Else
                    ' Per-closing variant, matched on Kasa, Z and Godina rather than on the date.
                    stkomanda = " Select SUM(MprStavke.kolicina*MprStavke.mpc *(1-MprStavke.Popust/100) * (1-MprGlava.Popust/100)) as Virman from MPRGlava  inner join MPRStavke on MPRGlava.ID = MPRStavke.ID " & _
             " INNER JOIN MprPlacanja on MprGlava.ID=MprPlacanja.ID " & _
             " INNER JOIN VrstePlacanja on MprPlacanja.IDPlacanja=VrstePlacanja.ID " & _
             " where VrstePlacanja.Vrsta = 3 " & _
             " and MPRGlava.BrojR1 <> 0 and MPRGlava.Kupac <> 0 " & _
             " and MPRGlava.MT=" & MT & " and MprGlava.Kasa=" & kasa & " and Z=" & dtw.Rows(i)("Z") & " and Godina=" & dtw.Rows(i)("Godina")
                End If
                ' Vrsta 3 is itself not 2, so every receipt counted here would also pass the repka
                ' False filter. Leaving that filter out therefore changes nothing for this sum.
                virmani = SelectResult(stkomanda, Nothing, True)
                ' Reset for each row so a value from the previous row can never carry over.
                Virm = 0
                ' The SUM has no GROUP BY, so there is always one row. NULL means there were no
                ' bank-transfer receipts.
                If IsDBNull(virmani.Rows(0)("Virman")) = True Then
                    Virm = 0
                Else
                    ' The line formula is evaluated in SQL, so any rounding in the sum follows the
                    ' database's arithmetic before the value reaches Virm.
                    Virm = virmani.Rows(0)("Virman")
                End If
                red.Item("Virman") = Virm

                ' A row is added only after all of its queries have succeeded. A failure part-way
                ' through leaves only the earlier rows in the table.
                pregled_obracuna.Rows.Add(red)
            Next
        Catch ex As Exception
            ' The error is not rethrown. The caller gets the table either way, so an error and an
            ' empty period both can return zero rows.
            XtraMessageBox.Show(ml_string(6314, "Greška pri učitavanju pregleda obračuna blagajne."), ml_string(6315, "Pregled obračuna blagajne"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        ' Rows appear in dtw order: by day in per-day mode and by Z in per-closing mode.
        Return pregled_obracuna
    End Function

    ''' <summary>
    ''' Same overview as pregled_obracuna_blagajne, with poruka_radim calls around the work. Here
    ''' kasa is used as given. There is no step turning -1 into 0, so only 0 takes the all-register,
    ''' per-day path, and any other value filters MprGlava.Kasa on it.
    ''' </summary>
    Function pregled_obracuna_blagajne_anal(ByVal MT As Long, ByVal kasa As Integer, ByVal repka As Boolean, ByVal datum_od As Date, ByVal datum_do As Date, ByVal analitika As Integer, ByVal grupiranje As Integer) As DataTable
        Dim stkomanda As String = ""
        ' In per-closing mode dtw rows here are keyed by closing and day. A Z that spans several
        ' days therefore produces several output rows, one per day.
        Dim dtw As DataTable 'drži rezultate upita
        Dim dtporezi As DataTable 'drzi rezultate upita
        ' As in the first overview, dtporezi_bez holds first the Iznos result and then the IznPor
        ' result for each row.
        Dim dtporezi_bez As DataTable 'drzi rezultate upita
        Dim virmani As DataTable 'drzi rezultate upita
        Dim Virm As Decimal
        dtw = Nothing
        dtporezi = Nothing
        dtporezi_bez = Nothing
        virmani = Nothing
        Try
            ' poruka_radim is called with False before the work. It is called with True at the end
            ' of the Try and again in the Catch, so the two calls pair up on both paths. DoEvents
            ' then lets the form repaint. Exceptions from either call here are ignored.
            poruka_radim(False, "", "") : System.Windows.Forms.Application.DoEvents()
        Catch ex As Exception
        End Try

        ' Any column added or renamed in one overview function has to be mirrored here, so that
        ' the two returned tables stay interchangeable.
        Dim pregled_obracuna As New DataTable 'prazna tabela u koju uzimamo podatke iz selecta

        'definiranje kolona
        Dim Kolona1 As DataColumn = New DataColumn("Z", GetType(Int64))
        ' Here Datum is the exact day of the row in both modes, because Dat is grouped on rather
        ' than taken as MIN.
        Dim Kolona11 As DataColumn = New DataColumn("Datum", GetType(Date))

        Dim Kolona12 As DataColumn = New DataColumn("OsnPDV0", GetType(Decimal))
        Dim Kolona13 As DataColumn = New DataColumn("PDV0", GetType(Decimal))
        Dim Kolona14 As DataColumn = New DataColumn("OsnPP0", GetType(Decimal))
        Dim Kolona15 As DataColumn = New DataColumn("PP0", GetType(Decimal))

        Dim Kolona16 As DataColumn = New DataColumn("OsnPDV", GetType(Decimal))
        Dim Kolona17 As DataColumn = New DataColumn("PDV", GetType(Decimal))
        Dim Kolona18 As DataColumn = New DataColumn("OsnPP", GetType(Decimal))

        Dim Kolona2 As DataColumn = New DataColumn("PP", GetType(Decimal))
        Dim Kolona3 As DataColumn = New DataColumn("Iznos", GetType(Decimal))

        Dim Kolona4 As DataColumn = New DataColumn("OsnPDV23", GetType(Decimal))
        Dim Kolona5 As DataColumn = New DataColumn("PDV23", GetType(Decimal))
        Dim Kolona6 As DataColumn = New DataColumn("BezPoreza", GetType(Decimal))
        Dim Kolona7 As DataColumn = New DataColumn("Virman", GetType(Decimal))

        Dim Kolona8 As DataColumn = New DataColumn("OsnPDV10", GetType(Decimal))
        Dim Kolona9 As DataColumn = New DataColumn("PDV10", GetType(Decimal))
        Dim Kolona20 As DataColumn = New DataColumn("OsnPDV25", GetType(Decimal))
        Dim Kolona21 As DataColumn = New DataColumn("PDV25", GetType(Decimal))

        Dim Kolona22 As DataColumn = New DataColumn("OsnPDV5", GetType(Decimal))
        Dim Kolona23 As DataColumn = New DataColumn("PDV5", GetType(Decimal))
        Dim Kolona24 As DataColumn = New DataColumn("OsnPDV13", GetType(Decimal))
        Dim Kolona25 As DataColumn = New DataColumn("PDV13", GetType(Decimal))

        'dodavanje kolona tabeli
        pregled_obracuna.Columns.Add(Kolona1)
        pregled_obracuna.Columns.Add(Kolona11)
        'sve nule dodajem i 0 jer je u listi SUM
        pregled_obracuna.Columns.Add(Kolona12)
        pregled_obracuna.Columns.Add(Kolona13)
        pregled_obracuna.Columns.Add(Kolona14)
        pregled_obracuna.Columns.Add(Kolona15)

        pregled_obracuna.Columns.Add(Kolona16)
        pregled_obracuna.Columns.Add(Kolona17)
        pregled_obracuna.Columns.Add(Kolona18)

        pregled_obracuna.Columns.Add(Kolona2)
        pregled_obracuna.Columns.Add(Kolona3)
        pregled_obracuna.Columns.Add(Kolona4)
        pregled_obracuna.Columns.Add(Kolona5)
        pregled_obracuna.Columns.Add(Kolona6)
        pregled_obracuna.Columns.Add(Kolona7)
        pregled_obracuna.Columns.Add(Kolona8)
        pregled_obracuna.Columns.Add(Kolona9)
        pregled_obracuna.Columns.Add(Kolona20)
        pregled_obracuna.Columns.Add(Kolona21)

        pregled_obracuna.Columns.Add(Kolona22)
        pregled_obracuna.Columns.Add(Kolona23)
        pregled_obracuna.Columns.Add(Kolona24)
        pregled_obracuna.Columns.Add(Kolona25)

        Try
            ' repka True takes every receipt. repka False takes only receipts with at least one
            ' payment whose Vrsta is not 2, exactly as in the first overview.
            If repka = True Then
                ' Per-closing grouping includes the day, so dtw returns one row per Z, day and
                ' Godina. Every later query for the row is keyed on all of these together with the
                ' day bounds.
                If kasa = 0 Then
                    ' Per-day totals for all registers. The same formula and date bounds apply as
                    ' in pregled_obracuna_blagajne.
                    dtw = SelectResult(" select CAST(FLOOR(CAST(MprGlava.Datum AS FLOAT )) AS DATETIME) as Dat, sum(MprStavke.kolicina*MprStavke.mpc *(1-MprStavke.Popust/100) * (1-MprGlava.Popust/100)) as Izn, Godina from MprGlava Inner join MprStavke on MprGlava.ID=MprStavke.ID " & _
                    " where MprGlava.MT=" & MT & " and MprGlava.Datum between '" & Format(datum_od, "yyyy-MM-dd") & "' and '" & Format(datum_do, "yyyy-MM-dd 23:59:59") & "'" & _
                    " Group by CAST(FLOOR(CAST(MprGlava.Datum AS FLOAT )) AS DATETIME), Godina" & _
                    " order by CAST(FLOOR(CAST(MprGlava.Datum AS FLOAT )) AS DATETIME)", Nothing, True)
                Else
                    ' Per-closing totals, grouped by Z, day and Godina and ordered by Z.
                    dtw = SelectResult(" select Z,CAST(FLOOR(CAST(MprGlava.Datum AS FLOAT )) AS DATETIME) as Dat, sum(MprStavke.kolicina*MprStavke.mpc *(1-MprStavke.Popust/100) * (1-MprGlava.Popust/100)) as Izn, Godina from MprGlava Inner join MprStavke on MprGlava.ID=MprStavke.ID " & _
                    " where MprGlava.MT=" & MT & " and MprGlava.Kasa=" & kasa & " and MprGlava.Datum between '" & Format(datum_od, "yyyy-MM-dd") & "' and '" & Format(datum_do, "yyyy-MM-dd 23:59:59") & "'" & _
                    " Group by MprGlava.Z, CAST(FLOOR(CAST(MprGlava.Datum AS FLOAT )) AS DATETIME), Godina" & _
                    " order by MprGlava.Z ", Nothing, True)
                End If

            Else
                If kasa = 0 Then
                    ' One inner row per receipt keeps receipts with several payment rows from
                    ' doubling their item lines in the sum.
                    dtw = SelectResult("SELECT x.Dat, sum(MprStavke.kolicina*MprStavke.mpc *(1-MprStavke.Popust/100) * (1-x.Popust/100)) as Izn, x.Godina FROM MprStavke" & _
                   " INNER JOIN (select MPRGlava.id ,CAST(FLOOR(CAST(MprGlava.Datum AS FLOAT )) AS DATETIME) as Dat, MPRGlava.Godina, MprGlava.Popust " & _
                   " from MPRGlava inner join MPRPlacanja on MPRGlava.ID=MPRPlacanja.ID " & _
                   " inner join VrstePlacanja on MPRPlacanja.IDPlacanja=VrstePlacanja.ID" & _
                   " where(VrstePlacanja.Vrsta <> 2 and MPRGlava.Datum BETWEEN '" & Format(datum_od, "yyyy-MM-dd") & "' and '" & Format(datum_do, "yyyy-MM-dd 23:59:59") & "'" & _
                    " and MPRGlava.MT=" & MT & ")" & _
                    " group by MPRGlava.ID,MPRGlava.Datum,MPRGlava.Godina, MprGlava.Popust ) X" & _
                    " on MprStavke.ID=X.ID group by x.Dat, x.Godina" & _
                    " order by x.Dat", Nothing, True)
                Else
                    ' x.Dat is part of the outer GROUP BY, so a closing that spans two days gives
                    ' two rows. The ORDER BY is on Z only, so rows with the same Z carry no
                    ' guaranteed day order.
                    dtw = SelectResult("SELECT x.Z, x.Dat, sum(MprStavke.kolicina*MprStavke.mpc *(1-MprStavke.Popust/100) * (1-x.Popust/100)) as Izn, x.Godina FROM MprStavke" & _
                    " INNER JOIN (select MPRGlava.id, MPRGlava.Z,CAST(FLOOR(CAST(MprGlava.Datum AS FLOAT )) AS DATETIME) as Dat, MPRGlava.Godina, MprGlava.Popust " & _
                    " from MPRGlava inner join MPRPlacanja on MPRGlava.ID=MPRPlacanja.ID " & _
                    " inner join VrstePlacanja on MPRPlacanja.IDPlacanja=VrstePlacanja.ID" & _
                    " where(VrstePlacanja.Vrsta <> 2 and MPRGlava.Datum BETWEEN '" & Format(datum_od, "yyyy-MM-dd") & "' and '" & Format(datum_do, "yyyy-MM-dd 23:59:59") & "'" & _
                    " and MPRGlava.MT=" & MT & " and MprGlava.Kasa=" & kasa & ")" & _
                    " group by MPRGlava.ID,MPRGlava.Z,MPRGlava.Datum,MPRGlava.Godina, MprGlava.Popust ) X" & _
                    " on MprStavke.ID=X.ID group by x.Z, x.Dat, x.Godina" & _
                    " order by x.Z", Nothing, True)
                End If
            End If

            ' One output row per dtw row, each followed by the same eleven queries as in
            ' pregled_obracuna_blagajne.
            For i = 0 To dtw.Rows.Count - 1
                Dim red As DataRow = pregled_obracuna.NewRow
                ' There is no Z column in per-day mode, so 0 is stored.
                If kasa = 0 Then
                    red.Item("Z") = 0
                Else
                    red.Item("Z") = dtw.Rows(i)("Z")
                End If
                ' Dat is the day itself rather than the earliest day of a closing, which matches
                ' the day bounds used in every query below.
                red.Item("Datum") = dtw.Rows(i)("Dat")
                red.Item("Iznos") = dtw.Rows(i)("Izn")

                If repka = True Then
                    If kasa = 0 Then
                        stkomanda = " SELECT sum(MPRStavke.Iznos) as Iznos " & _
                   " FROM MprStavke INNER JOIN  MPRGlava on MPRGlava.ID = MPRStavke.ID where " & _
                   " MPRGlava.BezPoreza=1 " & _
                   " and MPRGlava.MT=" & MT & " and MPRGlava.Datum BETWEEN '" & Format(Convert.ToDateTime(dtw.Rows(i)("Dat")), "yyyy-MM-dd") & "' and '" & Format(Convert.ToDateTime(dtw.Rows(i)("Dat")), "yyyy-MM-dd 23:59:59") & "'"
                    Else
                        ' The per-closing variant adds the day bounds next to Kasa, Z and Godina.
                        ' Only the tax-exempt items of that day within the closing count, which
                        ' matches the day split of dtw.
                        stkomanda = " SELECT sum(MPRStavke.Iznos) as Iznos " & _
                       " FROM MprStavke INNER JOIN  MPRGlava on MPRGlava.ID = MPRStavke.ID where " & _
                       " MPRGlava.BezPoreza=1 " & _
                       " and MPRGlava.MT=" & MT & " and MprGlava.Kasa=" & kasa & " and Z=" & dtw.Rows(i)("Z") & " and Godina=" & dtw.Rows(i)("Godina") & " and MPRGlava.Datum BETWEEN '" & Format(Convert.ToDateTime(dtw.Rows(i)("Dat")), "yyyy-MM-dd") & "' and '" & Format(Convert.ToDateTime(dtw.Rows(i)("Dat")), "yyyy-MM-dd 23:59:59") & "'"
                    End If
                    dtporezi_bez = SelectResult(stkomanda, Nothing, True)
                Else
                    If kasa = 0 Then
                        stkomanda = " SELECT sum(MPRStavke.Iznos) as Iznos " & _
                    " FROM MprStavke INNER JOIN  MPRGlava on MPRGlava.ID = MPRStavke.ID " & _
                    " where MPRGlava.ID in (Select MprPlacanja.ID From MprPlacanja" & _
                    " INNER JOIN VrstePlacanja on MprPlacanja.IDPlacanja=VrstePlacanja.ID " & _
                    " where VrstePlacanja.Vrsta <> 2) " & _
                    " and MPRGlava.BezPoreza=1 " & _
                    " and MPRGlava.MT=" & MT & " and MPRGlava.Datum BETWEEN '" & Format(Convert.ToDateTime(dtw.Rows(i)("Dat")), "yyyy-MM-dd") & "' and '" & Format(Convert.ToDateTime(dtw.Rows(i)("Dat")), "yyyy-MM-dd 23:59:59") & "'"
                    Else
                        ' Both the payment filter and the day bounds apply here. The IN subquery
                        ' itself still has no date limit, and the outer WHERE does the narrowing.
                        stkomanda = " SELECT sum(MPRStavke.Iznos) as Iznos " & _
                    " FROM MprStavke INNER JOIN  MPRGlava on MPRGlava.ID = MPRStavke.ID " & _
                    " where MPRGlava.ID in (Select MprPlacanja.ID From MprPlacanja" & _
                    " INNER JOIN VrstePlacanja on MprPlacanja.IDPlacanja=VrstePlacanja.ID " & _
                    " where VrstePlacanja.Vrsta <> 2) " & _
                    " and MPRGlava.BezPoreza=1 " & _
                    " and MPRGlava.MT=" & MT & " and MprGlava.Kasa=" & kasa & " and Z=" & dtw.Rows(i)("Z") & " and Godina=" & dtw.Rows(i)("Godina") & " and MPRGlava.Datum BETWEEN '" & Format(Convert.ToDateTime(dtw.Rows(i)("Dat")), "yyyy-MM-dd") & "' and '" & Format(Convert.ToDateTime(dtw.Rows(i)("Dat")), "yyyy-MM-dd 23:59:59") & "'"
                    End If
                    dtporezi_bez = SelectResult(stkomanda, Nothing, True)
                End If

                ' BezP is taken before dtporezi_bez is replaced by the tax query, which is what
                ' allows the net value to be computed afterwards.
                Dim BezP As Decimal = 0
                ' The aggregate always returns one row. NULL means no tax-exempt items and is read
                ' as 0.
                If IsDBNull(dtporezi_bez.Rows(0)("Iznos")) = True Then
                    BezP = 0
                Else
                    BezP = dtporezi_bez.Rows(0)("Iznos")
                End If

                ' Only tax rows that match an item line of a BezPoreza receipt are counted.
                If repka = True Then
                    If kasa = 0 Then
                        stkomanda = " SELECT sum(MPRPorezi.IznosPoreza) as IznPor" & _
                            " FROM MprPorezi INNER JOIN MPRGlava on " & _
                            " MPRGlava.ID = MprPorezi.ID inner join mprstavke on mprstavke.id = MprPorezi.id and mprstavke.brstavke = mprporezi.brstavke " & _
                            " where mprglava.MT =" & MT & _
                            " and MPRGlava.Datum BETWEEN '" & Format(Convert.ToDateTime(dtw.Rows(i)("Dat")), "yyyy-MM-dd") & "' and '" & Format(Convert.ToDateTime(dtw.Rows(i)("Dat")), "yyyy-MM-dd 23:59:59") & "' And MPRGlava.BezPoreza = 1"
                    Else
                        ' The tax side uses the same Kasa, Z, Godina and day keys as the gross
                        ' query above, so both sides cover the same receipts.
                        stkomanda = " SELECT sum(MPRPorezi.IznosPoreza) as IznPor" & _
                              " FROM MprPorezi INNER JOIN MPRGlava on " & _
                              " MPRGlava.ID = MprPorezi.ID inner join mprstavke on mprstavke.id = MprPorezi.id and mprstavke.brstavke = mprporezi.brstavke " & _
                              " where mprglava.MT =" & MT & " and MprGlava.Kasa=" & kasa & " and Z=" & dtw.Rows(i)("Z") & " and Godina=" & dtw.Rows(i)("Godina") & " and MPRGlava.Datum BETWEEN '" & Format(Convert.ToDateTime(dtw.Rows(i)("Dat")), "yyyy-MM-dd") & "' and '" & Format(Convert.ToDateTime(dtw.Rows(i)("Dat")), "yyyy-MM-dd 23:59:59") & "' And MPRGlava.BezPoreza = 1"
                    End If
                    dtporezi_bez = SelectResult(stkomanda, Nothing, True)
                Else
                    If kasa = 0 Then
                        stkomanda = " SELECT sum(MPRPorezi.IznosPoreza) as IznPor" & _
                        " FROM MprPorezi INNER JOIN MPRGlava on " & _
                        " MPRGlava.ID = MprPorezi.ID inner join mprstavke on mprstavke.id = MprPorezi.id and mprstavke.brstavke = mprporezi.brstavke " & _
                        " where MPRGlava.ID in (Select MprPlacanja.ID From MprPlacanja" & _
                        " INNER JOIN VrstePlacanja on MprPlacanja.IDPlacanja=VrstePlacanja.ID " & _
                        " where VrstePlacanja.Vrsta <> 2) " & _
                        " and mprglava.MT =" & MT & _
                        " and MPRGlava.Datum BETWEEN '" & Format(Convert.ToDateTime(dtw.Rows(i)("Dat")), "yyyy-MM-dd") & "' and '" & Format(Convert.ToDateTime(dtw.Rows(i)("Dat")), "yyyy-MM-dd 23:59:59") & "' And MPRGlava.BezPoreza = 1"
                    Else
                        stkomanda = " SELECT sum(MPRPorezi.IznosPoreza) as IznPor" & _
                              " FROM MprPorezi INNER JOIN MPRGlava on " & _
                              " MPRGlava.ID = MprPorezi.ID inner join mprstavke on mprstavke.id = MprPorezi.id and mprstavke.brstavke = mprporezi.brstavke " & _
                              " where MPRGlava.ID in (Select MprPlacanja.ID From MprPlacanja" & _
                              " INNER JOIN VrstePlacanja on MprPlacanja.IDPlacanja=VrstePlacanja.ID " & _
                              " where VrstePlacanja.Vrsta <> 2) " & _
                              " and mprglava.MT =" & MT & " and MprGlava.Kasa=" & kasa & " and Z=" & dtw.Rows(i)("Z") & " and Godina=" & dtw.Rows(i)("Godina") & " and MPRGlava.Datum BETWEEN '" & Format(Convert.ToDateTime(dtw.Rows(i)("Dat")), "yyyy-MM-dd") & "' and '" & Format(Convert.ToDateTime(dtw.Rows(i)("Dat")), "yyyy-MM-dd 23:59:59") & "' And MPRGlava.BezPoreza = 1"
                    End If
                    dtporezi_bez = SelectResult(stkomanda, Nothing, True)

                End If
                ' Net tax-exempt amount, for example 120.00 − 20.00 = 100.00. The gross amount is
                ' kept when there is no tax.
                If Not IsDBNull(dtporezi_bez.Rows(0)("IznPor")) Then
                    red.Item("BezPoreza") = BezP - dtporezi_bez.Rows(0)("IznPor")
                Else
                    red.Item("BezPoreza") = BezP
                End If

                ' VAT by rate, VrstaPoreza = 0. Each receipt is picked once through IN, whatever
                ' its number of payment rows.
                If repka = True Then
                    If kasa = 0 Then
                        ' The per-day VAT queries here are the same as in
                        ' pregled_obracuna_blagajne. Only the per-closing forms differ, by adding
                        ' the day bounds.
                        stkomanda = "Select sum(Osnovica) as Osn, Sum(IznosPoreza) as Por from MprPorezi where VrstaPoreza=0 and Stopa=0 and id in " & _
                                    "(Select ID From MprGlava where MT=" & MT & _
                                    " and MPRGlava.Datum BETWEEN '" & Format(Convert.ToDateTime(dtw.Rows(i)("Dat")), "yyyy-MM-dd") & "' and '" & Format(Convert.ToDateTime(dtw.Rows(i)("Dat")), "yyyy-MM-dd 23:59:59") & "')"
                    Else
                        ' The day bound limits the closing to this row's day, so two rows with the
                        ' same Z never count the same tax rows twice.
                        stkomanda = "Select sum(Osnovica) as Osn, Sum(IznosPoreza) as Por from MprPorezi where VrstaPoreza=0 and Stopa=0 and id in " & _
                        "(Select ID From MprGlava where MT=" & MT & " and Kasa=" & kasa & " and Z=" & dtw.Rows(i)("Z") & " and Godina=" & dtw.Rows(i)("Godina") & " and MPRGlava.Datum BETWEEN '" & Format(Convert.ToDateTime(dtw.Rows(i)("Dat")), "yyyy-MM-dd") & "' and '" & Format(Convert.ToDateTime(dtw.Rows(i)("Dat")), "yyyy-MM-dd 23:59:59") & "')"
                    End If
                    dtporezi = SelectResult(stkomanda, Nothing, True)
                Else
                    If kasa = 0 Then
                        stkomanda = "Select sum(Osnovica) as Osn, Sum(IznosPoreza) as Por from MprPorezi where VrstaPoreza=0 and Stopa=0 and id in " & _
                        "(Select MprGlava.ID From MprGlava INNER JOIN MprPlacanja on MprGlava.ID=MprPlacanja.ID INNER JOIN VrstePlacanja on MprPlacanja.IDPlacanja=VrstePlacanja.ID where VrstePlacanja.Vrsta <> 2 and MT=" & MT & _
                        " and MPRGlava.Datum BETWEEN '" & Format(Convert.ToDateTime(dtw.Rows(i)("Dat")), "yyyy-MM-dd") & "' and '" & Format(Convert.ToDateTime(dtw.Rows(i)("Dat")), "yyyy-MM-dd 23:59:59") & "')"
                    Else
                        stkomanda = "Select sum(Osnovica) as Osn, Sum(IznosPoreza) as Por from MprPorezi where VrstaPoreza=0 and Stopa=0 and id in " & _
                        "(Select MprGlava.ID From MprGlava INNER JOIN MprPlacanja on MprGlava.ID=MprPlacanja.ID INNER JOIN VrstePlacanja on MprPlacanja.IDPlacanja=VrstePlacanja.ID where VrstePlacanja.Vrsta <> 2 and MT=" & MT & " and Kasa=" & kasa & " and Z=" & dtw.Rows(i)("Z") & " and Godina=" & dtw.Rows(i)("Godina") & " and MPRGlava.Datum BETWEEN '" & Format(Convert.ToDateTime(dtw.Rows(i)("Dat")), "yyyy-MM-dd") & "' and '" & Format(Convert.ToDateTime(dtw.Rows(i)("Dat")), "yyyy-MM-dd 23:59:59") & "')"
                    End If

                    dtporezi = SelectResult(stkomanda, Nothing, True)
                End If
                If IsDBNull(dtporezi.Rows(0)("Osn")) = True Then
                    red.Item("OsnPDV0") = 0
                Else
                    red.Item("OsnPDV0") = dtporezi.Rows(0)("Osn")
                End If

                If IsDBNull(dtporezi.Rows(0)("Por")) = True Then
                    red.Item("PDV0") = 0
                Else
                    red.Item("PDV0") = dtporezi.Rows(0)("Por")
                End If

                ' Rate 22 fills the unsuffixed OsnPDV and PDV columns.
                If repka = True Then
                    If kasa = 0 Then
                        stkomanda = "Select sum(Osnovica) as Osn, Sum(IznosPoreza) as Por from MprPorezi where VrstaPoreza=0 and Stopa=22 and id in " & _
                                    "(Select ID From MprGlava where MT=" & MT & " and MPRGlava.Datum BETWEEN '" & Format(Convert.ToDateTime(dtw.Rows(i)("Dat")), "yyyy-MM-dd") & "' and '" & Format(Convert.ToDateTime(dtw.Rows(i)("Dat")), "yyyy-MM-dd 23:59:59") & "')"
                    Else
                        stkomanda = "Select sum(Osnovica) as Osn, Sum(IznosPoreza) as Por from MprPorezi where VrstaPoreza=0 and Stopa=22 and id in " & _
                         "(Select ID From MprGlava where MT=" & MT & " and Kasa=" & kasa & " and Z=" & dtw.Rows(i)("Z") & " and Godina=" & dtw.Rows(i)("Godina") & " and MPRGlava.Datum BETWEEN '" & Format(Convert.ToDateTime(dtw.Rows(i)("Dat")), "yyyy-MM-dd") & "' and '" & Format(Convert.ToDateTime(dtw.Rows(i)("Dat")), "yyyy-MM-dd 23:59:59") & "')"
                    End If
                    dtporezi = SelectResult(stkomanda, Nothing, True)
                Else
                    If kasa = 0 Then
                        stkomanda = "Select sum(Osnovica) as Osn, Sum(IznosPoreza) as Por from MprPorezi where VrstaPoreza=0 and Stopa=22 and id in " & _
                                    "(Select MprGlava.ID From MprGlava INNER JOIN MprPlacanja on MprGlava.ID=MprPlacanja.ID INNER JOIN VrstePlacanja on MprPlacanja.IDPlacanja=VrstePlacanja.ID where VrstePlacanja.Vrsta <> 2 and MT=" & MT & _
                                    " and MPRGlava.Datum BETWEEN '" & Format(Convert.ToDateTime(dtw.Rows(i)("Dat")), "yyyy-MM-dd") & "' and '" & Format(Convert.ToDateTime(dtw.Rows(i)("Dat")), "yyyy-MM-dd 23:59:59") & "')"
                    Else
                        stkomanda = "Select sum(Osnovica) as Osn, Sum(IznosPoreza) as Por from MprPorezi where VrstaPoreza=0 and Stopa=22 and id in " & _
                                    "(Select MprGlava.ID From MprGlava INNER JOIN MprPlacanja on MprGlava.ID=MprPlacanja.ID INNER JOIN VrstePlacanja on MprPlacanja.IDPlacanja=VrstePlacanja.ID where VrstePlacanja.Vrsta <> 2 and MT=" & MT & " and Kasa=" & kasa & " and Z=" & dtw.Rows(i)("Z") & " and Godina=" & dtw.Rows(i)("Godina") & " and MPRGlava.Datum BETWEEN '" & Format(Convert.ToDateTime(dtw.Rows(i)("Dat")), "yyyy-MM-dd") & "' and '" & Format(Convert.ToDateTime(dtw.Rows(i)("Dat")), "yyyy-MM-dd 23:59:59") & "')"
                    End If
                    dtporezi = SelectResult(stkomanda, Nothing, True)
                End If


                If IsDBNull(dtporezi.Rows(0)("Osn")) = True Then
                    red.Item("OsnPDV") = 0
                Else
                    red.Item("OsnPDV") = dtporezi.Rows(0)("Osn")
                End If

                If IsDBNull(dtporezi.Rows(0)("Por")) = True Then
                    red.Item("PDV") = 0
                Else
                    red.Item("PDV") = dtporezi.Rows(0)("Por")
                End If


                ' Rate 23 into OsnPDV23 and PDV23, built in the same four forms as the other
                ' rates.
                If repka = True Then
                    If kasa = 0 Then
                        stkomanda = "Select sum(Osnovica) as Osn, Sum(IznosPoreza) as Por from MprPorezi where VrstaPoreza=0 and Stopa=23 and id in " & _
                            "(Select ID From MprGlava where MT=" & MT & " and MPRGlava.Datum BETWEEN '" & Format(Convert.ToDateTime(dtw.Rows(i)("Dat")), "yyyy-MM-dd") & "' and '" & Format(Convert.ToDateTime(dtw.Rows(i)("Dat")), "yyyy-MM-dd 23:59:59") & "')"
                    Else
                        stkomanda = "Select sum(Osnovica) as Osn, Sum(IznosPoreza) as Por from MprPorezi where VrstaPoreza=0 and Stopa=23 and id in " & _
                            "(Select ID From MprGlava where MT=" & MT & " and Kasa=" & kasa & " and Z=" & dtw.Rows(i)("Z") & " and Godina=" & dtw.Rows(i)("Godina") & " and MPRGlava.Datum BETWEEN '" & Format(Convert.ToDateTime(dtw.Rows(i)("Dat")), "yyyy-MM-dd") & "' and '" & Format(Convert.ToDateTime(dtw.Rows(i)("Dat")), "yyyy-MM-dd 23:59:59") & "')"
                    End If
                    dtporezi = SelectResult(stkomanda, Nothing, True)
                Else
                    If kasa = 0 Then
                        stkomanda = "Select sum(Osnovica) as Osn, Sum(IznosPoreza) as Por from MprPorezi where VrstaPoreza=0 and Stopa=23 and id in " & _
                                    "(Select MprGlava.ID From MprGlava INNER JOIN MprPlacanja on MprGlava.ID=MprPlacanja.ID INNER JOIN VrstePlacanja on MprPlacanja.IDPlacanja=VrstePlacanja.ID where VrstePlacanja.Vrsta <> 2 and MT=" & MT & _
                                    " and MPRGlava.Datum BETWEEN '" & Format(Convert.ToDateTime(dtw.Rows(i)("Dat")), "yyyy-MM-dd") & "' and '" & Format(Convert.ToDateTime(dtw.Rows(i)("Dat")), "yyyy-MM-dd 23:59:59") & "')"
                    Else
                        stkomanda = "Select sum(Osnovica) as Osn, Sum(IznosPoreza) as Por from MprPorezi where VrstaPoreza=0 and Stopa=23 and id in " & _
                                    "(Select MprGlava.ID From MprGlava INNER JOIN MprPlacanja on MprGlava.ID=MprPlacanja.ID INNER JOIN VrstePlacanja on MprPlacanja.IDPlacanja=VrstePlacanja.ID where VrstePlacanja.Vrsta <> 2 and MT=" & MT & " and Kasa=" & kasa & " and Z=" & dtw.Rows(i)("Z") & " and Godina=" & dtw.Rows(i)("Godina") & " and MPRGlava.Datum BETWEEN '" & Format(Convert.ToDateTime(dtw.Rows(i)("Dat")), "yyyy-MM-dd") & "' and '" & Format(Convert.ToDateTime(dtw.Rows(i)("Dat")), "yyyy-MM-dd 23:59:59") & "')"
                    End If
                    dtporezi = SelectResult(stkomanda, Nothing, True)
                End If


                If IsDBNull(dtporezi.Rows(0)("Osn")) = True Then
                    red.Item("OsnPDV23") = 0
                Else
                    red.Item("OsnPDV23") = dtporezi.Rows(0)("Osn")
                End If

                If IsDBNull(dtporezi.Rows(0)("Por")) = True Then
                    red.Item("PDV23") = 0
                Else
                    red.Item("PDV23") = dtporezi.Rows(0)("Por")
                End If

                ' Rate 25 into OsnPDV25 and PDV25. In per-closing mode, too, each query is bounded
                ' by the row's day.
                If repka = True Then
                    If kasa = 0 Then
                        stkomanda = "Select sum(Osnovica) as Osn, Sum(IznosPoreza) as Por from MprPorezi where VrstaPoreza=0 and Stopa=25 and id in " & _
                            "(Select ID From MprGlava where MT=" & MT & " and MPRGlava.Datum BETWEEN '" & Format(Convert.ToDateTime(dtw.Rows(i)("Dat")), "yyyy-MM-dd") & "' and '" & Format(Convert.ToDateTime(dtw.Rows(i)("Dat")), "yyyy-MM-dd 23:59:59") & "')"
                    Else
                        stkomanda = "Select sum(Osnovica) as Osn, Sum(IznosPoreza) as Por from MprPorezi where VrstaPoreza=0 and Stopa=25 and id in " & _
                        "(Select ID From MprGlava where MT=" & MT & " and Kasa=" & kasa & " and Z=" & dtw.Rows(i)("Z") & " and Godina=" & dtw.Rows(i)("Godina") & " and MPRGlava.Datum BETWEEN '" & Format(Convert.ToDateTime(dtw.Rows(i)("Dat")), "yyyy-MM-dd") & "' and '" & Format(Convert.ToDateTime(dtw.Rows(i)("Dat")), "yyyy-MM-dd 23:59:59") & "')"
                    End If
                    dtporezi = SelectResult(stkomanda, Nothing, True)
                Else
                    If kasa = 0 Then
                        stkomanda = "Select sum(Osnovica) as Osn, Sum(IznosPoreza) as Por from MprPorezi where VrstaPoreza=0 and Stopa=25 and id in " & _
                                    "(Select MprGlava.ID From MprGlava INNER JOIN MprPlacanja on MprGlava.ID=MprPlacanja.ID INNER JOIN VrstePlacanja on MprPlacanja.IDPlacanja=VrstePlacanja.ID where VrstePlacanja.Vrsta <> 2 and MT=" & MT & _
                                    " and MPRGlava.Datum BETWEEN '" & Format(Convert.ToDateTime(dtw.Rows(i)("Dat")), "yyyy-MM-dd") & "' and '" & Format(Convert.ToDateTime(dtw.Rows(i)("Dat")), "yyyy-MM-dd 23:59:59") & "')"
                    Else
                        stkomanda = "Select sum(Osnovica) as Osn, Sum(IznosPoreza) as Por from MprPorezi where VrstaPoreza=0 and Stopa=25 and id in " & _
                        "(Select MprGlava.ID From MprGlava INNER JOIN MprPlacanja on MprGlava.ID=MprPlacanja.ID INNER JOIN VrstePlacanja on MprPlacanja.IDPlacanja=VrstePlacanja.ID where VrstePlacanja.Vrsta <> 2 and MT=" & MT & " and Kasa=" & kasa & " and Z=" & dtw.Rows(i)("Z") & " and Godina=" & dtw.Rows(i)("Godina") & " and MPRGlava.Datum BETWEEN '" & Format(Convert.ToDateTime(dtw.Rows(i)("Dat")), "yyyy-MM-dd") & "' and '" & Format(Convert.ToDateTime(dtw.Rows(i)("Dat")), "yyyy-MM-dd 23:59:59") & "')"
                    End If
                    dtporezi = SelectResult(stkomanda, Nothing, True)
                End If


                If IsDBNull(dtporezi.Rows(0)("Osn")) = True Then
                    red.Item("OsnPDV25") = 0
                Else
                    red.Item("OsnPDV25") = dtporezi.Rows(0)("Osn")
                End If

                If IsDBNull(dtporezi.Rows(0)("Por")) = True Then
                    red.Item("PDV25") = 0
                Else
                    red.Item("PDV25") = dtporezi.Rows(0)("Por")
                End If

                ' Rate 10 into OsnPDV10 and PDV10.
                If repka = True Then
                    If kasa = 0 Then
                        stkomanda = "Select sum(Osnovica) as Osn, Sum(IznosPoreza) as Por from MprPorezi where VrstaPoreza=0 and Stopa=10 and id in " & _
                        "(Select ID From MprGlava where MT=" & MT & " and MPRGlava.Datum BETWEEN '" & Format(Convert.ToDateTime(dtw.Rows(i)("Dat")), "yyyy-MM-dd") & "' and '" & Format(Convert.ToDateTime(dtw.Rows(i)("Dat")), "yyyy-MM-dd 23:59:59") & "')"
                    Else
                        stkomanda = "Select sum(Osnovica) as Osn, Sum(IznosPoreza) as Por from MprPorezi where VrstaPoreza=0 and Stopa=10 and id in " & _
                        "(Select ID From MprGlava where MT=" & MT & " and Kasa=" & kasa & " and Z=" & dtw.Rows(i)("Z") & " and Godina=" & dtw.Rows(i)("Godina") & " and MPRGlava.Datum BETWEEN '" & Format(Convert.ToDateTime(dtw.Rows(i)("Dat")), "yyyy-MM-dd") & "' and '" & Format(Convert.ToDateTime(dtw.Rows(i)("Dat")), "yyyy-MM-dd 23:59:59") & "')"
                    End If
                    dtporezi = SelectResult(stkomanda, Nothing, True)
                Else
                    If kasa = 0 Then
                        stkomanda = "Select sum(Osnovica) as Osn, Sum(IznosPoreza) as Por from MprPorezi where VrstaPoreza=0 and Stopa=10 and id in " & _
                    "(Select MprGlava.ID From MprGlava INNER JOIN MprPlacanja on MprGlava.ID=MprPlacanja.ID INNER JOIN VrstePlacanja on MprPlacanja.IDPlacanja=VrstePlacanja.ID where VrstePlacanja.Vrsta <> 2 and MT=" & MT & " and MPRGlava.Datum BETWEEN '" & Format(Convert.ToDateTime(dtw.Rows(i)("Dat")), "yyyy-MM-dd") & "' and '" & Format(Convert.ToDateTime(dtw.Rows(i)("Dat")), "yyyy-MM-dd 23:59:59") & "')"
                    Else
                        stkomanda = "Select sum(Osnovica) as Osn, Sum(IznosPoreza) as Por from MprPorezi where VrstaPoreza=0 and Stopa=10 and id in " & _
                        "(Select MprGlava.ID From MprGlava INNER JOIN MprPlacanja on MprGlava.ID=MprPlacanja.ID INNER JOIN VrstePlacanja on MprPlacanja.IDPlacanja=VrstePlacanja.ID where VrstePlacanja.Vrsta <> 2 and MT=" & MT & " and Kasa=" & kasa & " and Z=" & dtw.Rows(i)("Z") & " and Godina=" & dtw.Rows(i)("Godina") & " and MPRGlava.Datum BETWEEN '" & Format(Convert.ToDateTime(dtw.Rows(i)("Dat")), "yyyy-MM-dd") & "' and '" & Format(Convert.ToDateTime(dtw.Rows(i)("Dat")), "yyyy-MM-dd 23:59:59") & "')"
                    End If
                    dtporezi = SelectResult(stkomanda, Nothing, True)
                End If

                If IsDBNull(dtporezi.Rows(0)("Osn")) = True Then
                    red.Item("OsnPDV10") = 0
                Else
                    red.Item("OsnPDV10") = dtporezi.Rows(0)("Osn")
                End If
                If IsDBNull(dtporezi.Rows(0)("Por")) = True Then
                    red.Item("PDV10") = 0
                Else
                    red.Item("PDV10") = dtporezi.Rows(0)("Por")
                End If

                ' Rate 5 into OsnPDV5 and PDV5. Stopa must equal 5 exactly to match.
                If repka = True Then
                    If kasa = 0 Then
                        stkomanda = "Select sum(Osnovica) as Osn, Sum(IznosPoreza) as Por from MprPorezi where VrstaPoreza=0 and Stopa=5 and id in " & _
                        "(Select ID From MprGlava where MT=" & MT & " and MPRGlava.Datum BETWEEN '" & Format(Convert.ToDateTime(dtw.Rows(i)("Dat")), "yyyy-MM-dd") & "' and '" & Format(Convert.ToDateTime(dtw.Rows(i)("Dat")), "yyyy-MM-dd 23:59:59") & "')"
                    Else
                        stkomanda = "Select sum(Osnovica) as Osn, Sum(IznosPoreza) as Por from MprPorezi where VrstaPoreza=0 and Stopa=5 and id in " & _
                        "(Select ID From MprGlava where MT=" & MT & " and Kasa=" & kasa & " and Z=" & dtw.Rows(i)("Z") & " and Godina=" & dtw.Rows(i)("Godina") & " and MPRGlava.Datum BETWEEN '" & Format(Convert.ToDateTime(dtw.Rows(i)("Dat")), "yyyy-MM-dd") & "' and '" & Format(Convert.ToDateTime(dtw.Rows(i)("Dat")), "yyyy-MM-dd 23:59:59") & "')"
                    End If
                    dtporezi = SelectResult(stkomanda, Nothing, True)
                Else
                    If kasa = 0 Then
                        stkomanda = "Select sum(Osnovica) as Osn, Sum(IznosPoreza) as Por from MprPorezi where VrstaPoreza=0 and Stopa=5 and id in " & _
                        "(Select MprGlava.ID From MprGlava INNER JOIN MprPlacanja on MprGlava.ID=MprPlacanja.ID INNER JOIN VrstePlacanja on MprPlacanja.IDPlacanja=VrstePlacanja.ID where VrstePlacanja.Vrsta <> 2 and MT=" & MT & " and MPRGlava.Datum BETWEEN '" & Format(Convert.ToDateTime(dtw.Rows(i)("Dat")), "yyyy-MM-dd") & "' and '" & Format(Convert.ToDateTime(dtw.Rows(i)("Dat")), "yyyy-MM-dd 23:59:59") & "')"
                    Else
                        stkomanda = "Select sum(Osnovica) as Osn, Sum(IznosPoreza) as Por from MprPorezi where VrstaPoreza=0 and Stopa=5 and id in " & _
                        "(Select MprGlava.ID From MprGlava INNER JOIN MprPlacanja on MprGlava.ID=MprPlacanja.ID INNER JOIN VrstePlacanja on MprPlacanja.IDPlacanja=VrstePlacanja.ID where VrstePlacanja.Vrsta <> 2 and MT=" & MT & " and Kasa=" & kasa & " and Z=" & dtw.Rows(i)("Z") & " and Godina=" & dtw.Rows(i)("Godina") & " and MPRGlava.Datum BETWEEN '" & Format(Convert.ToDateTime(dtw.Rows(i)("Dat")), "yyyy-MM-dd") & "' and '" & Format(Convert.ToDateTime(dtw.Rows(i)("Dat")), "yyyy-MM-dd 23:59:59") & "')"
                    End If
                    dtporezi = SelectResult(stkomanda, Nothing, True)
                End If

                If IsDBNull(dtporezi.Rows(0)("Osn")) = True Then
                    red.Item("OsnPDV5") = 0
                Else
                    red.Item("OsnPDV5") = dtporezi.Rows(0)("Osn")
                End If

                If IsDBNull(dtporezi.Rows(0)("Por")) = True Then
                    red.Item("PDV5") = 0
                Else
                    red.Item("PDV5") = dtporezi.Rows(0)("Por")
                End If

                ' Rate 13 into OsnPDV13 and PDV13, the last of the VAT rates.
                If repka = True Then
                    If kasa = 0 Then
                        stkomanda = "Select sum(Osnovica) as Osn, Sum(IznosPoreza) as Por from MprPorezi where VrstaPoreza=0 and Stopa=13 and id in " & _
                        "(Select ID From MprGlava where MT=" & MT & " and MPRGlava.Datum BETWEEN '" & Format(Convert.ToDateTime(dtw.Rows(i)("Dat")), "yyyy-MM-dd") & "' and '" & Format(Convert.ToDateTime(dtw.Rows(i)("Dat")), "yyyy-MM-dd 23:59:59") & "')"
                    Else
                        stkomanda = "Select sum(Osnovica) as Osn, Sum(IznosPoreza) as Por from MprPorezi where VrstaPoreza=0 and Stopa=13 and id in " & _
                        "(Select ID From MprGlava where MT=" & MT & " and Kasa=" & kasa & " and Z=" & dtw.Rows(i)("Z") & " and Godina=" & dtw.Rows(i)("Godina") & " and MPRGlava.Datum BETWEEN '" & Format(Convert.ToDateTime(dtw.Rows(i)("Dat")), "yyyy-MM-dd") & "' and '" & Format(Convert.ToDateTime(dtw.Rows(i)("Dat")), "yyyy-MM-dd 23:59:59") & "')"
                    End If
                    dtporezi = SelectResult(stkomanda, Nothing, True)
                Else
                    If kasa = 0 Then
                        stkomanda = "Select sum(Osnovica) as Osn, Sum(IznosPoreza) as Por from MprPorezi where VrstaPoreza=0 and Stopa=13 and id in " & _
                        "(Select MprGlava.ID From MprGlava INNER JOIN MprPlacanja on MprGlava.ID=MprPlacanja.ID INNER JOIN VrstePlacanja on MprPlacanja.IDPlacanja=VrstePlacanja.ID where VrstePlacanja.Vrsta <> 2 and MT=" & MT & " and MPRGlava.Datum BETWEEN '" & Format(Convert.ToDateTime(dtw.Rows(i)("Dat")), "yyyy-MM-dd") & "' and '" & Format(Convert.ToDateTime(dtw.Rows(i)("Dat")), "yyyy-MM-dd 23:59:59") & "')"
                    Else
                        stkomanda = "Select sum(Osnovica) as Osn, Sum(IznosPoreza) as Por from MprPorezi where VrstaPoreza=0 and Stopa=13 and id in " & _
                        "(Select MprGlava.ID From MprGlava INNER JOIN MprPlacanja on MprGlava.ID=MprPlacanja.ID INNER JOIN VrstePlacanja on MprPlacanja.IDPlacanja=VrstePlacanja.ID where VrstePlacanja.Vrsta <> 2 and MT=" & MT & " and Kasa=" & kasa & " and Z=" & dtw.Rows(i)("Z") & " and Godina=" & dtw.Rows(i)("Godina") & " and MPRGlava.Datum BETWEEN '" & Format(Convert.ToDateTime(dtw.Rows(i)("Dat")), "yyyy-MM-dd") & "' and '" & Format(Convert.ToDateTime(dtw.Rows(i)("Dat")), "yyyy-MM-dd 23:59:59") & "')"
                    End If
                    dtporezi = SelectResult(stkomanda, Nothing, True)
                End If

                If IsDBNull(dtporezi.Rows(0)("Osn")) = True Then
                    red.Item("OsnPDV13") = 0
                Else
                    red.Item("OsnPDV13") = dtporezi.Rows(0)("Osn")
                End If

                If IsDBNull(dtporezi.Rows(0)("Por")) = True Then
                    red.Item("PDV13") = 0
                Else
                    red.Item("PDV13") = dtporezi.Rows(0)("Por")
                End If

                ' All VrstaPoreza = 1 rates are summed together into OsnPP and PP.
                If repka = True Then
                    If kasa = 0 Then
                        stkomanda = "Select sum(Osnovica) as Osn, Sum(IznosPoreza) as Por from MprPorezi where VrstaPoreza=1 and id in " & _
                        "(Select ID From MprGlava where MT=" & MT & " and MPRGlava.Datum BETWEEN '" & Format(Convert.ToDateTime(dtw.Rows(i)("Dat")), "yyyy-MM-dd") & "' and '" & Format(Convert.ToDateTime(dtw.Rows(i)("Dat")), "yyyy-MM-dd 23:59:59") & "')"
                    Else
                        stkomanda = "Select sum(Osnovica) as Osn, Sum(IznosPoreza) as Por from MprPorezi where VrstaPoreza=1 and id in " & _
                        "(Select ID From MprGlava where MT=" & MT & " and Kasa=" & kasa & " and Z=" & dtw.Rows(i)("Z") & " and Godina=" & dtw.Rows(i)("Godina") & " and MPRGlava.Datum BETWEEN '" & Format(Convert.ToDateTime(dtw.Rows(i)("Dat")), "yyyy-MM-dd") & "' and '" & Format(Convert.ToDateTime(dtw.Rows(i)("Dat")), "yyyy-MM-dd 23:59:59") & "')"
                    End If
                    dtporezi = SelectResult(stkomanda, Nothing, True)
                Else
                    If kasa = 0 Then
                        stkomanda = "Select sum(Osnovica) as Osn, Sum(IznosPoreza) as Por from MprPorezi where VrstaPoreza=1 and id in " & _
                        "(Select MprGlava.ID From MprGlava INNER JOIN MprPlacanja on MprGlava.ID=MprPlacanja.ID INNER JOIN VrstePlacanja on MprPlacanja.IDPlacanja=VrstePlacanja.ID where VrstePlacanja.Vrsta <> 2 and MT=" & MT & " and MPRGlava.Datum BETWEEN '" & Format(Convert.ToDateTime(dtw.Rows(i)("Dat")), "yyyy-MM-dd") & "' and '" & Format(Convert.ToDateTime(dtw.Rows(i)("Dat")), "yyyy-MM-dd 23:59:59") & "')"
                    Else
                        ' Consumption-tax totals per closing and day, with the payment filter kept
                        ' inside the IN subquery.
                        stkomanda = "Select sum(Osnovica) as Osn, Sum(IznosPoreza) as Por from MprPorezi where VrstaPoreza=1 and id in " & _
                        "(Select MprGlava.ID From MprGlava INNER JOIN MprPlacanja on MprGlava.ID=MprPlacanja.ID INNER JOIN VrstePlacanja on MprPlacanja.IDPlacanja=VrstePlacanja.ID where VrstePlacanja.Vrsta <> 2 and MT=" & MT & " and Kasa=" & kasa & " and Z=" & dtw.Rows(i)("Z") & " and Godina=" & dtw.Rows(i)("Godina") & " and MPRGlava.Datum BETWEEN '" & Format(Convert.ToDateTime(dtw.Rows(i)("Dat")), "yyyy-MM-dd") & "' and '" & Format(Convert.ToDateTime(dtw.Rows(i)("Dat")), "yyyy-MM-dd 23:59:59") & "')"
                    End If

                    dtporezi = SelectResult(stkomanda, Nothing, True)
                End If

                If IsDBNull(dtporezi.Rows(0)("Osn")) = True Then
                    red.Item("OsnPP") = 0
                Else
                    red.Item("OsnPP") = dtporezi.Rows(0)("Osn")
                End If

                If IsDBNull(dtporezi.Rows(0)("Por")) = True Then
                    red.Item("PP") = 0
                Else
                    red.Item("PP") = dtporezi.Rows(0)("Por")
                End If

                ' Not queried. Stored as 0 so the column sums stay numeric.
                red.Item("OsnPP0") = 0
                red.Item("PP0") = 0

                ' Bank transfers: payment Vrsta 3, with non-zero BrojR1 and Kupac. repka does not
                ' change this query.
                If kasa = 0 Then
                    ' The per-day bank-transfer query is the same as in the first overview:
                    ' location and day bounds, with no register filter.
                    stkomanda = " Select SUM(MprStavke.kolicina*MprStavke.mpc *(1-MprStavke.Popust/100) * (1-MprGlava.Popust/100)) as Virman from MPRGlava  inner join MPRStavke on MPRGlava.ID = MPRStavke.ID " & _
             " INNER JOIN MprPlacanja on MprGlava.ID=MprPlacanja.ID " & _
             " INNER JOIN VrstePlacanja on MprPlacanja.IDPlacanja=VrstePlacanja.ID " & _
             " where VrstePlacanja.Vrsta = 3 " & _
             " and MPRGlava.BrojR1 <> 0 and MPRGlava.Kupac <> 0 " & _
             " and mprglava.MT = " & MT & " and MPRGlava.Datum BETWEEN '" & Format(Convert.ToDateTime(dtw.Rows(i)("Dat")), "yyyy-MM-dd") & "' and '" & Format(Convert.ToDateTime(dtw.Rows(i)("Dat")), "yyyy-MM-dd 23:59:59") & "'"
                Else
                    ' Unlike pregled_obracuna_blagajne, the per-closing bank-transfer query also
                    ' carries the day bounds. Virman is therefore split by day like the rest of
                    ' the row.
                    stkomanda = " Select SUM(MprStavke.kolicina*MprStavke.mpc *(1-MprStavke.Popust/100) * (1-MprGlava.Popust/100)) as Virman from MPRGlava  inner join MPRStavke on MPRGlava.ID = MPRStavke.ID " & _
             " INNER JOIN MprPlacanja on MprGlava.ID=MprPlacanja.ID " & _
             " INNER JOIN VrstePlacanja on MprPlacanja.IDPlacanja=VrstePlacanja.ID " & _
             " where VrstePlacanja.Vrsta = 3 " & _
             " and MPRGlava.BrojR1 <> 0 and MPRGlava.Kupac <> 0 " & _
             " and MPRGlava.MT=" & MT & " and MprGlava.Kasa=" & kasa & " and Z=" & dtw.Rows(i)("Z") & " and Godina=" & dtw.Rows(i)("Godina") & " and MPRGlava.Datum BETWEEN '" & Format(Convert.ToDateTime(dtw.Rows(i)("Dat")), "yyyy-MM-dd") & "' and '" & Format(Convert.ToDateTime(dtw.Rows(i)("Dat")), "yyyy-MM-dd 23:59:59") & "'"
                End If
                virmani = SelectResult(stkomanda, Nothing, True)
                Virm = 0
                ' NULL here means no bank-transfer receipts for the row and is stored as 0.
                If IsDBNull(virmani.Rows(0)("Virman")) = True Then
                    Virm = 0
                Else
                    Virm = virmani.Rows(0)("Virman")
                End If
                red.Item("Virman") = Virm

                ' A row is added only once all of its queries have succeeded.
                pregled_obracuna.Rows.Add(red)
            Next
            ' The True call closes what the False call at the start opened on the success path.
            ' The Catch makes the same call on the error path.
            poruka_radim(True, "", "")
        Catch ex As Exception
            ' This call runs before XtraMessageBox.Show, so it completes before the modal box
            ' blocks the thread.
            poruka_radim(True, "", "")
            ' The error is shown but not rethrown, and the table filled so far is returned.
            XtraMessageBox.Show(ml_string(6314, "Greška pri učitavanju pregleda obračuna blagajne."), ml_string(6315, "Pregled obračuna blagajne"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        ' As in the other overview, the table is returned whether or not the loop finished.
        Return pregled_obracuna
    End Function

    ''' <summary>
    ''' Consumption-tax summary for the date range. There is one row per location, consumption tax
    ''' and rate that appear on receipts in the range. MT = 0 takes every location. MT = -1 takes
    ''' only locations with UgovorPUPP = 1. Any other value takes that single location. The result
    ''' has no per-register split.
    ''' </summary>
    Function Pregled_pp(ByVal MT As Long, ByVal kasa As Integer, ByVal repka As Boolean, ByVal datum_od As Date, ByVal datum_do As Date) As DataTable
        ' The table is created before the Try. Even a failure while adding columns still returns a
        ' DataTable, possibly without all of its columns.
        Dim pregled_obracuna As New DataTable 'prazna tabela u koju uzimamo podatke iz selecta

        Dim stkomanda As String = ""
        ' dtw lists the (MT, ID, Stopa) combinations with their names. dtporezi holds the one-row
        ' totals for the combination currently being processed.
        Dim dtw As DataTable 'drži rezultate upita
        Dim dtporezi As DataTable 'drzi rezultate upita
        dtw = Nothing
        dtporezi = Nothing

        ' Column creation and every query share this one Try. An error stops the loop and keeps
        ' the rows added before it.
        Try
            'definiranje kolona
            Dim Kolona1 As DataColumn = New DataColumn("Naziv", GetType(String))
            ' Naziv holds the tax name from PoreziPP. Stopa keeps the rate as a Decimal, so a
            ' fractional rate is stored as it is.
            Dim Kolona2 As DataColumn = New DataColumn("Stopa", GetType(Decimal))
            Dim Kolona3 As DataColumn = New DataColumn("Osnovica", GetType(Decimal))
            Dim Kolona4 As DataColumn = New DataColumn("Iznos", GetType(Decimal))
            ' MT and IDPP are Integer columns although the function's MT parameter is Long. Their
            ' values come from the listed rows, not from the parameter.
            Dim Kolona5 As DataColumn = New DataColumn("MT", GetType(Integer))
            Dim Kolona6 As DataColumn = New DataColumn("NazivMT", GetType(String))
            Dim Kolona7 As DataColumn = New DataColumn("IDPP", GetType(Integer))
            'dodavanje kolona tabeli
            pregled_obracuna.Columns.Add(Kolona1)
            pregled_obracuna.Columns.Add(Kolona2)
            pregled_obracuna.Columns.Add(Kolona3)
            pregled_obracuna.Columns.Add(Kolona4)
            pregled_obracuna.Columns.Add(Kolona5)
            pregled_obracuna.Columns.Add(Kolona6)
            pregled_obracuna.Columns.Add(Kolona7)


            ' MT here doubles as a selector. 0 and -1 are not looked up as locations but choose
            ' which locations to take.
            If MT = 0 Then
                ' The innermost select lists the distinct (MT, PorezID, Stopa) combinations of
                ' VrstaPoreza = 1 rows in the range. The inner joins to MT and PoreziPP add the
                ' location and tax names. They also drop any combination that has no match in
                ' either table. Rows are ordered by location, tax and rate.
                stkomanda = "select y.mt,y.nazivMT,Y.ID,Naziv,Y.Stopa from PoreziPP inner join " & _
                    "(select x.MT,NazivMT,ID,Stopa from MT inner join (select  MT, PorezID as ID, Stopa from MPRGlava inner join MPRPorezi on MPRGlava.ID=MPRPorezi.ID where MPRPorezi.VrstaPoreza=1 and Datum between '" & Format(datum_od, "yyyy-MM-dd") & "' and '" & Format(datum_do, "yyyy-MM-dd 23:59:59") & "' group by MT, PorezID, stopa)x on MT.MT=x.MT)y" & _
                    " on Porezipp.ID=y.ID Order by MT,ID,Stopa"
            ElseIf MT = -1 Then
                ' Only locations whose MT row has UgovorPUPP = 1 are kept.
                stkomanda = "select y.mt,y.nazivMT,Y.ID,Naziv,Y.Stopa from PoreziPP inner join " & _
                   "(select x.MT,NazivMT,ID,Stopa from MT inner join (select  MT, PorezID as ID, Stopa from MPRGlava inner join MPRPorezi on MPRGlava.ID=MPRPorezi.ID where MPRPorezi.VrstaPoreza=1 and Datum between '" & Format(datum_od, "yyyy-MM-dd") & "' and '" & Format(datum_do, "yyyy-MM-dd 23:59:59") & "' group by MT, PorezID, stopa)x on MT.MT=x.MT and MT.UgovorPUPP=1)y" & _
                   " on Porezipp.ID=y.ID Order by MT,ID,Stopa"
            Else
                ' The single location is filtered already in the innermost select, before
                ' grouping.
                stkomanda = "select y.mt,y.nazivMT,Y.ID,Naziv,Y.Stopa from PoreziPP inner join " & _
                  "(select x.MT,NazivMT,ID,Stopa from MT inner join (select  MT, PorezID as ID, Stopa from MPRGlava inner join MPRPorezi on MPRGlava.ID=MPRPorezi.ID where MPRPorezi.VrstaPoreza=1 and MprGlava.MT=" & MT & "and Datum between '" & Format(datum_od, "yyyy-MM-dd") & "' and '" & Format(datum_do, "yyyy-MM-dd 23:59:59") & "' " & _
                  " group by MT, PorezID, stopa)x on MT.MT=x.MT)y" & _
                  " on Porezipp.ID=y.ID Order by MT,ID,Stopa"
            End If
            ' Each listed row is one output row. The loop below issues one totals query per row.
            dtw = SelectResult(stkomanda, Nothing, True)

            ' j walks dtw in its MT, ID, Stopa order, so the output rows keep that order. Each
            ' totals query takes MT from the listed row, not from the parameter, so with MT = 0 or
            ' -1 every combination is summed for its own location.
            For j = 0 To dtw.Rows.Count - 1

                'sada ovo popuniti
                If repka = True Then
                    ' Stopa is turned into text using the current culture. Where that culture uses
                    ' a decimal comma, a rate of 2.5 would come out as "2,5", which SQL would read
                    ' as two separate values. The comma is therefore replaced by a point. Both
                    ' sums are rounded to 6 decimals in SQL.
                    stkomanda = "Select round(sum(Osnovica),6) as Osn, round(sum(IznosPoreza),6) as Porez from MprPorezi where VrstaPoreza=1 and PorezID=" & dtw.Rows(j)("ID") & " and MprPorezi.Stopa= " & Replace(dtw.Rows(j)("Stopa"), ",", ".") & " and id in (Select ID from MprGlava where MT=" & dtw.Rows(j)("MT") & " and Datum between '" & Format(datum_od, "yyyy-MM-dd") & "' and '" & Format(datum_do, "yyyy-MM-dd 23:59:59") & "')"
                Else
                    ' With repka False, only receipts with a payment whose Vrsta is not 2 count.
                    ' GROUP BY ID puts each receipt once in the IN list. The date range is the
                    ' whole datum_od to datum_do range, not a single day.
                    stkomanda = "Select round(sum(Osnovica),6) as Osn, round(sum(IznosPoreza),6) as Porez from MprPorezi where VrstaPoreza=1  and PorezID=" & dtw.Rows(j)("ID") & " and MprPorezi.Stopa = " & Replace(dtw.Rows(j)("Stopa"), ",", ".") & " and id in (Select MPRGlava.ID from MprGlava inner join MPRPlacanja on MPRGlava.ID=MPRPlacanja.ID " & _
                        " inner join VrstePlacanja on MPRPlacanja.IDPlacanja=VrstePlacanja.ID " & _
                        " where VrstePlacanja.Vrsta<>2 and MprGlava.MT=" & dtw.Rows(j)("MT") & " and MprGlava.Datum between '" & Format(datum_od, "yyyy-MM-dd") & "' and '" & Format(datum_do, "yyyy-MM-dd 23:59:59") & "' GROUP BY dbo.MPRGlava.id)"
                End If

                ' The totals query has no GROUP BY, so it returns exactly one row even when no tax
                ' row matches.
                dtporezi = SelectResult(stkomanda, Nothing, True)

                ' The row is filled from dtw first and then from the totals.
                Dim red As DataRow = pregled_obracuna.NewRow
                ' Naziv comes from PoreziPP and NazivMT from the MT table. IDPP carries the
                ' PorezID of the combination.
                red.Item("Naziv") = dtw.Rows(j)("Naziv")
                ' Stopa is stored from dtw, not from the totals query, so it remains the listed
                ' rate even when the totals are NULL.
                red.Item("Stopa") = dtw.Rows(j)("Stopa")
                red.Item("MT") = dtw.Rows(j)("MT")
                red.Item("NazivMT") = dtw.Rows(j)("NazivMT")
                red.Item("IDPP") = dtw.Rows(j)("ID")

                ' When no tax row matches, the sums are NULL. The row is still kept, with 0 in
                ' both Osnovica and Iznos. Only Osn is tested.
                If IsDBNull(dtporezi.Rows(0)("Osn")) = True Then
                    red.Item("Osnovica") = 0
                    red.Item("Iznos") = 0
                Else
                    ' Rounding to 6 decimals happens in SQL. For example, a base sum of 10.1234567
                    ' arrives here as 10.123457.
                    red.Item("Osnovica") = dtporezi.Rows(0)("Osn")
                    red.Item("Iznos") = dtporezi.Rows(0)("Porez")
                End If
                pregled_obracuna.Rows.Add(red)
            Next

        Catch ex As Exception
            ' Unlike the settlement overviews, this shows the exception text itself. The rows
            ' added so far are still returned.
            XtraMessageBox.Show(ex.Message, ml_string(6316, "Greška kod prikaza poreza na potrošnju "), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        ' The table is returned after the Catch as well, so the caller always gets a table,
        ' possibly with fewer rows than dtw listed.
        Return pregled_obracuna
    End Function
End Module
