' Builds a per-MT (cost centre) turnover breakdown for a date range, shows it in DataGridView1 and
' prints the same table through a Crystal report. Loading fills cboMT with the active cost centres
' plus a synthetic entry 0 meaning all of them, and preselects the current month. btnPrikazi reads
' the per-PPID rates in MTPP and walks them as a control break. For each cost centre it runs six
' aggregate queries over MprGlava documents and closed, non-cancelled OtpremnicaG documents,
' filling one row of an in-memory DataTable. btnIspis reads that table back from
' DataGridView1.DataSource, so it prints whatever the last btnPrikazi run produced.
Imports SmartOffice
Imports DevExpress.XtraCharts
Imports System.Data.OleDb
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Public Class frmPregledRealizacije_Detaljno
    ''' <summary>
    ''' Prepares the filters only; no figures are computed until btnPrikazi is clicked.
    ''' </summary>
    Private Sub frmPregledRealizacije_Detaljno_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' UNION, not UNION ALL, collapses the constant row that the second SELECT yields once per
        ' MT row into a single entry. Ordering by MT places code 0 before any positive code, so
        ' the "all cost centres" entry heads the list.
        Dim TabMT As DataTable = SelectResult("SELECT MT,NazivMT from MT where Aktivan=1 UNION " & _
                                              "SELECT 0 as MT, 'SVA MJESTA TROŠKA' as NazivMT from MT order by MT", Nothing, True)
        cboMT.DataSource = TabMT
        cboMT.DisplayMember = "NazivMT"
        ' ValueMember makes SelectedValue the numeric MT code, which btnPrikazi tests for 0 and
        ' splices into its queries.
        cboMT.ValueMember = "MT"

        ' The range defaults to the whole current month. In a 30-day month DaysInMonth returns 30,
        ' so the range runs from day 1 to day 30.
        dtpDatumOd.Value = DateSerial(Date.Now.Year, Date.Now.Month, 1)
        dtpDatumDo.Value = DateSerial(Date.Now.Year, Date.Now.Month, DateTime.DaysInMonth(Date.Now.Year, Date.Now.Month))

        ' The progress bar stays hidden until btnPrikazi drives it over the MTPP rows.
        prog.Visible = False

    End Sub
    Private Sub btnOdustani_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOdustani.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Builds the result table column by column, then fills one row per cost centre from several
    ''' aggregate queries and binds it to the grid. The work runs synchronously on the UI thread.
    ''' </summary>
    Private Sub btnPrikazi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrikazi.Click

        Try
            ' The poruka_radim call with False comes before the work and is paired with the call
            ' with True once the grid is bound. DoEvents lets pending window messages run before
            ' the long synchronous queries start. If this step throws, the paired call with True
            ' runs at once.
            poruka_radim(False, "", "")
            Application.DoEvents()

        Catch ex As Exception
            poruka_radim(True, "", "")
        End Try

        ' The result table is created anew on every click. Rebinding it at the end replaces
        ' whatever an earlier run showed.
        Dim tabPregledRealizacije As New DataTable
        Dim NazivMT As String = ""
        ' These four hold the MTPP rates of the cost centre being collected. They are filled by
        ' PPID as rows are visited and cleared when the next cost centre is seeded.
        Dim StopaPP1 As Decimal = 0.0
        Dim StopaPP2 As Decimal = 0.0
        Dim StopaPP3 As Decimal = 0.0
        Dim StopaPP4 As Decimal = 0.0
        Dim MT As Integer

        ' The document totals are declared once and reused for every cost centre. They are reset
        ' before each query pass, so no cost centre inherits a rate that only an earlier one had.
        Dim Netto As Decimal = 0.0
        Dim OsnPDV0 As Decimal = 0.0
        Dim OsnPDV5 As Decimal = 0.0
        Dim OsnPDV10 As Decimal = 0.0
        Dim OsnPDV13 As Decimal = 0.0
        Dim OsnPDV22 As Decimal = 0.0
        Dim OsnPDV23 As Decimal = 0.0
        Dim OsnPDV25 As Decimal = 0.0
        Dim PDV5 As Decimal = 0.0
        Dim PDV10 As Decimal = 0.0
        Dim PDV13 As Decimal = 0.0
        Dim PDV22 As Decimal = 0.0
        Dim PDV23 As Decimal = 0.0
        Dim PDV25 As Decimal = 0.0

        Dim OsnPP1 As Decimal = 0.0
        Dim OsnPP2 As Decimal = 0.0
        Dim OsnPP3 As Decimal = 0.0
        Dim OsnPP4 As Decimal = 0.0
        Dim IznosPP1 As Decimal = 0.0
        Dim IznosPP2 As Decimal = 0.0
        Dim IznosPP3 As Decimal = 0.0
        Dim IznosPP4 As Decimal = 0.0

        ' Each column matches a field assigned below. btnIspis passes the finished table to the
        ' report unchanged, so renaming a column here changes what the report receives.
        Dim DataColumn0 As New DataColumn("MT", GetType(Integer))
        Dim DataColumn1 As New DataColumn("NazivMT", GetType(String))
        Dim DataColumn2 As New DataColumn("Brutto", GetType(Decimal))
        Dim DataColumn3 As New DataColumn("Netto", GetType(Decimal))
        Dim DataColumn4 As New DataColumn("OsnPDV0", GetType(Decimal))
        Dim DataColumn5a As New DataColumn("OsnPDV10", GetType(Decimal))
        Dim DataColumn5b As New DataColumn("PDV10", GetType(Decimal))
        Dim DataColumn6a As New DataColumn("OsnPDV22", GetType(Decimal))
        Dim DataColumn6b As New DataColumn("PDV22", GetType(Decimal))
        Dim DataColumn6c As New DataColumn("OsnPDV23", GetType(Decimal))
        Dim DataColumn6d As New DataColumn("PDV23", GetType(Decimal))
        Dim DataColumn6e As New DataColumn("OsnPDV25", GetType(Decimal))
        Dim DataColumn6f As New DataColumn("PDV25", GetType(Decimal))
        Dim DataColumn6 As New DataColumn("PDVUk", GetType(Decimal))
        Dim DataColumn7 As New DataColumn("StopaPP1", GetType(Decimal))
        Dim DataColumn8 As New DataColumn("OsnovicaPP1", GetType(Decimal))
        Dim DataColumn9 As New DataColumn("PP1", GetType(Decimal))
        Dim DataColumn10 As New DataColumn("StopaPP2", GetType(Decimal))
        Dim DataColumn11 As New DataColumn("OsnovicaPP2", GetType(Decimal))
        Dim DataColumn12 As New DataColumn("PP2", GetType(Decimal))
        Dim DataColumn13 As New DataColumn("StopaPP3", GetType(Decimal))
        Dim DataColumn14 As New DataColumn("OsnovicaPP3", GetType(Decimal))
        Dim DataColumn15 As New DataColumn("PP3", GetType(Decimal))
        Dim DataColumn16 As New DataColumn("StopaPP4", GetType(Decimal))
        Dim DataColumn17 As New DataColumn("OsnovicaPP4", GetType(Decimal))
        Dim DataColumn18 As New DataColumn("PP4", GetType(Decimal))
        Dim DataColumn19 As New DataColumn("OsnovicaPPUk", GetType(Decimal))
        Dim DataColumn20 As New DataColumn("PPUk", GetType(Decimal))
        Dim DataColumn21 As New DataColumn("ReprBrutto", GetType(Decimal))
        Dim DataColumn22 As New DataColumn("ReprNetto", GetType(Decimal))
        Dim DataColumn23 As New DataColumn("ReprNC", GetType(Decimal))
        Dim DataColumn24 As New DataColumn("OsnPDV13", GetType(Decimal))
        Dim DataColumn25 As New DataColumn("PDV13", GetType(Decimal))
        Dim DataColumn26 As New DataColumn("OsnPDV5", GetType(Decimal))
        Dim DataColumn27 As New DataColumn("PDV5", GetType(Decimal))

        tabPregledRealizacije.Columns.Add(DataColumn0)
        tabPregledRealizacije.Columns.Add(DataColumn1)
        tabPregledRealizacije.Columns.Add(DataColumn2)
        tabPregledRealizacije.Columns.Add(DataColumn3)
        tabPregledRealizacije.Columns.Add(DataColumn4)
        tabPregledRealizacije.Columns.Add(DataColumn5a)
        tabPregledRealizacije.Columns.Add(DataColumn5b)
        tabPregledRealizacije.Columns.Add(DataColumn6a)
        tabPregledRealizacije.Columns.Add(DataColumn6b)
        tabPregledRealizacije.Columns.Add(DataColumn6c)
        tabPregledRealizacije.Columns.Add(DataColumn6d)
        tabPregledRealizacije.Columns.Add(DataColumn6e)
        tabPregledRealizacije.Columns.Add(DataColumn6f)
        tabPregledRealizacije.Columns.Add(DataColumn6)
        tabPregledRealizacije.Columns.Add(DataColumn7)
        tabPregledRealizacije.Columns.Add(DataColumn8)
        tabPregledRealizacije.Columns.Add(DataColumn9)
        tabPregledRealizacije.Columns.Add(DataColumn10)
        tabPregledRealizacije.Columns.Add(DataColumn11)
        tabPregledRealizacije.Columns.Add(DataColumn12)
        tabPregledRealizacije.Columns.Add(DataColumn13)
        tabPregledRealizacije.Columns.Add(DataColumn14)
        tabPregledRealizacije.Columns.Add(DataColumn15)
        tabPregledRealizacije.Columns.Add(DataColumn16)
        tabPregledRealizacije.Columns.Add(DataColumn17)
        tabPregledRealizacije.Columns.Add(DataColumn18)
        tabPregledRealizacije.Columns.Add(DataColumn19)
        tabPregledRealizacije.Columns.Add(DataColumn20)
        tabPregledRealizacije.Columns.Add(DataColumn21)
        tabPregledRealizacije.Columns.Add(DataColumn22)
        tabPregledRealizacije.Columns.Add(DataColumn23)
        ' Columns appear in the grid in the order they are added, so OsnPDV13, PDV13, OsnPDV5 and
        ' PDV5 show after the Repr columns rather than beside the other PDV columns.
        tabPregledRealizacije.Columns.Add(DataColumn24)
        tabPregledRealizacije.Columns.Add(DataColumn25)
        tabPregledRealizacije.Columns.Add(DataColumn26)
        tabPregledRealizacije.Columns.Add(DataColumn27)

        'glavna SQL naredba, u ovisnosti o odabranom MT

        Dim mSQL As String
        ' SelectedValue is an Object, and the comparison with 0 is late-bound. Choosing the
        ' synthetic entry lists every active cost centre. Choosing a specific code skips the
        ' Aktivan filter, although the combo only offers active ones.
        If cboMT.SelectedValue = 0 Then
            ' The inner join with MTPP drops any cost centre that has no MTPP row, so such a cost
            ' centre gets no result row at all.
            mSQL = "select MT.MT, MT.NazivMT , MTPP.PPID, mtpp.Stopa " & _
                        "from mt inner join MTPP on MT.MT=MTPP.MT " & _
                        "where MT.Aktivan=1 order by MT.MT,MTPP.PPID "
        Else
            mSQL = "select MT.MT, MT.NazivMT , MTPP.PPID, mtpp.Stopa " & _
                         "from mt inner join MTPP on MT.MT=MTPP.MT " & _
                         "where MT.MT=" & cboMT.SelectedValue & " " & _
                         "order by MT.MT,MTPP.PPID "
        End If
        ' Rows come sorted by MT then PPID. The control break below depends on this order to keep
        ' each cost centre's rows together.
        Dim tabMT As DataTable = SelectResult(mSQL, Nothing, True)

        ' The first cost centre is seeded here. On an empty result MT keeps its Integer default of
        ' 0, the loop never runs, and an empty table is bound.
        If tabMT.Rows.Count > 0 Then
            MT = CInt(tabMT.Rows(0).Item("MT"))
            NazivMT = CStr(tabMT.Rows(0).Item("NazivMT"))
        End If

        prog.Visible = True
        ' Maximum equals the number of MTPP rows, and the bar value advances by one per row
        ' visited.
        prog.Maximum = tabMT.Rows.Count
        prog.Value = 0

        ' Rows (MT 1, PPID 1, 5), (MT 1, PPID 2, 3), (MT 2, PPID 1, 4) flow as follows. At i = 0
        ' the next MT matches, so StopaPP1 = 5. At i = 1 the next MT differs, so StopaPP2 = 3 and
        ' MT 1 is written with rates 5, 3, 0, 0. At i = 2 the last row sets StopaPP1 = 4 and MT 2
        ' is written with 4, 0, 0, 0.
        For i As Integer = 0 To tabMT.Rows.Count - 1 Step 1
            prog.Value = i
            ' Control break over rows sorted by MT then PPID, so each cost centre's rows are
            ' contiguous. A result row is written for the cost centre held in MT when row i + 1
            ' starts a different one, or when row i is the last row. MT is then reseeded from row
            ' i + 1 and the rates are cleared; each row records its own rate as the loop reaches it.
            If i = tabMT.Rows.Count - 1 OrElse tabMT.Rows(i + 1).Item("MT") <> MT Then

                ' These rate assignments run before the row is written, so row i's own PPID rate
                ' is included in the cost centre being written.
                If tabMT.Rows(i).Item("PPID") = 1 Then StopaPP1 = CDec(tabMT.Rows(i).Item("Stopa"))
                ' The item comparisons against 1 to 4 are late-bound on Object values. A PPID
                ' outside 1 to 4 sets no rate.
                If tabMT.Rows(i).Item("PPID") = 2 Then StopaPP2 = CDec(tabMT.Rows(i).Item("Stopa"))
                If tabMT.Rows(i).Item("PPID") = 3 Then StopaPP3 = CDec(tabMT.Rows(i).Item("Stopa"))
                If tabMT.Rows(i).Item("PPID") = 4 Then StopaPP4 = CDec(tabMT.Rows(i).Item("Stopa"))

                Dim DataRow As DataRow

                DataRow = tabPregledRealizacije.NewRow
                DataRow.Item("MT") = MT
                DataRow.Item("NazivMT") = NazivMT

                ' The rates written are the ones configured in MTPP, not rates derived from the
                ' documents. The PP bases and amounts further down come from the documents
                ' themselves.
                DataRow.Item("StopaPP1") = StopaPP1
                DataRow.Item("StopaPP2") = StopaPP2
                DataRow.Item("StopaPP3") = StopaPP3
                DataRow.Item("StopaPP4") = StopaPP4

                ' Brutto adds payments on MprGlava documents whose payment type has Vrsta other
                ' than 2 to the gross of closed, non-cancelled OtpremnicaG lines, where each line
                ' contributes Kolicina × (VPC − RabatIznos + PDVIznos). SUM ignores a NULL branch,
                ' so payments 100 with no delivery notes give 100, and 100 plus 50 give 150. The
                ' range covers whole days from 00:00:00 of the first to 23:59:59 of the last, and
                ' the pickers' time parts are dropped.
                Dim SQL1 As DataTable = SelectResult("SELECT SUM(x.Brutto) as Brutto from (" & _
                                                            "Select sum(Mprplacanja.Iznos) as Brutto from MprGlava  " & _
                                                            "inner join MPRPlacanja on MPRGlava.ID=MPRPlacanja.ID  " & _
                                                            "inner join VrstePlacanja on MPRPlacanja.IDPlacanja=VrstePlacanja.ID  " & _
                                                            "where MprGlava.MT=" & MT & " and " & _
                                                            "VrstePlacanja.Vrsta<>2  " & _
                                                            "and MprGlava.Datum Between '" & _
                                                            Format(dtpDatumOd.Value, "yyyy-MM-dd 00:00:00") & "' and '" & _
                                                            Format(dtpDatumDo.Value, "yyyy-MM-dd 23:59:59") & "' " & _
                                                            "UNION ALL Select SUM(OtpremnicaS.Kolicina*(OtpremnicaS.VPC-OtpremnicaS.RabatIznos+OtpremnicaS.PDVIznos)) AS Brutto FROM " & _
                                                            "OtpremnicaG INNER JOIN " & _
                                                            " OtpremnicaS ON OtpremnicaG.ID = OtpremnicaS.ID INNER JOIN " & _
                                                            "MT on OtpremnicaG.MT=MT.MT " & _
                                                            "WHERE OtpremnicaG.Datum Between '" & _
                                                             Format(dtpDatumOd.Value, "yyyy-MM-dd 00:00:00") & "' and '" & _
                                                             Format(dtpDatumDo.Value, "yyyy-MM-dd 23:59:59") & "' and OtpremnicaG.Zakljuceno=1 and OtpremnicaG.storno=0 and OtpremnicaG.MT=" & MT & ")x", Nothing, True)
                ' The outer SUM is NULL only when neither branch found anything, and that case is
                ' stored as 0.
                If IsDBNull(SQL1.Rows(0).Item("Brutto")) Then
                    DataRow.Item("Brutto") = 0
                Else
                    DataRow.Item("Brutto") = SQL1.Rows(0).Item("Brutto")
                End If

                ' The totals are cleared here for the current cost centre, before SQL2 is read.
                Netto = 0.0
                OsnPDV0 = 0.0
                OsnPDV5 = 0.0
                OsnPDV10 = 0.0
                OsnPDV13 = 0.0
                OsnPDV22 = 0.0
                OsnPDV23 = 0.0
                OsnPDV25 = 0.0

                PDV5 = 0.0
                PDV10 = 0.0
                PDV13 = 0.0
                PDV22 = 0.0
                PDV23 = 0.0
                PDV25 = 0.0

                ' Net by rate merges MprGlava tax lines with VrstaPoreza 0 with OtpremnicaG lines
                ' valued at Kolicina × FakturnaCijena. The outer GROUP BY x.Stopa then folds the
                ' two sources into one row per rate. An MprGlava document qualifies when it has at
                ' least one payment whose Vrsta is not 2.
                Dim SQL2 As DataTable = SelectResult("Select x.Stopa, SUM(x.Netto) as Netto from (" & _
                                                             "Select Stopa,sum(MprPorezi.Osnovica) as Netto from MprGlava " & _
                                                             "inner join MprPorezi on MprGlava.ID=MprPorezi.ID  " & _
                                                             "where MprGlava.MT=" & MT & " and " & _
                                                             "MprPorezi.VrstaPoreza=0  " & _
                                                             "and exists (select 1 from MPRPlacanja inner join VrstePlacanja on MPRPlacanja.IDPlacanja=VrstePlacanja.ID " & _
                                                             "where MPRPlacanja.ID=MprGlava.ID and VrstePlacanja.Vrsta<>2)  " & _
                                                             "and MprGlava.Datum Between '" & _
                                                             Format(dtpDatumOd.Value, "yyyy-MM-dd 00:00:00") & "' and '" & _
                                                             Format(dtpDatumDo.Value, "yyyy-MM-dd 23:59:59") & "' group by Stopa " & _
                                                             "UNION ALL Select OtpremnicaS.PDVStopa as Stopa, SUM(OtpremnicaS.Kolicina*OtpremnicaS.FakturnaCijena) as Netto " & _
                                                             "from OtpremnicaG INNER JOIN OtpremnicaS on OtpremnicaG.id = OtpremnicaS.id " & _
                                                             "where OtpremnicaG.Datum Between '" & _
                                                             Format(dtpDatumOd.Value, "yyyy-MM-dd 00:00:00") & "' and '" & _
                                                             Format(dtpDatumDo.Value, "yyyy-MM-dd 23:59:59") & "' and OtpremnicaG.Zakljuceno=1 and OtpremnicaG.Storno=0 " & _
                                                             "and OtpremnicaG.MT=" & MT & " " & _
                                                             "group by OtpremnicaS.PDVStopa)x group by x.Stopa order by x.Stopa", Nothing, True)

                ' Because each rate appears only once after the outer grouping, the bases are
                ' assigned rather than added. Netto alone accumulates across all rows.
                For ii As Integer = 0 To SQL2.Rows.Count - 1

                    Netto += SQL2.Rows(ii).Item("Netto")
                    ' A rate outside 0, 5, 10, 13, 22, 23 and 25 still adds to Netto but fills no
                    ' base or PDV column. Netto can therefore exceed the sum of the listed bases.
                    If SQL2.Rows(ii).Item("Stopa") = 0 Then
                        OsnPDV0 = CDec(SQL2.Rows(ii).Item("Netto"))

                    ElseIf SQL2.Rows(ii).Item("Stopa") = 10 Then
                        OsnPDV10 = CDec(SQL2.Rows(ii).Item("Netto"))
                        ' PDV is recomputed as base × rate / 100 rather than read from stored tax
                        ' amounts. A base of 1000 at rate 10 gives 100.
                        PDV10 = OsnPDV10 * SQL2.Rows(ii).Item("Stopa") / 100

                    ElseIf SQL2.Rows(ii).Item("Stopa") = 22 Then
                        OsnPDV22 = CDec(SQL2.Rows(ii).Item("Netto"))
                        PDV22 = OsnPDV22 * SQL2.Rows(ii).Item("Stopa") / 100

                    ElseIf SQL2.Rows(ii).Item("Stopa") = 23 Then
                        OsnPDV23 = CDec(SQL2.Rows(ii).Item("Netto"))
                        PDV23 = OsnPDV23 * SQL2.Rows(ii).Item("Stopa") / 100

                    ElseIf SQL2.Rows(ii).Item("Stopa") = 25 Then
                        OsnPDV25 = CDec(SQL2.Rows(ii).Item("Netto"))
                        ' Rows (0, 200) and (25, 1000) give Netto 1200, OsnPDV0 200, OsnPDV25 1000
                        ' and PDV25 250.
                        PDV25 = OsnPDV25 * SQL2.Rows(ii).Item("Stopa") / 100

                    ElseIf SQL2.Rows(ii).Item("Stopa") = 13 Then
                        OsnPDV13 = CDec(SQL2.Rows(ii).Item("Netto"))
                        PDV13 = OsnPDV13 * SQL2.Rows(ii).Item("Stopa") / 100

                    ElseIf SQL2.Rows(ii).Item("Stopa") = 5 Then
                        OsnPDV5 = CDec(SQL2.Rows(ii).Item("Netto"))
                        PDV5 = OsnPDV5 * SQL2.Rows(ii).Item("Stopa") / 100

                    End If

                Next

                DataRow.Item("Netto") = Netto
                DataRow.Item("OsnPDV0") = OsnPDV0
                DataRow.Item("OsnPDV5") = OsnPDV5
                DataRow.Item("OsnPDV10") = OsnPDV10
                DataRow.Item("OsnPDV13") = OsnPDV13
                DataRow.Item("OsnPDV22") = OsnPDV22
                DataRow.Item("OsnPDV23") = OsnPDV23
                DataRow.Item("OsnPDV25") = OsnPDV25

                DataRow.Item("PDV5") = PDV5
                DataRow.Item("PDV10") = PDV10
                DataRow.Item("PDV13") = PDV13
                DataRow.Item("PDV22") = PDV22
                DataRow.Item("PDV23") = PDV23
                DataRow.Item("PDV25") = PDV25

                ' Rate 0 is left out of the total because it carries no tax. With only the 25 row
                ' above, PDVUk is 250.
                DataRow.Item("PDVUk") = PDV5 + PDV10 + PDV13 + PDV22 + PDV23 + PDV25

                ' PP figures come only from MprGlava tax lines with VrstaPoreza 1, grouped by
                ' PorezID. Both base and amount are the stored sums, not recomputed from a rate,
                ' and OtpremnicaG documents do not contribute here.
                Dim SQL3 As DataTable = SelectResult("Select PorezID, sum(MprPorezi.Osnovica) as Netto, Sum(IznosPoreza) as Porez " & _
                                                             "from MprGlava  " & _
                                                             "inner join MprPorezi on MprGlava.ID=MprPorezi.ID  " & _
                                                             "where MprGlava.MT=" & MT & " and " & _
                                                             "MprPorezi.VrstaPoreza=1  " & _
                                                             "and exists (select 1 from MPRPlacanja inner join VrstePlacanja on MPRPlacanja.IDPlacanja=VrstePlacanja.ID " & _
                                                             "where MPRPlacanja.ID=MprGlava.ID and VrstePlacanja.Vrsta<>2)  " & _
                                                             "and MprGlava.Datum Between '" & _
                                                             Format(dtpDatumOd.Value, "yyyy-MM-dd 00:00:00") & "' and '" & _
                                                             Format(dtpDatumDo.Value, "yyyy-MM-dd 23:59:59") & "' " & _
                                                             "group by PorezID", Nothing, True)
                ' The PP totals are reset for each cost centre, so a PorezID missing from this
                ' cost centre's result stays at 0.
                OsnPP1 = 0.0
                OsnPP2 = 0.0
                OsnPP3 = 0.0
                OsnPP4 = 0.0
                IznosPP1 = 0.0
                IznosPP2 = 0.0
                IznosPP3 = 0.0
                IznosPP4 = 0.0
                ' PorezID values 1 to 4 map to the four PP column groups. Any other PorezID is
                ' ignored and is left out of the totals as well.
                For ii As Integer = 0 To SQL3.Rows.Count - 1

                    If SQL3.Rows(ii).Item("PorezID") = 1 Then
                        OsnPP1 = CDec(SQL3.Rows(ii).Item("Netto"))
                        IznosPP1 = CDec(SQL3.Rows(ii).Item("Porez"))
                    ElseIf SQL3.Rows(ii).Item("PorezID") = 2 Then
                        OsnPP2 = CDec(SQL3.Rows(ii).Item("Netto"))
                        IznosPP2 = CDec(SQL3.Rows(ii).Item("Porez"))
                    ElseIf SQL3.Rows(ii).Item("PorezID") = 3 Then
                        OsnPP3 = CDec(SQL3.Rows(ii).Item("Netto"))
                        IznosPP3 = CDec(SQL3.Rows(ii).Item("Porez"))
                    ElseIf SQL3.Rows(ii).Item("PorezID") = 4 Then
                        OsnPP4 = CDec(SQL3.Rows(ii).Item("Netto"))
                        IznosPP4 = CDec(SQL3.Rows(ii).Item("Porez"))
                    End If
                Next
                DataRow.Item("OsnovicaPP1") = OsnPP1
                DataRow.Item("PP1") = IznosPP1
                DataRow.Item("OsnovicaPP2") = OsnPP2
                DataRow.Item("PP2") = IznosPP2
                DataRow.Item("OsnovicaPP3") = OsnPP3
                DataRow.Item("PP3") = IznosPP3
                DataRow.Item("OsnovicaPP4") = OsnPP4
                DataRow.Item("PP4") = IznosPP4

                ' DataRow lookup by column name falls back to a case-insensitive match, so
                ' "OsnovicaPPuk" and "PPuk" reach the OsnovicaPPUk and PPUk columns added above.
                DataRow.Item("OsnovicaPPuk") = OsnPP1 + OsnPP2 + OsnPP3 + OsnPP4
                DataRow.Item("PPuk") = IznosPP1 + IznosPP2 + IznosPP3 + IznosPP4

                ' ReprBrutto is the complement of the payment part of Brutto, summing only
                ' payments whose payment type has Vrsta = 2 and leaving out OtpremnicaG documents.
                Dim SQL4 As DataTable = SelectResult("Select sum(Mprplacanja.Iznos) as ReprBrutto from MprGlava  " & _
                                                            "inner join MPRPlacanja on MPRGlava.ID=MPRPlacanja.ID  " & _
                                                            "inner join VrstePlacanja on MPRPlacanja.IDPlacanja=VrstePlacanja.ID  " & _
                                                            "where MprGlava.MT=" & MT & " and " & _
                                                            "VrstePlacanja.Vrsta=2  " & _
                                                            "and MprGlava.Datum Between '" & _
                                                             Format(dtpDatumOd.Value, "yyyy-MM-dd 00:00:00") & "' and '" & _
                                                             Format(dtpDatumDo.Value, "yyyy-MM-dd 23:59:59") & "'", Nothing, True)
                ' A cost centre with no such payments in the range yields NULL, which is stored as
                ' 0.
                If IsDBNull(SQL4.Rows(0).Item("ReprBrutto")) Then
                    DataRow.Item("ReprBrutto") = 0
                Else
                    DataRow.Item("ReprBrutto") = SQL4.Rows(0).Item("ReprBrutto")
                End If


                ' This uses the same EXISTS test as SQL2 with Vrsta = 2 instead of Vrsta <> 2. A
                ' document that carries payments of both kinds passes both tests, so its whole
                ' base is counted in Netto and in ReprNetto.
                Dim SQL5 As DataTable = SelectResult("Select sum(MprPorezi.Osnovica) as ReprNetto from MprGlava " & _
                                                     "inner join MprPorezi on MprGlava.ID=MprPorezi.ID  " & _
                                                     "where MprGlava.MT=" & MT & " and MprPorezi.VrstaPoreza=0  and exists (select 1 from MPRPlacanja inner join VrstePlacanja on MPRPlacanja.IDPlacanja=VrstePlacanja.ID where MPRPlacanja.ID=MprGlava.ID and VrstePlacanja.Vrsta=2)  and MprGlava.Datum Between '" & _
                                                    Format(dtpDatumOd.Value, "yyyy-MM-dd 00:00:00") & "' and '" & _
                                                    Format(dtpDatumDo.Value, "yyyy-MM-dd 23:59:59") & "'", Nothing, True)
                If IsDBNull(SQL5.Rows(0).Item("ReprNetto")) Then
                    DataRow.Item("ReprNetto") = 0
                Else
                    DataRow.Item("ReprNetto") = SQL5.Rows(0).Item("ReprNetto")
                End If

                ' ReprNC values the items of the same Vrsta = 2 documents at NC × Kolicina.
                Dim SQL6 As DataTable = SelectResult("Select sum(MprStavke.NC*MprStavke.Kolicina) as ReprNC from MprGlava  inner join MprStavke on MprGlava.ID=MprStavke.ID  where MprGlava.MT=" & MT & " and exists (select 1 from MPRPlacanja inner join VrstePlacanja on MPRPlacanja.IDPlacanja=VrstePlacanja.ID where MPRPlacanja.ID=MprGlava.ID and VrstePlacanja.Vrsta=2)  and MprGlava.Datum Between '" & _
                                                      Format(dtpDatumOd.Value, "yyyy-MM-dd 00:00:00") & "' and '" & _
                                                      Format(dtpDatumDo.Value, "yyyy-MM-dd 23:59:59") & "'", Nothing, True)
                If IsDBNull(SQL6.Rows(0).Item("ReprNC")) Then
                    DataRow.Item("ReprNC") = 0
                Else
                    DataRow.Item("ReprNC") = SQL6.Rows(0).Item("ReprNC")
                End If

                ' The row is added only after every column is set. Each cost centre contributes
                ' exactly one row, whatever its number of MTPP rows.
                tabPregledRealizacije.Rows.Add(DataRow)

                ' Start collecting the cost centre that begins at row i + 1.
                If i < tabMT.Rows.Count - 1 Then
                    ' This reseed is guarded so that the last row does not read past the end of
                    ' tabMT.
                    MT = CInt(tabMT.Rows(i + 1).Item("MT"))
                    NazivMT = CStr(tabMT.Rows(i + 1).Item("NazivMT"))
                    StopaPP1 = 0.0
                    StopaPP2 = 0.0
                    StopaPP3 = 0.0
                    StopaPP4 = 0.0
                End If

            Else
                ' Rows inside a cost centre only record their rate. When two rows share a PPID,
                ' the one visited later overwrites the earlier one.
                If tabMT.Rows(i).Item("PPID") = 1 Then StopaPP1 = CDec(tabMT.Rows(i).Item("Stopa"))
                If tabMT.Rows(i).Item("PPID") = 2 Then StopaPP2 = CDec(tabMT.Rows(i).Item("Stopa"))
                If tabMT.Rows(i).Item("PPID") = 3 Then StopaPP3 = CDec(tabMT.Rows(i).Item("Stopa"))
                If tabMT.Rows(i).Item("PPID") = 4 Then StopaPP4 = CDec(tabMT.Rows(i).Item("Stopa"))

            End If

        Next
        ' The bar is reset and hidden so the next run starts from a clean state.
        prog.Value = 0
        prog.Visible = False

        ' Binding here is what lets btnIspis find the table later through
        ' DataGridView1.DataSource.
        DataGridView1.DataSource = tabPregledRealizacije
        poruka_radim(True, "", "")

    End Sub

    Private Sub DataGridView1_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellContentClick

    End Sub

    ''' <summary>
    ''' Prints whatever table DataGridView1 currently holds, so btnPrikazi must have been run first
    ''' for the report to have data.
    ''' </summary>
    Private Sub btnIspis_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnIspis.Click

        Try
            ' This uses the same poruka_radim False/True pairing as btnPrikazi. Every exit path,
            ' including the error branch, calls it with True.
            poruka_radim(False, "", "")
            Application.DoEvents()

        Catch ex As Exception
            poruka_radim(True, "", "")
        End Try

        Try

            Dim myReport As New rptPregledRealizacijeDetaljno
            ' The report receives the DataTable built by btnPrikazi. The report's field names must
            ' match that table's column names.
            myReport.SetDataSource(DataGridView1.DataSource)
            frmCR.CrystalReportViewer1.ReportSource = myReport
            ' Each caption is obtained through ml_string from a numeric key with the Croatian text
            ' as its second argument. Several captions reuse the same key, such as 1989 for every
            ' base label and 634 for every tax label.
            myReport.SetParameterValue("mMT", ml_string(55, "Mjesto troška:"))
            myReport.SetParameterValue("mPeriod", ml_string(417, "Period:"))
            myReport.SetParameterValue("NaslovDokumenta", ml_string(6670, "DETALJNI PREGLED REALIZACIJE"))
            myReport.SetParameterValue("mPromet", ml_string(5488, "PROMET"))
            myReport.SetParameterValue("mPorezNaPotrosnju", ml_string(6521, "POREZ NA POTROŠNJU"))
            myReport.SetParameterValue("mReprezentacija", ml_string(2928, "REPREZENTACIJA"))
            myReport.SetParameterValue("mPDV0", ml_string(3267, "PDV 0%"))
            myReport.SetParameterValue("mPDV10", ml_string(2019, "PDV 10%"))
            myReport.SetParameterValue("mPDV22", ml_string(2107, "PDV 22%"))
            myReport.SetParameterValue("mPDV23", ml_string(2021, "PDV 23%"))
            myReport.SetParameterValue("mPDV25", ml_string(2023, "PDV 25%"))
            myReport.SetParameterValue("mPDV5", ml_string(2025, "PDV 5%"))
            myReport.SetParameterValue("mPDV13", ml_string(2027, "PDV 13%"))

            myReport.SetParameterValue("mBrutto", ml_string(2280, "Brutto"))
            myReport.SetParameterValue("mNetto", ml_string(2281, "Netto"))

            myReport.SetParameterValue("mOsnovica0", ml_string(1989, "Osnovica"))
            myReport.SetParameterValue("mOsnovica10", ml_string(1989, "Osnovica"))
            myReport.SetParameterValue("mOsnovica22", ml_string(1989, "Osnovica"))
            myReport.SetParameterValue("mOsnovica23", ml_string(1989, "Osnovica"))
            myReport.SetParameterValue("mOsnovica25", ml_string(1989, "Osnovica"))
            myReport.SetParameterValue("mOsnovica5", ml_string(1989, "Osnovica"))
            myReport.SetParameterValue("mOsnovica13", ml_string(1989, "Osnovica"))

            myReport.SetParameterValue("mPorez10", ml_string(634, "Porez"))
            myReport.SetParameterValue("mPorez22", ml_string(634, "Porez"))
            myReport.SetParameterValue("mPorez23", ml_string(634, "Porez"))
            myReport.SetParameterValue("mPorez25", ml_string(634, "Porez"))
            myReport.SetParameterValue("mPorez5", ml_string(634, "Porez"))
            myReport.SetParameterValue("mPorez13", ml_string(634, "Porez"))

            myReport.SetParameterValue("mPDVukupno", ml_string(6671, "PDV ukupno"))

            ' These four captions, like the four rate, base and amount groups below, line up with
            ' the PP1 to PP4 column groups by position.
            myReport.SetParameterValue("mVino", ml_string(6672, "Vino"))
            myReport.SetParameterValue("mZestokaAlkPica", ml_string(6673, "Žest.alk.pića"))
            myReport.SetParameterValue("mPivo", ml_string(6674, "Pivo"))
            myReport.SetParameterValue("mBezalkoPica", ml_string(6675, "Bezalk. pića"))

            myReport.SetParameterValue("mStopa1", ml_string(1607, "Stopa"))
            myReport.SetParameterValue("mStopa2", ml_string(1607, "Stopa"))
            myReport.SetParameterValue("mStopa3", ml_string(1607, "Stopa"))
            myReport.SetParameterValue("mStopa4", ml_string(1607, "Stopa"))

            myReport.SetParameterValue("mOsnovica1", ml_string(1989, "Osnovica"))
            myReport.SetParameterValue("mOsnovica2", ml_string(1989, "Osnovica"))
            myReport.SetParameterValue("mOsnovica3", ml_string(1989, "Osnovica"))
            myReport.SetParameterValue("mOsnovica4", ml_string(1989, "Osnovica"))
            myReport.SetParameterValue("mIznosPP1", ml_string(6676, "Iznos PP"))
            myReport.SetParameterValue("mIznosPP2", ml_string(6676, "Iznos PP"))
            myReport.SetParameterValue("mIznosPP3", ml_string(6676, "Iznos PP"))
            myReport.SetParameterValue("mIznosPP4", ml_string(6676, "Iznos PP"))

            myReport.SetParameterValue("mPPUkupno", ml_string(2294, "PP Ukupno"))

            myReport.SetParameterValue("mBrutto1", ml_string(2280, "Brutto"))
            myReport.SetParameterValue("mNetto1", ml_string(2281, "Netto"))
            myReport.SetParameterValue("mNV", ml_string(2315, "Nabavna vrijednost"))

            ' The header parameters come from the module-level values mNazivKorisnika,
            ' mAdresaKorisnika, mTelefon, mFax, mZiro and mOIB. MB receives mOIB.
            myReport.SetParameterValue("NazivKorisnika", mNazivKorisnika)
            myReport.SetParameterValue("AdresaKorisnika", mAdresaKorisnika)
            myReport.SetParameterValue("Tel", mTelefon)
            myReport.SetParameterValue("Fax", mFax)
            myReport.SetParameterValue("Ziro", mZiro)
            myReport.SetParameterValue("MB", mOIB)
            myReport.SetParameterValue("mTel", ml_string(89, "Telefon:"))
            myReport.SetParameterValue("mFax", ml_string(23, "Fax:"))
            myReport.SetParameterValue("mZiro", ml_string(1298, "Žiro račun:"))
            myReport.SetParameterValue("mMB", ml_string(15, "OIB:"))
            ' The cost centre parameter is the combo's display text, so the all-cost-centres entry
            ' prints its name rather than 0.
            myReport.SetParameterValue("MT", cboMT.Text)

            ' The footer joins the major, minor and build parts of the application version with
            ' the machine name, the user name and the print time formatted as dd.MM.yyyy HH:mm:ss.
            myReport.SetParameterValue("rptInfo", ml_string(3339, " JaltaNix Ver:") & My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor & "." & My.Application.Info.Version.Build & ", " & My.Computer.Name & ", " & My.User.Name & ", " & Format(Date.Now, "dd.MM.yyyy HH:mm:ss"))

            ' The picker values are passed with their time parts, while the queries used the whole
            ' days.
            myReport.SetParameterValue("DatumOd", dtpDatumOd.Value)
            myReport.SetParameterValue("DatumDo", dtpDatumDo.Value)

            frmCR.WindowState = FormWindowState.Maximized
            ' frmCR is shown maximized, with the report already assigned and its parameters set.
            frmCR.Show()
            poruka_radim(True, "", "")

        Catch ex As Exception
            poruka_radim(True, "", "")
            ' Any failure while building or showing the report ends here and is shown in a message
            ' box with the exception text.
            XtraMessageBox.Show(ml_string(3615, "GREŠKA PRI PRIKAZU") & vbNewLine & vbNewLine & ex.Message, ml_string(5164, "PREGLED REALIZACIJE DETALJNO"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    ''' <summary>
    ''' After the designer setup, the constructor sets the form colour from postavi_boje. It then
    ''' replaces the active DevExpress XtraEditors localizer with a new MsgBoxLocalizer, a
    ''' process-wide setting that also reaches editors and message boxes outside this form.
    ''' </summary>
    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.BackColor = postavi_boje(Me)
        Localizer.Active = New MsgBoxLocalizer
    End Sub
      
End Class
