' Fills the financial overview form for the dtpOd to dtpDo range with payment totals per payment
' kind, tax totals per rate and packaging totals (Kolicina*Ambalaza). Each figure comes in two
' variants: one over payment kinds whose VrstePlacanja.Vrsta is not 3, shown in dgvFinPregled,
' dgvPregledFinMPRZakljuceno and lblPN, and one over Vrsta 3, shown in the Virman grids and
' lblPN_Virman. Outside hotel mode, the Vrsta 3 variant also adds closed, non-cancelled delivery
' notes (OtpremnicaG/OtpremnicaS). chkHotel and cboMT pick one of three query sets: MPR tables
' across all MT, MPR tables for one MT, or H_ tables for hotel documents. Every query is built as
' a string, run through SelectResult one after another, and bound or formatted straight into the
' form's controls.
Imports DevExpress.XtraReports.UI

Partial Public Class frmPregledFinancijski
    Inherits DevExpress.XtraEditors.XtraForm
    ''' <summary>
    ''' Holds the start of the range most recently loaded by FinPregled; it is set from dtpOd before
    ''' any query runs.
    ''' </summary>
    Dim mPrikazOd As Date
    ''' <summary>
    ''' Holds the end of the range most recently loaded by FinPregled; it is set from dtpDo together
    ''' with mPrikazOd.
    ''' </summary>
    Dim mPrikazDo As Date

    ''' <summary>
    ''' Reloads every grid and label on the form in a fixed order. A failure in any query jumps to
    ''' the Catch, so the grids and labels after it are not filled by this run.
    ''' </summary>
    Private Sub FinPregled()
        ' The queries below read dtpOd and dtpDo directly rather than these fields.
        mPrikazOd = dtpOd.Value
        mPrikazDo = dtpDo.Value
        Try
            ' Errors from showing the busy indicator are swallowed so they can never stop the data
            ' from loading.
            poruka_radim(False, "", "")
            ' Lets the form repaint and show the indicator before the long, blocking run of
            ' queries starts.
            Application.DoEvents()
        Catch

        End Try
        Try
            Dim SQL As String = ""
            ' If no payment kind with Vrsta 3 exists, these stay at -1 and an empty name. The
            ' delivery-note rows in the union queries are then labelled with them.
            Dim IDPlacanjePN As Integer = -1
            Dim NazivPlacanjePN As String = ""
            Dim mTable As DataTable = Nothing
            ' Because of the ORDER BY ID, only the Vrsta 3 payment kind with the lowest ID is
            ' used. Delivery-note totals are reported under that kind.
            mTable = SelectResult("Select ID,Naziv from VrstePlacanja where vrsta=3 order by ID", Nothing, True)
            If mTable.Rows.Count > 0 Then
                IDPlacanjePN = mTable.Rows(0)("ID")
                NazivPlacanjePN = mTable.Rows(0)("Naziv")
            End If


            ' Three branches: chkHotel off with cboMT at 0 covers all MT, chkHotel off with
            ' another cboMT value filters to that MT, and chkHotel on reads the H_ hotel tables.
            If Not chkHotel.Checked Then
                ' SelectedValue is compared late-bound, so 0 here means the combo's value for all
                ' MT.
                If cboMT.SelectedValue = 0 Then

                    ' Sums MPRPlacanja amounts per non-Vrsta-3 payment kind. Only this query joins
                    ' MT and keeps MT.Aktivan=1. The inner join also drops documents whose MT has
                    ' no row in MT. The later queries in this branch have no MT filter at all.
                    SQL = " " & _
                     "SELECT MPRPlacanja.IDPlacanja, VrstePlacanja.Naziv as NazivPlacanja, SUM(MPRPlacanja.Iznos) AS IznosPlacanja " & _
                     " FROM MPRGlava INNER JOIN  MPRPlacanja ON MPRGlava.ID = MPRPlacanja.ID INNER JOIN " & _
                     " VrstePlacanja ON MPRPlacanja.IDPlacanja = VrstePlacanja.ID " & _
                     " Inner join MT on MPRGlava.MT = MT.MT " & _
                     " WHERE MPRGlava.Datum BETWEEN '" & Format(dtpOd.Value, "yyyy-MM-dd") & _
                     " ' AND '" & Format(dtpDo.Value, "yyyy-MM-dd 23:59:59") & "' " & _
                     " AND MT.Aktivan=1 " & _
                     " AND VrstePlacanja.Vrsta <> 3 " & _
                     " GROUP BY MPRPlacanja.IDPlacanja, VrstePlacanja.Naziv "
                    ' The returned table is bound as is, so the column aliases in the SELECT
                    ' become the grid's columns.
                    mTable = SelectResult(SQL, Nothing, True)
                    dgvFinPregled.DataSource = mTable

                    ' The inner union yields MPR payment totals per Vrsta 3 kind plus one
                    ' delivery-note total labelled with IDPlacanjePN/NazivPlacanjePN. The outer
                    ' GROUP BY merges rows that share both ID and name. For example, 100 in MPR
                    ' payments of that kind plus 50 in delivery notes gives a single row of 150.
                    SQL = " Select x.IDPlacanja, x.NazivPlacanja, SUM(x.IznosPlacanja) as IznosPlacanja From (" & _
                          "SELECT MPRPlacanja.IDPlacanja, VrstePlacanja.Naziv as NazivPlacanja, SUM(MPRPlacanja.Iznos) AS IznosPlacanja" & _
                          " FROM MPRGlava INNER JOIN  MPRPlacanja ON dbo.MPRGlava.ID = dbo.MPRPlacanja.ID INNER JOIN " & _
                          " VrstePlacanja ON dbo.MPRPlacanja.IDPlacanja = dbo.VrstePlacanja.ID" & _
                          " WHERE MPRGlava.Datum BETWEEN '" & Format(dtpOd.Value, "yyyy-MM-dd") & _
                          " ' AND '" & Format(dtpDo.Value, "yyyy-MM-dd 23:59:59") & "' " & _
                          " AND VrstePlacanja.Vrsta = 3" & _
                          " GROUP BY MPRPlacanja.IDPlacanja, VrstePlacanja.Naziv" & _
                          " UNION ALL" & _
                          " SELECT " & IDPlacanjePN & " as IDPlacanja, '" & NazivPlacanjePN.Replace("'", "''") & "' as NazivPlacanja," & _
                          " SUM(OtpremnicaS.Kolicina*(OtpremnicaS.VPC-OtpremnicaS.RabatIznos+OtpremnicaS.PDVIznos)) AS IznosPlacanja" & _
                          " FROM OtpremnicaG INNER JOIN  OtpremnicaS ON OtpremnicaG.ID = OtpremnicaS.ID" & _
                          " WHERE OtpremnicaG.Datum BETWEEN '" & Format(dtpOd.Value, "yyyy-MM-dd") & _
                          " ' AND '" & Format(dtpDo.Value, "yyyy-MM-dd 23:59:59") & "'" & _
                          " and OtpremnicaG.Zakljuceno=1 and OtpremnicaG.storno=0)x" & _
                          " group by x.IDPlacanja, x.NazivPlacanja"
                    ' The delivery-note amount per line is Kolicina*(VPC-RabatIznos+PDVIznos). For
                    ' example, 2*(10-1+2.25) gives 22.50.
                    mTable3 = SelectResult(SQL, Nothing, True)
                    dgvFinPregledVirman.DataSource = mTable3


                    ' The inner subquery groups by MPRGlava.ID, so each receipt appears once
                    ' however many payment rows it has. Without it, a receipt's tax rows would be
                    ' counted once per matching payment. A receipt paid with both kinds of payment
                    ' falls into this set and the Vrsta 3 set.
                    SQL = "SELECT MPRPorezi.Stopa, sum(MPRPorezi.Osnovica) AS Osnovica , sum(MPRPorezi.IznosPoreza)  AS IznosPoreza FROM " & _
                                   "MprPorezi INNER JOIN (select MPRGlava.id from MPRGlava inner join MPRPlacanja " & _
                                   "on MPRGlava.ID=MPRPlacanja.ID " & _
                                   "inner join VrstePlacanja on MPRPlacanja.IDPlacanja=VrstePlacanja.ID " & _
                                   "where(VrstePlacanja.Vrsta <> 3) " & _
                                    " and MPRGlava.Datum BETWEEN '" & Format(dtpOd.Value, "yyyy-MM-dd") & _
                                    " ' AND '" & Format(dtpDo.Value, "yyyy-MM-dd 23:59:59") & "'" & _
                                  " group by MPRGlava.ID ) X on MPRPorezi.ID=X.ID group by MPRPorezi.Stopa "
                    ' The rows come back in whatever order the server groups them, because this
                    ' query has no ORDER BY.
                    mTable1 = SelectResult(SQL, Nothing, True)
                    dgvPregledFinMPRZakljuceno.DataSource = mTable1

                    ' MPR tax per rate for Vrsta 3 receipts is unioned with delivery-note tax per
                    ' PDVStopa. The outer query then adds both sources together per rate. The
                    ' delivery-note base is Kolicina*FakturnaCijena, for example 3*20 gives 60.
                    ' The tax is that base times PDVStopa/100.
                    SQL = "SELECT x.Stopa, sum(x.Osnovica) as Osnovica, SUM(x.IznosPoreza) as IznosPoreza from (" & _
                        "SELECT MPRPorezi.Stopa, sum(MPRPorezi.Osnovica) AS Osnovica , sum(MPRPorezi.IznosPoreza)  AS IznosPoreza FROM " & _
                        "MprPorezi INNER JOIN (select MPRGlava.id from MPRGlava inner join MPRPlacanja " & _
                        "on MPRGlava.ID=MPRPlacanja.ID " & _
                        "inner join VrstePlacanja on MPRPlacanja.IDPlacanja=VrstePlacanja.ID " & _
                        "where VrstePlacanja.Vrsta = 3" & _
                        " and MPRGlava.Datum BETWEEN '" & Format(dtpOd.Value, "yyyy-MM-dd") & _
                        " ' AND '" & Format(dtpDo.Value, "yyyy-MM-dd 23:59:59") & "' " & _
                        " group by MPRGlava.ID ) X on MPRPorezi.ID=X.ID group by MPRPorezi.Stopa " & _
                        "UNION ALL " & _
                        "Select OtpremnicaS.PDVStopa as Stopa, SUM(OtpremnicaS.Kolicina*OtpremnicaS.FakturnaCijena) as Osnovica," & _
                        " SUM(OtpremnicaS.Kolicina*OtpremnicaS.FakturnaCijena*(OtpremnicaS.PDVStopa/100)) as IznosPoreza" & _
                        " from OtpremnicaG INNER JOIN OtpremnicaS on OtpremnicaG.id = OtpremnicaS.id" & _
                        " inner join Artikli on Artikli.ID = OtpremnicaS.IDArtikla" & _
                        " where OtpremnicaG.Datum BETWEEN '" & Format(dtpOd.Value, "yyyy-MM-dd") & _
                        " ' AND '" & Format(dtpDo.Value, "yyyy-MM-dd 23:59:59") & "' " & _
                        " and OtpremnicaG.Zakljuceno=1 and OtpremnicaG.Storno=0" & _
                        " group by OtpremnicaS.PDVStopa)x group by x.Stopa" & _
                        " order by x.Stopa"
                    ' The outer ORDER BY x.Stopa sorts this grid by rate ascending.
                    mTable2 = SelectResult(SQL, Nothing, True)
                    dgvPregledFinMPRZakljucenoVirman.DataSource = mTable2

                    ' An aggregate with no GROUP BY always returns exactly one row, so the Rows(0)
                    ' reads below never index an empty table.
                    SQL = "SELECT sum(MPRStavke.Kolicina*MPRStavke.Ambalaza) as Amb FROM " & _
                         "MprStavke INNER JOIN (select MPRGlava.id from MPRGlava inner join MPRPlacanja " & _
                         "on MPRGlava.ID=MPRPlacanja.ID " & _
                         "inner join VrstePlacanja on MPRPlacanja.IDPlacanja=VrstePlacanja.ID " & _
                         "where(VrstePlacanja.Vrsta <> 3) " & _
                         " and MPRGlava.Datum BETWEEN '" & Format(dtpOd.Value, "yyyy-MM-dd") & _
                         " ' AND '" & Format(dtpDo.Value, "yyyy-MM-dd 23:59:59") & "'" & _
                         " group by MPRGlava.ID ) X on MprStavke.ID=X.ID "
                    mTableAmb = SelectResult(SQL, Nothing, True)
                    ' SUM gives NULL when no rows matched, so the label falls back to zero instead
                    ' of formatting DBNull.
                    If IsDBNull(mTableAmb.Rows(0)("Amb")) Then
                        ' This branch assigns the integer 0, which shows as "0", while the other
                        ' branches show "0,00".
                        lblPN.Text = 0
                    Else
                        lblPN.Text = Format(mTableAmb.Rows(0)("Amb"), "#,##0.00")
                    End If


                    ' The union returns two single-value rows, one from MPR and one from delivery
                    ' notes. The outer SUM skips a NULL side, so one empty source still leaves the
                    ' other's total. The result is NULL only when both sources are empty.
                    SQL = "Select sum(x.Amb) as Amb from (SELECT sum(MPRStavke.Kolicina*MPRStavke.Ambalaza) as Amb " & _
                         "FROM " & _
                         "MprStavke INNER JOIN (select MPRGlava.id from MPRGlava inner join MPRPlacanja " & _
                         "on MPRGlava.ID=MPRPlacanja.ID " & _
                         "inner join VrstePlacanja on MPRPlacanja.IDPlacanja=VrstePlacanja.ID " & _
                         "where(VrstePlacanja.Vrsta = 3) " & _
                         "and MPRGlava.Datum BETWEEN '" & Format(dtpOd.Value, "yyyy-MM-dd") & _
                         " ' AND '" & Format(dtpDo.Value, "yyyy-MM-dd 23:59:59") & "' " & _
                         " group by MPRGlava.ID ) X on MprStavke.ID=X.ID " & _
                         "UNION ALL " & _
                         "SELECT sum(OtpremnicaS.Kolicina*OtpremnicaS.Ambalaza) as Amb " & _
                         "FROM " & _
                         "OtpremnicaS inner join OtpremnicaG on OtpremnicaG.ID=OtpremnicaS.ID " & _
                         "where OtpremnicaG.Datum BETWEEN '" & Format(dtpOd.Value, "yyyy-MM-dd") & _
                         " ' AND '" & Format(dtpDo.Value, "yyyy-MM-dd 23:59:59") & "'" & _
                         " and OtpremnicaG.Zakljuceno=1 and OtpremnicaG.storno=0)x"
                    mTableAmb = SelectResult(SQL, Nothing, True)
                    ' As with lblPN, a NULL total shows as "0" in this branch.
                    If IsDBNull(mTableAmb.Rows(0)("Amb")) Then
                        lblPN_Virman.Text = 0
                    Else
                        lblPN_Virman.Text = Format(mTableAmb.Rows(0)("Amb"), "#,##0.00")
                    End If


                Else

                    ' Same payment query as the all-MT case, but filtered on MPRGlava.MT and
                    ' without the MT table or its Aktivan check.
                    SQL = " " & _
                     "SELECT MPRPlacanja.IDPlacanja, VrstePlacanja.Naziv as NazivPlacanja, SUM(MPRPlacanja.Iznos) AS IznosPlacanja " & _
                     " FROM MPRGlava INNER JOIN  MPRPlacanja ON dbo.MPRGlava.ID = dbo.MPRPlacanja.ID INNER JOIN " & _
                     " VrstePlacanja ON dbo.MPRPlacanja.IDPlacanja = dbo.VrstePlacanja.ID " & _
                     " WHERE MPRGlava.MT=" & cboMT.SelectedValue & _
                     " AND MPRGlava.Datum BETWEEN '" & Format(dtpOd.Value, "yyyy-MM-dd") & _
                     " ' AND '" & Format(dtpDo.Value, "yyyy-MM-dd 23:59:59") & "' " & _
                     " AND VrstePlacanja.Vrsta <> 3 " & _
                     " GROUP BY MPRPlacanja.IDPlacanja, VrstePlacanja.Naziv "
                    mTable = SelectResult(SQL, Nothing, True)
                    dgvFinPregled.DataSource = mTable


                    ' The MT filter is applied to both halves of the union. This keeps MPR
                    ' payments and delivery notes from different MT out of each other's totals.
                    SQL = " Select x.IDPlacanja, x.NazivPlacanja, SUM(x.IznosPlacanja) as IznosPlacanja From (" & _
                          "SELECT MPRPlacanja.IDPlacanja, VrstePlacanja.Naziv as NazivPlacanja, SUM(MPRPlacanja.Iznos) AS IznosPlacanja" & _
                          " FROM MPRGlava INNER JOIN  MPRPlacanja ON dbo.MPRGlava.ID = dbo.MPRPlacanja.ID INNER JOIN " & _
                          " VrstePlacanja ON dbo.MPRPlacanja.IDPlacanja = dbo.VrstePlacanja.ID" & _
                          " WHERE MPRGlava.MT=" & cboMT.SelectedValue & _
                          " AND MPRGlava.Datum BETWEEN '" & Format(dtpOd.Value, "yyyy-MM-dd") & _
                          " ' AND '" & Format(dtpDo.Value, "yyyy-MM-dd 23:59:59") & "' " & _
                          " AND VrstePlacanja.Vrsta = 3" & _
                          " GROUP BY MPRPlacanja.IDPlacanja, VrstePlacanja.Naziv" & _
                          " UNION ALL" & _
                          " SELECT " & IDPlacanjePN & " as IDPlacanja, '" & NazivPlacanjePN.Replace("'", "''") & "' as NazivPlacanja," & _
                          " SUM(OtpremnicaS.Kolicina*(OtpremnicaS.VPC-OtpremnicaS.RabatIznos+OtpremnicaS.PDVIznos)) AS IznosPlacanja" & _
                          " FROM OtpremnicaG INNER JOIN  OtpremnicaS ON OtpremnicaG.ID = OtpremnicaS.ID" & _
                          " WHERE OtpremnicaG.MT=" & cboMT.SelectedValue & _
                          " AND OtpremnicaG.Datum BETWEEN '" & Format(dtpOd.Value, "yyyy-MM-dd") & _
                          " ' AND '" & Format(dtpDo.Value, "yyyy-MM-dd 23:59:59") & "'" & _
                          " and OtpremnicaG.Zakljuceno=1 and OtpremnicaG.storno=0)x" & _
                          " group by x.IDPlacanja, x.NazivPlacanja"
                    mTable3 = SelectResult(SQL, Nothing, True)
                    dgvFinPregledVirman.DataSource = mTable3


                    ' The Vrsta 3 tax grid is filled before the non-Vrsta-3 one in this branch.
                    ' The result is the same, since each query stands alone.
                    SQL = "SELECT x.Stopa, sum(x.Osnovica) as Osnovica, SUM(x.IznosPoreza) as IznosPoreza from (" & _
                            "SELECT MPRPorezi.Stopa, sum(MPRPorezi.Osnovica) AS Osnovica , sum(MPRPorezi.IznosPoreza)  AS IznosPoreza FROM " & _
                            "MprPorezi INNER JOIN (select MPRGlava.id from MPRGlava inner join MPRPlacanja " & _
                            "on MPRGlava.ID=MPRPlacanja.ID " & _
                            "inner join VrstePlacanja on MPRPlacanja.IDPlacanja=VrstePlacanja.ID " & _
                            "where VrstePlacanja.Vrsta = 3" & _
                            " and MPRGlava.MT=" & cboMT.SelectedValue & _
                            " and MPRGlava.Datum BETWEEN '" & Format(dtpOd.Value, "yyyy-MM-dd") & _
                            " ' AND '" & Format(dtpDo.Value, "yyyy-MM-dd 23:59:59") & "' " & _
                            " group by MPRGlava.ID ) X on MPRPorezi.ID=X.ID" & _
                            " group by MPRPorezi.Stopa" & _
                            " UNION ALL" & _
                            " Select OtpremnicaS.PDVStopa as Stopa, SUM(OtpremnicaS.Kolicina*OtpremnicaS.FakturnaCijena) as Osnovica," & _
                            " SUM(OtpremnicaS.Kolicina*OtpremnicaS.FakturnaCijena*(OtpremnicaS.PDVStopa/100)) as IznosPoreza" & _
                            " from OtpremnicaG INNER JOIN OtpremnicaS on OtpremnicaG.id = OtpremnicaS.id" & _
                            " inner join Artikli on Artikli.ID = OtpremnicaS.IDArtikla" & _
                            " where OtpremnicaG.MT=" & cboMT.SelectedValue & _
                            " and OtpremnicaG.Datum BETWEEN '" & Format(dtpOd.Value, "yyyy-MM-dd") & _
                            " ' AND '" & Format(dtpDo.Value, "yyyy-MM-dd 23:59:59") & "' " & _
                            " and OtpremnicaG.Zakljuceno=1 and OtpremnicaG.Storno=0" & _
                            " group by OtpremnicaS.PDVStopa)x" & _
                            " group by x.Stopa" & _
                            " order by x.Stopa"
                    ' Both union halves are limited to the chosen MT before being summed per rate.
                    mTable2 = SelectResult(SQL, Nothing, True)
                    ' Binds the per-rate Vrsta 3 tax totals for the chosen MT to the Virman tax
                    ' grid.
                    dgvPregledFinMPRZakljucenoVirman.DataSource = mTable2

                    'ZAKLJUCENI
                    SQL = "SELECT MPRPorezi.Stopa, sum(MPRPorezi.Osnovica) AS Osnovica , sum(MPRPorezi.IznosPoreza)  AS IznosPoreza FROM " & _
                        "MprPorezi INNER JOIN (select MPRGlava.id from MPRGlava inner join MPRPlacanja " & _
                        "on MPRGlava.ID=MPRPlacanja.ID " & _
                        "inner join VrstePlacanja on MPRPlacanja.IDPlacanja=VrstePlacanja.ID " & _
                        "where(VrstePlacanja.Vrsta <> 3) " & _
                        "and MPRGlava.MT=" & cboMT.SelectedValue & _
                        " and MPRGlava.Datum BETWEEN '" & Format(dtpOd.Value, "yyyy-MM-dd") & _
                        " ' AND '" & Format(dtpDo.Value, "yyyy-MM-dd 23:59:59") & "' " & _
                        "group by MPRGlava.ID ) X " & _
                        "on MPRPorezi.ID=X.ID " & _
                        "group by MPRPorezi.Stopa "
                    ' Per-rate tax for non-Vrsta-3 receipts of the chosen MT; each receipt is
                    ' counted once through the grouped subquery.
                    mTable1 = SelectResult(SQL, Nothing, True)
                    ' Binds the per-rate tax totals for non-Vrsta-3 receipts to the main tax grid.
                    dgvPregledFinMPRZakljuceno.DataSource = mTable1

                    ' Packaging total for non-Vrsta-3 receipts of this MT. The single aggregate
                    ' row is always present.
                    SQL = "SELECT sum(MPRStavke.Kolicina*MPRStavke.Ambalaza) as Amb FROM " & _
                        "MprStavke INNER JOIN (select MPRGlava.id from MPRGlava inner join MPRPlacanja " & _
                        "on MPRGlava.ID=MPRPlacanja.ID " & _
                        "inner join VrstePlacanja on MPRPlacanja.IDPlacanja=VrstePlacanja.ID " & _
                        "where(VrstePlacanja.Vrsta <> 3) " & _
                        "and MPRGlava.MT=" & cboMT.SelectedValue & _
                        " and MPRGlava.Datum BETWEEN '" & Format(dtpOd.Value, "yyyy-MM-dd") & _
                        " ' AND '" & Format(dtpDo.Value, "yyyy-MM-dd 23:59:59") & "' " & _
                        "group by MPRGlava.ID ) X " & _
                        "on MprStavke.ID=X.ID "
                    ' Runs the packaging query for non-Vrsta-3 receipts of the chosen MT.
                    mTableAmb = SelectResult(SQL, Nothing, True)
                    ' A NULL total, meaning no matching lines, shows as "0,00" here.
                    If IsDBNull(mTableAmb.Rows(0)("Amb")) Then
                        lblPN.Text = "0,00"
                    Else
                        lblPN.Text = Format(mTableAmb.Rows(0)("Amb"), "#,##0.00")
                    End If

                    ' Adds MPR packaging for Vrsta 3 receipts to delivery-note packaging, both for
                    ' the chosen MT. The outer SUM ignores a NULL half.
                    SQL = "Select sum(x.Amb) as Amb from (SELECT sum(MPRStavke.Kolicina*MPRStavke.Ambalaza) as Amb " & _
                        "FROM " & _
                        "MprStavke INNER JOIN (select MPRGlava.id from MPRGlava inner join MPRPlacanja " & _
                        "on MPRGlava.ID=MPRPlacanja.ID " & _
                        "inner join VrstePlacanja on MPRPlacanja.IDPlacanja=VrstePlacanja.ID " & _
                        "where(VrstePlacanja.Vrsta = 3) " & _
                        "and MPRGlava.MT=" & cboMT.SelectedValue & _
                        " and MPRGlava.Datum BETWEEN '" & Format(dtpOd.Value, "yyyy-MM-dd") & _
                        " ' AND '" & Format(dtpDo.Value, "yyyy-MM-dd 23:59:59") & "' " & _
                        " group by MPRGlava.ID ) X" & _
                        " on MprStavke.ID=X.ID" & _
                        " UNION ALL" & _
                        " SELECT sum(OtpremnicaS.Kolicina*OtpremnicaS.Ambalaza) as Amb" & _
                        " FROM OtpremnicaS" & _
                        " inner join OtpremnicaG on OtpremnicaG.ID=OtpremnicaS.ID" & _
                        " where OtpremnicaG.MT=" & cboMT.SelectedValue & _
                        " and OtpremnicaG.Datum BETWEEN '" & Format(dtpOd.Value, "yyyy-MM-dd") & _
                         " ' AND '" & Format(dtpDo.Value, "yyyy-MM-dd 23:59:59") & "'" & _
                         " and OtpremnicaG.Zakljuceno=1 and OtpremnicaG.storno=0)x"
                    ' Runs the combined packaging query for Vrsta 3 receipts and delivery notes.
                    mTableAmb = SelectResult(SQL, Nothing, True)
                    If IsDBNull(mTableAmb.Rows(0)("Amb")) Then
                        lblPN_Virman.Text = "0,00"
                    Else
                        lblPN_Virman.Text = Format(mTableAmb.Rows(0)("Amb"), "#,##0.00")
                    End If
                End If


            Else

                ' Hotel payments are limited to H_Glava.MT=0 and documents with a
                ' HotelRezervacijaID. HAVING drops any payment kind whose total for the range is
                ' negative. Delivery notes are not included anywhere in this branch.
                SQL = " " & _
                    "SELECT H_Placanja.IDPlacanja, VrstePlacanja.Naziv as NazivPlacanja, SUM(H_Placanja.Iznos) AS IznosPlacanja " & _
                    " FROM H_Glava INNER JOIN  H_Placanja ON H_Glava.ID = H_Placanja.ID INNER JOIN " & _
                    " VrstePlacanja ON H_Placanja.IDPlacanja = VrstePlacanja.ID " & _
                    " WHERE H_Glava.MT = 0 " & _
                    "AND H_Glava.Datum BETWEEN '" & Format(dtpOd.Value, "yyyy-MM-dd") & _
                    " ' AND '" & Format(dtpDo.Value, "yyyy-MM-dd 23:59:59") & "' " & _
                    " AND VrstePlacanja.Vrsta <> 3 " & _
                    " and H_Glava.HotelRezervacijaID <> 0" & _
                    " GROUP BY H_Placanja.IDPlacanja, VrstePlacanja.Naziv " & _
                    " having SUM(H_Placanja.Iznos)>=0"
                ' Binds the non-Vrsta-3 hotel payment totals to the main payment grid.
                mTable = SelectResult(SQL, Nothing, True)
                dgvFinPregled.DataSource = mTable


                ' Vrsta 3 hotel payments are grouped per kind; there is no union with delivery
                ' notes here.
                SQL = " " & _
                    "SELECT H_Placanja.IDPlacanja, VrstePlacanja.Naziv as NazivPlacanja, SUM(H_Placanja.Iznos) AS IznosPlacanja " & _
                    " FROM H_Glava INNER JOIN  H_Placanja ON dbo.H_Glava.ID = dbo.H_Placanja.ID INNER JOIN " & _
                    " VrstePlacanja ON dbo.H_Placanja.IDPlacanja = dbo.VrstePlacanja.ID " & _
                    " WHERE H_Glava.MT=0 " & _
                    "AND H_Glava.Datum BETWEEN '" & Format(dtpOd.Value, "yyyy-MM-dd") & _
                    " ' AND '" & Format(dtpDo.Value, "yyyy-MM-dd 23:59:59") & "' " & _
                    " AND VrstePlacanja.Vrsta = 3 " & _
                    " AND H_Glava.HotelRezervacijaID <> 0" & _
                    " GROUP BY H_Placanja.IDPlacanja, VrstePlacanja.Naziv " & _
                    " having SUM(H_Placanja.Iznos)>=0"

                ' Binds the Vrsta 3 hotel payment totals to the Virman payment grid.
                mTable3 = SelectResult(SQL, Nothing, True)
                dgvFinPregledVirman.DataSource = mTable3

                'ZAKLJUCENI VIRMANI

                SQL = "SELECT H_Porezi.Stopa, sum(H_Porezi.Osnovica) AS Osnovica , sum(H_Porezi.IznosPoreza)  AS IznosPoreza FROM " & _
                    "H_Porezi INNER JOIN (select H_Glava.id from H_Glava inner join H_Placanja " & _
                    "on H_Glava.ID=H_Placanja.ID " & _
                    "inner join VrstePlacanja on H_Placanja.IDPlacanja=VrstePlacanja.ID " & _
                    "where(VrstePlacanja.Vrsta = 3) " & _
                    "and H_Glava.MT=0 and H_Glava.Datum BETWEEN '" & Format(dtpOd.Value, "yyyy-MM-dd") & _
                    " ' AND '" & Format(dtpDo.Value, "yyyy-MM-dd 23:59:59") & "' " & _
                    " AND H_Glava.HotelRezervacijaID <> 0" & _
                    " group by H_Glava.ID having SUM(H_Placanja.Iznos)>=0" & _
                    " ) " & _
                    "X on H_Porezi.ID=X.ID group by H_Porezi.Stopa "
                ' The subquery keeps each hotel document once, and only if its Vrsta 3 payments
                ' sum to zero or more. Its H_Porezi rows are then summed per rate.
                mTable2 = SelectResult(SQL, Nothing, True)
                dgvPregledFinMPRZakljucenoVirman.DataSource = mTable2

                'ZAKLJUCENI

                SQL = "SELECT H_Porezi.Stopa, sum(H_Porezi.Osnovica) AS Osnovica , sum(H_Porezi.IznosPoreza)  AS IznosPoreza FROM " & _
                    "H_Porezi INNER JOIN (select H_Glava.id from H_Glava inner join H_Placanja " & _
                    "on H_Glava.ID=H_Placanja.ID " & _
                    "inner join VrstePlacanja on H_Placanja.IDPlacanja=VrstePlacanja.ID " & _
                    "where(VrstePlacanja.Vrsta <> 3) " & _
                    "and H_Glava.MT=0 and H_Glava.Datum BETWEEN '" & Format(dtpOd.Value, "yyyy-MM-dd") & _
                    " ' AND '" & Format(dtpDo.Value, "yyyy-MM-dd 23:59:59") & "'" & _
                    " AND H_Glava.HotelRezervacijaID <> 0" & _
                    " group by H_Glava.ID having SUM(H_Placanja.Iznos)>=0" & _
                    " ) " & _
                    "X on H_Porezi.ID=X.ID group by H_Porezi.Stopa "
                ' Same per-rate tax as above, for hotel documents whose non-Vrsta-3 payments sum
                ' to zero or more.
                mTable1 = SelectResult(SQL, Nothing, True)
                dgvPregledFinMPRZakljuceno.DataSource = mTable1


                ' Packaging total over the same filtered hotel documents as the non-Vrsta-3 tax
                ' query. It is one aggregate row, NULL when nothing matches.
                SQL = "SELECT sum(H_Stavke.Kolicina*H_Stavke.Ambalaza) as Amb FROM " & _
                    "H_Stavke INNER JOIN (select H_Glava.id from H_Glava inner join H_Placanja " & _
                    "on H_Glava.ID=H_Placanja.ID " & _
                    "inner join VrstePlacanja on H_Placanja.IDPlacanja=VrstePlacanja.ID " & _
                    "where(VrstePlacanja.Vrsta <> 3) " & _
                    "and H_Glava.MT=0 and H_Glava.Datum BETWEEN '" & Format(dtpOd.Value, "yyyy-MM-dd") & _
                    " ' AND '" & Format(dtpDo.Value, "yyyy-MM-dd 23:59:59") & "'" & _
                    " AND H_Glava.HotelRezervacijaID <> 0" & _
                    " group by H_Glava.ID having SUM(H_Placanja.Iznos)>=0" & _
                    " ) " & _
                    "X on H_Stavke.ID=X.ID "
                ' Runs the hotel packaging query for non-Vrsta-3 documents.
                mTableAmb = SelectResult(SQL, Nothing, True)
                If IsDBNull(mTableAmb.Rows(0)("Amb")) Then
                    lblPN.Text = "0,00"
                Else
                    lblPN.Text = Format(mTableAmb.Rows(0)("Amb"), "#,##0.00")
                End If

                ' Packaging total for hotel documents with Vrsta 3 payments. Unlike the other
                ' branches, it is a plain query with no union.
                SQL = "SELECT sum(H_Stavke.Kolicina*H_Stavke.Ambalaza) as Amb FROM " & _
                    "H_Stavke INNER JOIN (select H_Glava.id from H_Glava inner join H_Placanja " & _
                    "on H_Glava.ID=H_Placanja.ID " & _
                    "inner join VrstePlacanja on H_Placanja.IDPlacanja=VrstePlacanja.ID " & _
                    "where(VrstePlacanja.Vrsta = 3) " & _
                    "and H_Glava.MT=0 and H_Glava.Datum BETWEEN '" & Format(dtpOd.Value, "yyyy-MM-dd") & _
                    " ' AND '" & Format(dtpDo.Value, "yyyy-MM-dd 23:59:59") & "'" & _
                    " AND H_Glava.HotelRezervacijaID <> 0" & _
                    " group by H_Glava.ID having SUM(H_Placanja.Iznos)>=0" & _
                    " ) " & _
                    "X on H_Stavke.ID=X.ID "
                ' Runs the hotel packaging query for Vrsta 3 documents.
                mTableAmb = SelectResult(SQL, Nothing, True)
                If IsDBNull(mTableAmb.Rows(0)("Amb")) Then
                    lblPN_Virman.Text = "0,00"
                Else
                    lblPN_Virman.Text = Format(mTableAmb.Rows(0)("Amb"), "#,##0.00")
                End If


            End If


            ' The indicator is cleared here and in the Catch, so it never stays on. On an
            ' exception the grids and labels are cleared and the error message is shown.
            poruka_radim(True, "", "")
        Catch ex As Exception
            ' Clears the busy indicator first so it is already gone when the message box below
            ' blocks.
            poruka_radim(True, "", "")
            ' The queries fill the controls one after another, so a failure partway would leave
            ' some grids with new data and others with the previous range. Clearing them all
            ' avoids showing a mix.
            dgvFinPregled.DataSource = Nothing
            dgvFinPregledVirman.DataSource = Nothing
            dgvPregledFinMPRZakljuceno.DataSource = Nothing
            dgvPregledFinMPRZakljucenoVirman.DataSource = Nothing
            lblPN.Text = "0,00"
            lblPN_Virman.Text = "0,00"
            MessageBox.Show(ex.Message)
        End Try
    End Sub


End Class
