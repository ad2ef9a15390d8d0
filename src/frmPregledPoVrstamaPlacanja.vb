''' <summary>
''' Screen that lists takings by payment type for a date range and a cost centre (MT). btnPrikazi
''' fills the grid; btnIspis builds the Crystal report with four subreports.
''' </summary>
Public Class frmPregledPoVrstamaPlacanja

    ''' <summary>
    ''' Fills the grid with one row per payment type plus one wholesale transfer row. The aliases
    ''' Iznos, Grupa, Naziv and Vrsta must stay as they are, because the grid columns bind to them
    ''' through DataPropertyName.
    ''' </summary>
    Private Sub btnPrikazi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrikazi.Click
        ' Unlike btnIspis_Click, the Try here also covers the first poruka_radim call, so an
        ' exception from that call, from either SelectResult or from the binding goes to the Catch
        ' below. dgv.DataSource is assigned only after the query has returned, so a failed query
        ' leaves the grid with the rows of the last successful click, or with nothing if there was
        ' none.
        Try
            ' poruka_radim is called with False before the query and with True once the work ends,
            ' on both the normal and the error path. There is no Finally block, so a Return or
            ' Exit Sub added inside this Try would skip the True call.
            poruka_radim(False, "", "")
            ' Lets pending window messages be handled before the query blocks the UI thread, so
            ' whatever poruka_radim changed gets painted first.
            System.Windows.Forms.Application.DoEvents()
            ' Holds the rows from whichever branch below runs. Both branches give the same four
            ' columns, Iznos, Grupa, Naziv and Vrsta, in that order. With chkSvaPlacanja cleared,
            ' the payment half uses an INNER join, so only types with at least one payment in
            ' range appear. For example, if type A took 40 and 60 and type B took nothing, cleared
            ' gives A 100 plus the transfer row. Checked gives A 100, B 0 and the transfer row.
            Dim dt As DataTable
            ' SelectedValue 0 is the 'SVA MJESTA TROŠKA' row added in Load, so this branch applies
            ' no cost-centre filter. Any other value is a real MT code, and the Else branch adds
            ' it to both halves of the query.
            If cboMT.SelectedValue = 0 Then
                ' The date filter sits in the ON clause of the payment-type join, not in a WHERE.
                ' When chkSvaPlacanja makes that a RIGHT join, every VrstePlacanja row still comes
                ' back, and isnull turns the empty SUM of a type with no payments into 0. Both
                ' bounds cover whole days, from 00:00:00 on the start day to 23:59:59 on the end
                ' day, whatever time the pickers hold. The second half aggregates without GROUP
                ' BY, so it always returns exactly one 'PRIJENOS VELEPRODAJA' row, with 0 when no
                ' delivery note matches. Only delivery notes with Zakljuceno=1 and storno=0 count.
                ' Each line adds Kolicina*(VPC-RabatIznos+PDVIznos); for example
                ' 2*(10.00-1.00+2.25) = 22.50. UNION ALL pairs columns by position, so both halves
                ' must keep the order Iznos, Grupa, Naziv, Vrsta.
                dt = SelectResult(" Select isnull(SUM(MPRPlacanja.Iznos),0) as Iznos, VrstePlacanja.Grupa, VrstePlacanja.Naziv, VrstePlacanja.Vrsta " & _
                                  " from MPRPlacanja " & _
                                  " inner join MPRGlava on MPRGlava.ID = MPRPlacanja.ID " & _
                                  IIf(chkSvaPlacanja.Checked, " RIGHT ", " INNER ") & "join VrstePlacanja on MPRPlacanja.IDPlacanja = VrstePlacanja.ID " & _
                                  " and MPRGlava.Datum between '" & Format(dtpOd.Value, "yyyy-MM-dd 00:00:00") & "' and '" & Format(dtpDo.Value, "yyyy-MM-dd 23:59:59") & "'" & _
                                  " Group by VrstePlacanja.Grupa, VrstePlacanja.Naziv, VrstePlacanja.Vrsta " & _
                                  " UNION ALL" & _
                                  " Select isnull(SUM(OtpremnicaS.Kolicina*(OtpremnicaS.VPC-OtpremnicaS.RabatIznos+OtpremnicaS.PDVIznos)),0) AS Iznos," & _
                                  " '' as Grupa, 'PRIJENOS VELEPRODAJA' as Naziv, 3 as Vrsta" & _
                                  " FROM OtpremnicaG" & _
                                  " INNER JOIN  OtpremnicaS ON OtpremnicaG.ID = OtpremnicaS.ID" & _
                                  " WHERE OtpremnicaG.Datum between '" & Format(dtpOd.Value, "yyyy-MM-dd 00:00:00") & "' and '" & Format(dtpDo.Value, "yyyy-MM-dd 23:59:59") & "'" & _
                                  " and OtpremnicaG.Zakljuceno=1 and OtpremnicaG.storno=0" & _
                                  " Order by VrstePlacanja.Vrsta, VrstePlacanja.Grupa", Nothing, True)

            Else
                ' The single-MT variant. The MT condition for retail payments is also in the ON
                ' clause, so with the RIGHT join, payment types with no takings in this MT still
                ' appear with 0. Delivery notes are filtered on their own OtpremnicaG.MT.
                dt = SelectResult(" Select isnull(SUM(MPRPlacanja.Iznos),0) as Iznos, VrstePlacanja.Grupa, VrstePlacanja.Naziv, VrstePlacanja.Vrsta " & _
                                  " from MPRPlacanja " & _
                                  " inner join MPRGlava on MPRGlava.ID = MPRPlacanja.ID " & _
                                  IIf(chkSvaPlacanja.Checked, " RIGHT ", " INNER ") & "join VrstePlacanja on MPRPlacanja.IDPlacanja = VrstePlacanja.ID " & _
                                  " and MPRGlava.Datum between '" & Format(dtpOd.Value, "yyyy-MM-dd 00:00:00") & "' and '" & Format(dtpDo.Value, "yyyy-MM-dd 23:59:59") & "'" & _
                                  " and MPRGlava.MT = " & cboMT.SelectedValue & _
                                  " Group by VrstePlacanja.Grupa, VrstePlacanja.Naziv, VrstePlacanja.Vrsta " & _
                                  " UNION ALL" & _
                                  " Select isnull(SUM(OtpremnicaS.Kolicina*(OtpremnicaS.VPC-OtpremnicaS.RabatIznos+OtpremnicaS.PDVIznos)),0) AS Iznos," & _
                                  " '' as Grupa, 'PRIJENOS VELEPRODAJA' as Naziv, 3 as Vrsta" & _
                                  " FROM OtpremnicaG" & _
                                  " INNER JOIN  OtpremnicaS ON OtpremnicaG.ID = OtpremnicaS.ID" & _
                                  " WHERE OtpremnicaG.Datum between '" & Format(dtpOd.Value, "yyyy-MM-dd 00:00:00") & "' and '" & Format(dtpDo.Value, "yyyy-MM-dd 23:59:59") & "'" & _
                                  " and OtpremnicaG.Zakljuceno=1 and OtpremnicaG.storno=0" & _
                                  " and OtpremnicaG.MT = " & cboMT.SelectedValue & _
                                  " Order by VrstePlacanja.Vrsta, VrstePlacanja.Grupa", Nothing, True)
            End If


            ' The table always holds at least the transfer row, so the grid is never left empty
            ' after a successful query.
            dgv.DataSource = dt

            ' Binding selects the first cell of a DataGridView; clearing it leaves no row
            ' highlighted.
            dgv.ClearSelection()
            ' This is reached only after the query, the binding and ClearSelection have all
            ' succeeded. It is the counterpart of the False call at the start and runs when the
            ' grid already holds the new rows.
            poruka_radim(True, "", "")

        Catch ex As Exception
            ' Undoes the poruka_radim(False, ...) call on the error path too, before the modal
            ' message box blocks.
            poruka_radim(True, "", "")
            ' The box text is the ml_string 5089 heading followed by ex.Message on its own line.
            ' The caption 5090 is the same one the print handler uses for its error box. After the
            ' box closes, the handler ends without rethrowing, so the caller sees a normal return
            ' and the grid keeps whatever it showed before the click.
            DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(5089, "GREŠKA PRI PRIKAZU PO VRSTAMA PLAĆANJA") & ControlChars.NewLine & ex.Message, ml_string(5090, "PREGLED PO VRSTAMA PLAĆANJA"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Fills the MT list, restores the saved default MT and sets the period to the current month.
    ''' </summary>
    Private Sub frmPregledPoVrstamaPlacanja_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' UNION, not UNION ALL, collapses the constant 0 row into one entry, since the second
        ' SELECT yields it once for every MT row. If MT has no rows at all, the 0 entry does not
        ' appear either. ORDER BY 1 sorts by MT code, so 0 comes before any positive code.
        Dim dt As DataTable = SelectResult("SELECT MT,NazivMT from MT where Aktivan = 1 UNION SELECT 0 as MT, 'SVA MJESTA TROŠKA' as NazivMT from MT order by 1", Nothing, True)
        ' DataSource is set first, and ValueMember is set before SelectedValue is assigned further
        ' down, because a WinForms list control cannot set SelectedValue while ValueMember is
        ' empty. The table comes from the UNION query above, so the entry 'SVA MJESTA TROŠKA' with
        ' value 0 sits ahead of the active cost centres.
        cboMT.DataSource = dt
        ' NazivMT is the text shown in the list. btnIspis_Click later reads the same visible text
        ' through cboMT.Text and passes it to the report parameter MT.
        cboMT.DisplayMember = "NazivMT"
        ' MT becomes SelectedValue. Both click handlers compare it with 0 to choose between the
        ' all-MT and the single-MT queries. Any other value is concatenated directly into the SQL
        ' as the cost-centre code, in the MPRGlava.MT, MT.MT and OtpremnicaG.MT conditions.
        cboMT.ValueMember = "MT"
        ' The saved DefMT setting. When it is missing the default is "0", which selects all cost
        ' centres.
        cboMT.SelectedValue = CLng(Val(GetSetting("Bratenex", "OM", "DefMT", "0")))

        ' The period starts on the first day of the current month.
        dtpOd.Value = DateSerial(Date.Now.Year, Date.Now.Month, 1)
        ' DaysInMonth gives the last day of the month, for example 28 or 29 for February depending
        ' on the year.
        dtpDo.Value = DateSerial(Date.Now.Year, Date.Now.Month, Date.DaysInMonth(Date.Now.Year, Date.Now.Month))
    End Sub

    ''' <summary>
    ''' Closes only this form. frmCR is shown with Show and no owner in this code, so a report
    ''' window opened earlier is not closed by this call. The DefMT setting read in Load is never
    ''' written back here, so a different MT chosen on this screen is not remembered.
    ''' </summary>
    Private Sub btnOdustani_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOdustani.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Builds the printed report. The two grouping flags and the all/single MT choice give eight
    ''' query sets. Each set fills the same five tables with the same column layouts, so the report
    ''' does not depend on which branch ran. Grouping is switched off by putting the constant 0 in
    ''' place of MT or Kasa in the SELECT, while GROUP BY still uses the real columns. With grouping
    ''' off, several rows can therefore share the same MT 0 or Kasa 0 and the same payment type, one
    ''' per real MT or till.
    ''' </summary>
    Private Sub btnIspis_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnIspis.Click
        ' This first poruka_radim call sits before the Try, so an exception thrown by it would
        ' leave the handler without reaching the Catch. Every later failure does reach the Catch,
        ' which makes the matching True call.
        poruka_radim(False, "", "")
        ' Lets pending window messages be handled before the queries block the UI thread.
        System.Windows.Forms.Application.DoEvents()
        ' Main report data with the columns MT, Kasa, ID, Naziv, Iznos, NazivMT, Grupa and Vrsta,
        ' sorted in SQL by MT, Kasa, Vrsta and Grupa. It is passed to rpt.SetDataSource only after
        ' all four subreports have been given their tables.
        Dim dt As DataTable
        ' In VB.NET the single As clause gives all four names the type DataTable. dt2 carries MT,
        ' Iznos and NazivMT for the cancellation subreport. dt3 holds the Vrsta 0 subtotals, dt4
        ' the Vrsta 1 and 3 subtotals with transfers, and dt5 the Vrsta 2 subtotals. The three
        ' subtotal tables share the layout MT, ID, Naziv, Iznos, NazivMT, Grupa, Vrsta.
        Dim dt2, dt3, dt4, dt5 As DataTable
        ' From here on, any exception from a query, from the report object or from a parameter
        ' goes to the Catch. frmCR.CrystalReportViewer1.ReportSource is set before the parameters.
        ' A failure in SetParameterValue therefore leaves the viewer holding the new report, while
        ' frmCR.Show is never reached in that call.
        Try
            ' These are set to Nothing only to satisfy definite assignment. The If/ElseIf chain
            ' below covers all four checkbox combinations, and every branch assigns all five
            ' tables.
            dt = Nothing
            ' dt3 is first assigned inside whichever branch runs and is read only after the whole
            ' If chain has finished, so the order of these resets has no effect.
            dt3 = Nothing
            ' dt4 is the only subtotal table whose queries all include a delivery-note half, so
            ' its row count is the only one that depends on OtpremnicaG as well as on retail
            ' payments.
            dt4 = Nothing
            ' dt5, like dt3, is built only from retail payments in every branch and never from
            ' delivery notes.
            dt5 = Nothing
            ' dt2 is also assigned last in every branch, after dt, dt3, dt4 and dt5. The five
            ' queries therefore run one after another, and the first one that fails stops the rest
            ' before any table reaches the report.
            dt2 = Nothing
            ' Both grouping flags set: the real MT and Kasa are kept, so the report can break down
            ' by cost centre and by till.
            If chkGrupirajMT.Checked = True And chkGrupirajBrivovik.Checked = True Then
                ' 0 is the 'SVA MJESTA TROŠKA' entry from Load and means no MT filter.
                If cboMT.SelectedValue = 0 Then
                    ' Main report rows, one per MT, till and payment type; MT.Aktivan=1 applies
                    ' only to the retail half. Transfer rows come one per OtpremnicaG.MT, with
                    ' Kasa 1, ID 9999, Vrsta 3 and empty NazivMT, so they sort and group with till
                    ' 1. Because this half has a GROUP BY, it returns no row at all when no
                    ' closed, uncancelled delivery note falls in the range, unlike the grid query.
                    ' UNION ALL pairs columns by position, so both halves must keep MT, Kasa, ID,
                    ' Naziv, Iznos, NazivMT, Grupa, Vrsta in that order.
                    dt = SelectResult(" Select MPRGlava.MT, MPRGlava.Kasa, VrstePlacanja.ID, VrstePlacanja.Naziv, " & _
                                      " SUM(MPRPlacanja.Iznos) as Iznos, MT.NazivMT, " & _
                                      " VrstePlacanja.Grupa, VrstePlacanja.Vrsta " & _
                                      " from MPRGlava " & _
                                      " inner join MPRPlacanja on MPRGlava.ID = MPRPlacanja.ID " & _
                                      " Inner join MT on MPRGlava.MT = MT.MT " & _
                                      " and MPRGlava.Datum between '" & Format(dtpOd.Value, "yyyy-MM-dd 00:00:00") & "' and '" & Format(dtpDo.Value, "yyyy-MM-dd 23:59:59") & "'" & _
                                      " AND MT.Aktivan=1 " & _
                                      IIf(chkSvaPlacanja.Checked, " RIGHT ", " INNER ") & " join VrstePlacanja ON MPRPlacanja.IDPlacanja = VrstePlacanja.ID " & _
                                      " group by MPRGlava.MT, MPRGlava.Kasa, VrstePlacanja.Naziv, VrstePlacanja.ID, MT.NazivMT, VrstePlacanja.Grupa, VrstePlacanja.Vrsta " & _
                                      " UNION ALL" & _
                                      " Select OtpremnicaG.MT, 1 as Kasa, 9999 as ID, 'PRIJENOS VELEPRODAJA' as Naziv," & _
                                      " SUM(OtpremnicaS.Kolicina*(OtpremnicaS.VPC-OtpremnicaS.RabatIznos+OtpremnicaS.PDVIznos)) AS Iznos," & _
                                      " '' as NazivMT, '' as Grupa, 3 as Vrsta" & _
                                      " FROM OtpremnicaG" & _
                                      " INNER JOIN  OtpremnicaS ON OtpremnicaG.ID = OtpremnicaS.ID" & _
                                      " where OtpremnicaG.Datum between '" & Format(dtpOd.Value, "yyyy-MM-dd 00:00:00") & "' and '" & Format(dtpDo.Value, "yyyy-MM-dd 23:59:59") & "'" & _
                                      " and OtpremnicaG.Zakljuceno=1 and OtpremnicaG.storno=0" & _
                                      " group by OtpremnicaG.MT" & _
                                      " order by MPRGlava.MT, MPRGlava.Kasa, VrstePlacanja.Vrsta, VrstePlacanja.Grupa", Nothing, True)

                    ' Payment types with Vrsta 0 only, per MT and without a till column. This
                    ' feeds the subreport subrptPregledPoVrstamaPlacanjaUKGotovina.
                    dt3 = SelectResult(" Select MPRGlava.MT, VrstePlacanja.ID, VrstePlacanja.Naziv, " & _
                                      " SUM(MPRPlacanja.Iznos) as Iznos, MT.NazivMT, " & _
                                      " VrstePlacanja.Grupa, VrstePlacanja.Vrsta " & _
                                      " from MPRGlava " & _
                                      " inner join MPRPlacanja on MPRGlava.ID = MPRPlacanja.ID " & _
                                      " Inner join MT on MPRGlava.MT = MT.MT " & _
                                      " and MPRGlava.Datum between '" & Format(dtpOd.Value, "yyyy-MM-dd 00:00:00") & "' and '" & Format(dtpDo.Value, "yyyy-MM-dd 23:59:59") & "'" & _
                                      " AND MT.Aktivan=1 " & _
                                      IIf(chkSvaPlacanja.Checked, " RIGHT ", " INNER ") & " join VrstePlacanja ON MPRPlacanja.IDPlacanja = VrstePlacanja.ID " & _
                                      " where VrstePlacanja.Vrsta = 0 " & _
                                      " group by MPRGlava.MT, VrstePlacanja.Naziv, VrstePlacanja.ID, MT.NazivMT, VrstePlacanja.Grupa, VrstePlacanja.Vrsta " & _
                                      " order by MPRGlava.MT, VrstePlacanja.Vrsta, VrstePlacanja.Grupa", Nothing, True)

                    ' Payment types with Vrsta 1 or 3, plus the transfer rows, which also carry
                    ' Vrsta 3. This feeds subrptPregledPoVrstamaPlacanjaUk1i3. The two halves must
                    ' keep the same column order, without Kasa.
                    dt4 = SelectResult(" Select MPRGlava.MT, VrstePlacanja.ID, VrstePlacanja.Naziv, " & _
                                      " SUM(MPRPlacanja.Iznos) as Iznos, MT.NazivMT, " & _
                                      " VrstePlacanja.Grupa, VrstePlacanja.Vrsta " & _
                                      " from MPRGlava " & _
                                      " inner join MPRPlacanja on MPRGlava.ID = MPRPlacanja.ID " & _
                                      " Inner join MT on MPRGlava.MT = MT.MT " & _
                                      " and MPRGlava.Datum between '" & Format(dtpOd.Value, "yyyy-MM-dd 00:00:00") & "' and '" & Format(dtpDo.Value, "yyyy-MM-dd 23:59:59") & "'" & _
                                      " AND MT.Aktivan=1 " & _
                                      IIf(chkSvaPlacanja.Checked, " RIGHT ", " INNER ") & " join VrstePlacanja ON MPRPlacanja.IDPlacanja = VrstePlacanja.ID " & _
                                      " where ( VrstePlacanja.Vrsta = 1 or VrstePlacanja.Vrsta = 3 ) " & _
                                      " group by MPRGlava.MT, VrstePlacanja.Naziv, VrstePlacanja.ID, MT.NazivMT, VrstePlacanja.Grupa, VrstePlacanja.Vrsta " & _
                                      " UNION ALL" & _
                                      " Select OtpremnicaG.MT, 9999 as ID, 'PRIJENOS VELEPRODAJA' as Naziv," & _
                                      " SUM(OtpremnicaS.Kolicina*(OtpremnicaS.VPC-OtpremnicaS.RabatIznos+OtpremnicaS.PDVIznos)) AS Iznos," & _
                                      " '' as NazivMT, '' as Grupa, 3 as Vrsta" & _
                                      " FROM OtpremnicaG" & _
                                      " INNER JOIN  OtpremnicaS ON OtpremnicaG.ID = OtpremnicaS.ID" & _
                                      " where OtpremnicaG.Datum between '" & Format(dtpOd.Value, "yyyy-MM-dd 00:00:00") & "' and '" & Format(dtpDo.Value, "yyyy-MM-dd 23:59:59") & "'" & _
                                      " and OtpremnicaG.Zakljuceno=1 and OtpremnicaG.storno=0" & _
                                      " group by OtpremnicaG.MT" & _
                                      " order by MPRGlava.MT, VrstePlacanja.Vrsta, VrstePlacanja.Grupa", Nothing, True)

                    ' Payment types with Vrsta 2 only. This feeds
                    ' subrptPregledPoVrstamaPlacanjaUk2.
                    dt5 = SelectResult(" Select MPRGlava.MT, VrstePlacanja.ID, VrstePlacanja.Naziv, " & _
                                      " SUM(MPRPlacanja.Iznos) as Iznos, MT.NazivMT, " & _
                                      " VrstePlacanja.Grupa, VrstePlacanja.Vrsta " & _
                                      " from MPRGlava " & _
                                      " inner join MPRPlacanja on MPRGlava.ID = MPRPlacanja.ID " & _
                                      " Inner join MT on MPRGlava.MT = MT.MT " & _
                                      " and MPRGlava.Datum between '" & Format(dtpOd.Value, "yyyy-MM-dd 00:00:00") & "' and '" & Format(dtpDo.Value, "yyyy-MM-dd 23:59:59") & "'" & _
                                      " AND MT.Aktivan=1 " & _
                                      IIf(chkSvaPlacanja.Checked, " RIGHT ", " INNER ") & " join VrstePlacanja ON MPRPlacanja.IDPlacanja = VrstePlacanja.ID " & _
                                      " where VrstePlacanja.Vrsta = 2 " & _
                                      " group by MPRGlava.MT, VrstePlacanja.Naziv, VrstePlacanja.ID, MT.NazivMT, VrstePlacanja.Grupa, VrstePlacanja.Vrsta " & _
                                      " order by MPRGlava.MT, VrstePlacanja.Vrsta, VrstePlacanja.Grupa", Nothing, True)

                    ' Sum of MPRGlava.Storno per active MT, for the Storno subreport. It has no
                    ' payment join and takes no Vrsta or till split.
                    dt2 = SelectResult(" Select MPRGlava.MT,SUM(MPRGlava.Storno) as Iznos, MT.NazivMT from MPRGlava " & _
                                    " Inner join MT on MPRGlava.MT = MT.MT " & _
                                    " where MPRGlava.Datum between '" & Format(dtpOd.Value, "yyyy-MM-dd 00:00:00") & "' and '" & Format(dtpDo.Value, "yyyy-MM-dd 23:59:59") & "'" & _
                                    " AND MT.Aktivan = 1 " & _
                                    " group by MPRGlava.MT, MT.NazivMT " & _
                                    " order by MPRGlava.MT ", Nothing, True)
                Else

                    ' The same five queries restricted to the selected MT: MT.MT for retail and
                    ' OtpremnicaG.MT for delivery notes.
                    dt = SelectResult(" Select MPRGlava.MT, MPRGlava.Kasa, VrstePlacanja.ID, VrstePlacanja.Naziv, " & _
                                      " SUM(MPRPlacanja.Iznos) as Iznos, MT.NazivMT, " & _
                                      " VrstePlacanja.Grupa, VrstePlacanja.Vrsta " & _
                                      " from MPRGlava " & _
                                      " inner join MPRPlacanja on MPRGlava.ID = MPRPlacanja.ID " & _
                                      " Inner join MT on MPRGlava.MT = MT.MT " & _
                                      " and MPRGlava.Datum between '" & Format(dtpOd.Value, "yyyy-MM-dd 00:00:00") & "' and '" & Format(dtpDo.Value, "yyyy-MM-dd 23:59:59") & "'" & _
                                      " AND MT.Aktivan=1 " & _
                                      " AND MT.MT = " & cboMT.SelectedValue & _
                                      IIf(chkSvaPlacanja.Checked, " RIGHT ", " INNER ") & " join VrstePlacanja ON MPRPlacanja.IDPlacanja = VrstePlacanja.ID " & _
                                      " group by MPRGlava.MT, MPRGlava.Kasa, VrstePlacanja.Naziv, VrstePlacanja.ID, MT.NazivMT, VrstePlacanja.Grupa, VrstePlacanja.Vrsta " & _
                                      " UNION ALL" & _
                                      " Select OtpremnicaG.MT, 1 as Kasa, 9999 as ID, 'PRIJENOS VELEPRODAJA' as Naziv," & _
                                      " SUM(OtpremnicaS.Kolicina*(OtpremnicaS.VPC-OtpremnicaS.RabatIznos+OtpremnicaS.PDVIznos)) AS Iznos," & _
                                      " '' as NazivMT, '' as Grupa, 3 as Vrsta" & _
                                      " FROM OtpremnicaG" & _
                                      " INNER JOIN  OtpremnicaS ON OtpremnicaG.ID = OtpremnicaS.ID" & _
                                      " where OtpremnicaG.Datum between '" & Format(dtpOd.Value, "yyyy-MM-dd 00:00:00") & "' and '" & Format(dtpDo.Value, "yyyy-MM-dd 23:59:59") & "'" & _
                                      " and OtpremnicaG.Zakljuceno=1 and OtpremnicaG.storno=0" & _
                                      " AND OtpremnicaG.MT = " & cboMT.SelectedValue & _
                                      " group by OtpremnicaG.MT" & _
                                      " order by MPRGlava.MT, MPRGlava.Kasa, VrstePlacanja.Vrsta, VrstePlacanja.Grupa", Nothing, True)

                    ' This is the single-MT form of the Vrsta 0 subtotal. The MT.MT condition sits
                    ' in the ON clause of the MT join, which is evaluated before the payment-type
                    ' join. With the RIGHT join checked, every Vrsta 0 type still appears. A type
                    ' with no takings in this MT comes back with MT, NazivMT and Iznos all NULL,
                    ' since this query has no isnull. The WHERE tests only VrstePlacanja, the
                    ' preserved side, so it does not cancel the RIGHT join.
                    dt3 = SelectResult(" Select MPRGlava.MT, VrstePlacanja.ID, VrstePlacanja.Naziv, " & _
                                      " SUM(MPRPlacanja.Iznos) as Iznos, MT.NazivMT, " & _
                                      " VrstePlacanja.Grupa, VrstePlacanja.Vrsta " & _
                                      " from MPRGlava " & _
                                      " inner join MPRPlacanja on MPRGlava.ID = MPRPlacanja.ID " & _
                                      " Inner join MT on MPRGlava.MT = MT.MT " & _
                                      " and MPRGlava.Datum between '" & Format(dtpOd.Value, "yyyy-MM-dd 00:00:00") & "' and '" & Format(dtpDo.Value, "yyyy-MM-dd 23:59:59") & "'" & _
                                      " AND MT.Aktivan=1 " & _
                                      " AND MT.MT = " & cboMT.SelectedValue & _
                                      IIf(chkSvaPlacanja.Checked, " RIGHT ", " INNER ") & " join VrstePlacanja ON MPRPlacanja.IDPlacanja = VrstePlacanja.ID " & _
                                      " where VrstePlacanja.Vrsta = 0 " & _
                                      " group by MPRGlava.MT, VrstePlacanja.Naziv, VrstePlacanja.ID, MT.NazivMT, VrstePlacanja.Grupa, VrstePlacanja.Vrsta " & _
                                      " order by MPRGlava.MT, VrstePlacanja.Vrsta, VrstePlacanja.Grupa", Nothing, True)

                    ' The retail half filters on MT.MT and the transfer half on OtpremnicaG.MT,
                    ' both with the same SelectedValue. The transfer half groups by OtpremnicaG.MT
                    ' under a single-value filter, so it adds at most one 'PRIJENOS VELEPRODAJA'
                    ' row. For example, lines of 1*(100-10+22.5) and 3*(20-0+5) in the selected MT
                    ' give one row with Iznos 187.50, ID 9999 and Vrsta 3.
                    dt4 = SelectResult(" Select MPRGlava.MT, VrstePlacanja.ID, VrstePlacanja.Naziv, " & _
                                      " SUM(MPRPlacanja.Iznos) as Iznos, MT.NazivMT, " & _
                                      " VrstePlacanja.Grupa, VrstePlacanja.Vrsta " & _
                                      " from MPRGlava " & _
                                      " inner join MPRPlacanja on MPRGlava.ID = MPRPlacanja.ID " & _
                                      " Inner join MT on MPRGlava.MT = MT.MT " & _
                                      " and MPRGlava.Datum between '" & Format(dtpOd.Value, "yyyy-MM-dd 00:00:00") & "' and '" & Format(dtpDo.Value, "yyyy-MM-dd 23:59:59") & "'" & _
                                      " AND MT.Aktivan=1 " & _
                                      " AND MT.MT = " & cboMT.SelectedValue & _
                                      IIf(chkSvaPlacanja.Checked, " RIGHT ", " INNER ") & " join VrstePlacanja ON MPRPlacanja.IDPlacanja = VrstePlacanja.ID " & _
                                      " where ( VrstePlacanja.Vrsta = 1 or VrstePlacanja.Vrsta = 3 ) " & _
                                      " group by MPRGlava.MT, VrstePlacanja.Naziv, VrstePlacanja.ID, MT.NazivMT, VrstePlacanja.Grupa, VrstePlacanja.Vrsta " & _
                                      " UNION ALL" & _
                                      " Select OtpremnicaG.MT, 9999 as ID, 'PRIJENOS VELEPRODAJA' as Naziv," & _
                                      " SUM(OtpremnicaS.Kolicina*(OtpremnicaS.VPC-OtpremnicaS.RabatIznos+OtpremnicaS.PDVIznos)) AS Iznos," & _
                                      " '' as NazivMT, '' as Grupa, 3 as Vrsta" & _
                                      " FROM OtpremnicaG" & _
                                      " INNER JOIN  OtpremnicaS ON OtpremnicaG.ID = OtpremnicaS.ID" & _
                                      " where OtpremnicaG.Datum between '" & Format(dtpOd.Value, "yyyy-MM-dd 00:00:00") & "' and '" & Format(dtpDo.Value, "yyyy-MM-dd 23:59:59") & "'" & _
                                      " and OtpremnicaG.Zakljuceno=1 and OtpremnicaG.storno=0" & _
                                      " AND OtpremnicaG.MT = " & cboMT.SelectedValue & _
                                      " group by OtpremnicaG.MT" & _
                                      " order by MPRGlava.MT, VrstePlacanja.Vrsta, VrstePlacanja.Grupa", Nothing, True)

                    ' This is the Vrsta 2 subtotal for the selected MT. Unlike dt4, it has no
                    ' transfer half. With the INNER join and no Vrsta 2 payments in range, the
                    ' table is empty, so the Uk2 subreport receives no rows at all rather than a
                    ' row of zeros.
                    dt5 = SelectResult(" Select MPRGlava.MT, VrstePlacanja.ID, VrstePlacanja.Naziv, " & _
                                      " SUM(MPRPlacanja.Iznos) as Iznos, MT.NazivMT, " & _
                                      " VrstePlacanja.Grupa, VrstePlacanja.Vrsta " & _
                                      " from MPRGlava " & _
                                      " inner join MPRPlacanja on MPRGlava.ID = MPRPlacanja.ID " & _
                                      " Inner join MT on MPRGlava.MT = MT.MT " & _
                                      " and MPRGlava.Datum between '" & Format(dtpOd.Value, "yyyy-MM-dd 00:00:00") & "' and '" & Format(dtpDo.Value, "yyyy-MM-dd 23:59:59") & "'" & _
                                      " AND MT.Aktivan=1 " & _
                                      " AND MT.MT = " & cboMT.SelectedValue & _
                                      IIf(chkSvaPlacanja.Checked, " RIGHT ", " INNER ") & " join VrstePlacanja ON MPRPlacanja.IDPlacanja = VrstePlacanja.ID " & _
                                      " where VrstePlacanja.Vrsta = 2 " & _
                                      " group by MPRGlava.MT, VrstePlacanja.Naziv, VrstePlacanja.ID, MT.NazivMT, VrstePlacanja.Grupa, VrstePlacanja.Vrsta " & _
                                      " order by MPRGlava.MT, VrstePlacanja.Vrsta, VrstePlacanja.Grupa", Nothing, True)

                    ' Sums MPRGlava.Storno over the selected MT's headers in range. chkSvaPlacanja
                    ' does not affect it, since it never joins payments. Headers with Storno 10
                    ' and 5 give one row with Iznos 15. A selected MT with no header in range
                    ' gives no row at all, because GROUP BY has nothing to group.
                    dt2 = SelectResult(" Select MPRGlava.MT,SUM(MPRGlava.Storno) as Iznos, MT.NazivMT from MPRGlava " & _
                                    " Inner join MT on MPRGlava.MT = MT.MT " & _
                                    " where MPRGlava.Datum between '" & Format(dtpOd.Value, "yyyy-MM-dd 00:00:00") & "' and '" & Format(dtpDo.Value, "yyyy-MM-dd 23:59:59") & "'" & _
                                    " AND MT.Aktivan = 1 " & _
                                    " AND MT.MT = " & cboMT.SelectedValue & _
                                    " group by MPRGlava.MT, MT.NazivMT " & _
                                    " order by MPRGlava.MT ", Nothing, True)
                End If


            ElseIf chkGrupirajMT.Checked = True And chkGrupirajBrivovik.Checked = False Then

                ' MT grouping only: Kasa is replaced by 0 in both halves, so every till of an MT
                ' shares one key.
                If cboMT.SelectedValue = 0 Then
                    ' GROUP BY still splits by the real Kasa, so one MT can return several rows
                    ' with Kasa 0 and the same payment type. The ORDER BY uses the unqualified
                    ' output names MT, Kasa, Vrsta and Grupa.
                    dt = SelectResult(" Select MPRGlava.MT, 0 as Kasa, VrstePlacanja.ID, VrstePlacanja.Naziv, " & _
                                      " SUM(MPRPlacanja.Iznos) as Iznos, MT.NazivMT, " & _
                                      " VrstePlacanja.Grupa, VrstePlacanja.Vrsta " & _
                                      " from MPRGlava " & _
                                      " inner join MPRPlacanja on MPRGlava.ID = MPRPlacanja.ID " & _
                                      " Inner join MT on MPRGlava.MT = MT.MT " & _
                                      " and MPRGlava.Datum between '" & Format(dtpOd.Value, "yyyy-MM-dd 00:00:00") & "' and '" & Format(dtpDo.Value, "yyyy-MM-dd 23:59:59") & "'" & _
                                      " AND MT.Aktivan=1 " & _
                                      IIf(chkSvaPlacanja.Checked, " RIGHT ", " INNER ") & " join VrstePlacanja ON MPRPlacanja.IDPlacanja = VrstePlacanja.ID " & _
                                      " group by MPRGlava.MT, MPRGlava.Kasa, VrstePlacanja.Naziv, VrstePlacanja.ID, MT.NazivMT, VrstePlacanja.Grupa, VrstePlacanja.Vrsta " & _
                                      " UNION ALL" & _
                                      " Select OtpremnicaG.MT, 0 as Kasa, 9999 as ID, 'PRIJENOS VELEPRODAJA' as Naziv," & _
                                      " SUM(OtpremnicaS.Kolicina*(OtpremnicaS.VPC-OtpremnicaS.RabatIznos+OtpremnicaS.PDVIznos)) AS Iznos," & _
                                      " '' as NazivMT, '' as Grupa, 3 as Vrsta" & _
                                      " FROM OtpremnicaG" & _
                                      " INNER JOIN  OtpremnicaS ON OtpremnicaG.ID = OtpremnicaS.ID" & _
                                      " where OtpremnicaG.Datum between '" & Format(dtpOd.Value, "yyyy-MM-dd 00:00:00") & "' and '" & Format(dtpDo.Value, "yyyy-MM-dd 23:59:59") & "'" & _
                                      " and OtpremnicaG.Zakljuceno=1 and OtpremnicaG.storno=0" & _
                                      " group by OtpremnicaG.MT" & _
                                      " order by MT, Kasa, Vrsta, Grupa", Nothing, True)

                    ' Same subtotal queries as with both flags set; the subtotal tables never
                    ' carry a till column, so the Kasa flag does not change them.
                    dt3 = SelectResult(" Select MPRGlava.MT, VrstePlacanja.ID, VrstePlacanja.Naziv, " & _
                                      " SUM(MPRPlacanja.Iznos) as Iznos, MT.NazivMT, " & _
                                      " VrstePlacanja.Grupa, VrstePlacanja.Vrsta " & _
                                      " from MPRGlava " & _
                                      " inner join MPRPlacanja on MPRGlava.ID = MPRPlacanja.ID " & _
                                      " Inner join MT on MPRGlava.MT = MT.MT " & _
                                      " and MPRGlava.Datum between '" & Format(dtpOd.Value, "yyyy-MM-dd 00:00:00") & "' and '" & Format(dtpDo.Value, "yyyy-MM-dd 23:59:59") & "'" & _
                                      " AND MT.Aktivan=1 " & _
                                      IIf(chkSvaPlacanja.Checked, " RIGHT ", " INNER ") & " join VrstePlacanja ON MPRPlacanja.IDPlacanja = VrstePlacanja.ID " & _
                                      " where VrstePlacanja.Vrsta = 0 " & _
                                      " group by MPRGlava.MT, VrstePlacanja.Naziv, VrstePlacanja.ID, MT.NazivMT, VrstePlacanja.Grupa, VrstePlacanja.Vrsta " & _
                                      " order by MPRGlava.MT, VrstePlacanja.Vrsta, VrstePlacanja.Grupa", Nothing, True)

                    ' This is word for word the Vrsta 1 and 3 query of the both-flags branch,
                    ' because the subtotal tables carry no Kasa column. With all MTs, the transfer
                    ' half yields one row per OtpremnicaG.MT. For example, closed notes in MT 1
                    ' and MT 2 give two rows with ID 9999 and Vrsta 3, each keyed by its real MT.
                    ' That half never joins MT, so the Aktivan filter does not reach it.
                    dt4 = SelectResult(" Select MPRGlava.MT, VrstePlacanja.ID, VrstePlacanja.Naziv, " & _
                                      " SUM(MPRPlacanja.Iznos) as Iznos, MT.NazivMT, " & _
                                      " VrstePlacanja.Grupa, VrstePlacanja.Vrsta " & _
                                      " from MPRGlava " & _
                                      " inner join MPRPlacanja on MPRGlava.ID = MPRPlacanja.ID " & _
                                      " Inner join MT on MPRGlava.MT = MT.MT " & _
                                      " and MPRGlava.Datum between '" & Format(dtpOd.Value, "yyyy-MM-dd 00:00:00") & "' and '" & Format(dtpDo.Value, "yyyy-MM-dd 23:59:59") & "'" & _
                                      " AND MT.Aktivan=1 " & _
                                      IIf(chkSvaPlacanja.Checked, " RIGHT ", " INNER ") & " join VrstePlacanja ON MPRPlacanja.IDPlacanja = VrstePlacanja.ID " & _
                                      " where ( VrstePlacanja.Vrsta = 1 or VrstePlacanja.Vrsta = 3 ) " & _
                                      " group by MPRGlava.MT, VrstePlacanja.Naziv, VrstePlacanja.ID, MT.NazivMT, VrstePlacanja.Grupa, VrstePlacanja.Vrsta " & _
                                      " UNION ALL" & _
                                      " Select OtpremnicaG.MT, 9999 as ID, 'PRIJENOS VELEPRODAJA' as Naziv," & _
                                      " SUM(OtpremnicaS.Kolicina*(OtpremnicaS.VPC-OtpremnicaS.RabatIznos+OtpremnicaS.PDVIznos)) AS Iznos," & _
                                      " '' as NazivMT, '' as Grupa, 3 as Vrsta" & _
                                      " FROM OtpremnicaG" & _
                                      " INNER JOIN  OtpremnicaS ON OtpremnicaG.ID = OtpremnicaS.ID" & _
                                      " where OtpremnicaG.Datum between '" & Format(dtpOd.Value, "yyyy-MM-dd 00:00:00") & "' and '" & Format(dtpDo.Value, "yyyy-MM-dd 23:59:59") & "'" & _
                                      " and OtpremnicaG.Zakljuceno=1 and OtpremnicaG.storno=0" & _
                                      " group by OtpremnicaG.MT" & _
                                      " order by MPRGlava.MT, VrstePlacanja.Vrsta, VrstePlacanja.Grupa", Nothing, True)

                    ' Vrsta 2 subtotal keyed by the real MT. One row comes back for each MT and
                    ' Vrsta 2 type with takings in range. With the RIGHT join checked, a Vrsta 2
                    ' type with no takings in any active MT adds one further row with a NULL MT
                    ' and a NULL Iznos.
                    dt5 = SelectResult(" Select MPRGlava.MT, VrstePlacanja.ID, VrstePlacanja.Naziv, " & _
                                      " SUM(MPRPlacanja.Iznos) as Iznos, MT.NazivMT, " & _
                                      " VrstePlacanja.Grupa, VrstePlacanja.Vrsta " & _
                                      " from MPRGlava " & _
                                      " inner join MPRPlacanja on MPRGlava.ID = MPRPlacanja.ID " & _
                                      " Inner join MT on MPRGlava.MT = MT.MT " & _
                                      " and MPRGlava.Datum between '" & Format(dtpOd.Value, "yyyy-MM-dd 00:00:00") & "' and '" & Format(dtpDo.Value, "yyyy-MM-dd 23:59:59") & "'" & _
                                      " AND MT.Aktivan=1 " & _
                                      IIf(chkSvaPlacanja.Checked, " RIGHT ", " INNER ") & " join VrstePlacanja ON MPRPlacanja.IDPlacanja = VrstePlacanja.ID " & _
                                      " where VrstePlacanja.Vrsta = 2 " & _
                                      " group by MPRGlava.MT, VrstePlacanja.Naziv, VrstePlacanja.ID, MT.NazivMT, VrstePlacanja.Grupa, VrstePlacanja.Vrsta " & _
                                      " order by MPRGlava.MT, VrstePlacanja.Vrsta, VrstePlacanja.Grupa", Nothing, True)

                    ' Cancellations stay per real MT.
                    dt2 = SelectResult(" Select MPRGlava.MT,SUM(MPRGlava.Storno) as Iznos, MT.NazivMT from MPRGlava " & _
                                    " Inner join MT on MPRGlava.MT = MT.MT " & _
                                    " where MPRGlava.Datum between '" & Format(dtpOd.Value, "yyyy-MM-dd 00:00:00") & "' and '" & Format(dtpDo.Value, "yyyy-MM-dd 23:59:59") & "'" & _
                                    " AND MT.Aktivan = 1 " & _
                                    " group by MPRGlava.MT, MT.NazivMT " & _
                                    " order by MPRGlava.MT ", Nothing, True)
                Else

                    ' Selected MT only, with Kasa 0 on both halves.
                    dt = SelectResult(" Select MPRGlava.MT, 0 as Kasa, VrstePlacanja.ID, VrstePlacanja.Naziv, " & _
                                      " SUM(MPRPlacanja.Iznos) as Iznos, MT.NazivMT, " & _
                                      " VrstePlacanja.Grupa, VrstePlacanja.Vrsta " & _
                                      " from MPRGlava " & _
                                      " inner join MPRPlacanja on MPRGlava.ID = MPRPlacanja.ID " & _
                                      " Inner join MT on MPRGlava.MT = MT.MT " & _
                                      " and MPRGlava.Datum between '" & Format(dtpOd.Value, "yyyy-MM-dd 00:00:00") & "' and '" & Format(dtpDo.Value, "yyyy-MM-dd 23:59:59") & "'" & _
                                      " AND MT.Aktivan=1 " & _
                                      " AND MT.MT = " & cboMT.SelectedValue & _
                                      IIf(chkSvaPlacanja.Checked, " RIGHT ", " INNER ") & " join VrstePlacanja ON MPRPlacanja.IDPlacanja = VrstePlacanja.ID " & _
                                      " group by MPRGlava.MT, MPRGlava.Kasa, VrstePlacanja.Naziv, VrstePlacanja.ID, MT.NazivMT, VrstePlacanja.Grupa, VrstePlacanja.Vrsta " & _
                                      " UNION ALL" & _
                                      " Select OtpremnicaG.MT, 0 as Kasa, 9999 as ID, 'PRIJENOS VELEPRODAJA' as Naziv," & _
                                      " SUM(OtpremnicaS.Kolicina*(OtpremnicaS.VPC-OtpremnicaS.RabatIznos+OtpremnicaS.PDVIznos)) AS Iznos," & _
                                      " '' as NazivMT, '' as Grupa, 3 as Vrsta" & _
                                      " FROM OtpremnicaG" & _
                                      " INNER JOIN  OtpremnicaS ON OtpremnicaG.ID = OtpremnicaS.ID" & _
                                      " where OtpremnicaG.Datum between '" & Format(dtpOd.Value, "yyyy-MM-dd 00:00:00") & "' and '" & Format(dtpDo.Value, "yyyy-MM-dd 23:59:59") & "'" & _
                                      " and OtpremnicaG.Zakljuceno=1 and OtpremnicaG.storno=0" & _
                                      " AND OtpremnicaG.MT = " & cboMT.SelectedValue & _
                                      " group by OtpremnicaG.MT" & _
                                      " order by MT, Kasa, Vrsta, Grupa", Nothing, True)

                    ' Same text as the single-MT Vrsta 0 query of the both-flags branch, since the
                    ' Kasa choice never changes the subtotals. Across the four branches, the
                    ' single-MT dt3 queries differ only in whether MT is the real code or the
                    ' constant 0.
                    dt3 = SelectResult(" Select MPRGlava.MT, VrstePlacanja.ID, VrstePlacanja.Naziv, " & _
                                      " SUM(MPRPlacanja.Iznos) as Iznos, MT.NazivMT, " & _
                                      " VrstePlacanja.Grupa, VrstePlacanja.Vrsta " & _
                                      " from MPRGlava " & _
                                      " inner join MPRPlacanja on MPRGlava.ID = MPRPlacanja.ID " & _
                                      " Inner join MT on MPRGlava.MT = MT.MT " & _
                                      " and MPRGlava.Datum between '" & Format(dtpOd.Value, "yyyy-MM-dd 00:00:00") & "' and '" & Format(dtpDo.Value, "yyyy-MM-dd 23:59:59") & "'" & _
                                      " AND MT.Aktivan=1 " & _
                                      " AND MT.MT = " & cboMT.SelectedValue & _
                                      IIf(chkSvaPlacanja.Checked, " RIGHT ", " INNER ") & " join VrstePlacanja ON MPRPlacanja.IDPlacanja = VrstePlacanja.ID " & _
                                      " where VrstePlacanja.Vrsta = 0 " & _
                                      " group by MPRGlava.MT, VrstePlacanja.Naziv, VrstePlacanja.ID, MT.NazivMT, VrstePlacanja.Grupa, VrstePlacanja.Vrsta " & _
                                      " order by MPRGlava.MT, VrstePlacanja.Vrsta, VrstePlacanja.Grupa", Nothing, True)

                    ' Single-MT Vrsta 1 and 3 subtotal that keeps the real MT in both halves.
                    ' There is no Kasa in its GROUP BY, so a type that took 30 at till 1 and 20 at
                    ' till 2 comes back here as one row of 50. The main table dt of this branch
                    ' shows the same takings as two rows, both with Kasa 0.
                    dt4 = SelectResult(" Select MPRGlava.MT, VrstePlacanja.ID, VrstePlacanja.Naziv, " & _
                                      " SUM(MPRPlacanja.Iznos) as Iznos, MT.NazivMT, " & _
                                      " VrstePlacanja.Grupa, VrstePlacanja.Vrsta " & _
                                      " from MPRGlava " & _
                                      " inner join MPRPlacanja on MPRGlava.ID = MPRPlacanja.ID " & _
                                      " Inner join MT on MPRGlava.MT = MT.MT " & _
                                      " and MPRGlava.Datum between '" & Format(dtpOd.Value, "yyyy-MM-dd 00:00:00") & "' and '" & Format(dtpDo.Value, "yyyy-MM-dd 23:59:59") & "'" & _
                                      " AND MT.Aktivan=1 " & _
                                      " AND MT.MT = " & cboMT.SelectedValue & _
                                      IIf(chkSvaPlacanja.Checked, " RIGHT ", " INNER ") & " join VrstePlacanja ON MPRPlacanja.IDPlacanja = VrstePlacanja.ID " & _
                                      " where ( VrstePlacanja.Vrsta = 1 or VrstePlacanja.Vrsta = 3 ) " & _
                                      " group by MPRGlava.MT, VrstePlacanja.Naziv, VrstePlacanja.ID, MT.NazivMT, VrstePlacanja.Grupa, VrstePlacanja.Vrsta " & _
                                      " UNION ALL" & _
                                      " Select OtpremnicaG.MT, 9999 as ID, 'PRIJENOS VELEPRODAJA' as Naziv," & _
                                      " SUM(OtpremnicaS.Kolicina*(OtpremnicaS.VPC-OtpremnicaS.RabatIznos+OtpremnicaS.PDVIznos)) AS Iznos," & _
                                      " '' as NazivMT, '' as Grupa, 3 as Vrsta" & _
                                      " FROM OtpremnicaG" & _
                                      " INNER JOIN  OtpremnicaS ON OtpremnicaG.ID = OtpremnicaS.ID" & _
                                      " where OtpremnicaG.Datum between '" & Format(dtpOd.Value, "yyyy-MM-dd 00:00:00") & "' and '" & Format(dtpDo.Value, "yyyy-MM-dd 23:59:59") & "'" & _
                                      " and OtpremnicaG.Zakljuceno=1 and OtpremnicaG.storno=0" & _
                                      " AND OtpremnicaG.MT = " & cboMT.SelectedValue & _
                                      " group by OtpremnicaG.MT" & _
                                      " order by MPRGlava.MT, VrstePlacanja.Vrsta, VrstePlacanja.Grupa", Nothing, True)

                    ' Vrsta 2 subtotal limited to the selected MT, with the real code kept. There
                    ' is no Kasa split, so takings of 15 and 25 for one Vrsta 2 type arrive as a
                    ' single row with Iznos 40 that carries the selected MT code.
                    dt5 = SelectResult(" Select MPRGlava.MT, VrstePlacanja.ID, VrstePlacanja.Naziv, " & _
                                      " SUM(MPRPlacanja.Iznos) as Iznos, MT.NazivMT, " & _
                                      " VrstePlacanja.Grupa, VrstePlacanja.Vrsta " & _
                                      " from MPRGlava " & _
                                      " inner join MPRPlacanja on MPRGlava.ID = MPRPlacanja.ID " & _
                                      " Inner join MT on MPRGlava.MT = MT.MT " & _
                                      " and MPRGlava.Datum between '" & Format(dtpOd.Value, "yyyy-MM-dd 00:00:00") & "' and '" & Format(dtpDo.Value, "yyyy-MM-dd 23:59:59") & "'" & _
                                      " AND MT.Aktivan=1 " & _
                                      " AND MT.MT = " & cboMT.SelectedValue & _
                                      IIf(chkSvaPlacanja.Checked, " RIGHT ", " INNER ") & " join VrstePlacanja ON MPRPlacanja.IDPlacanja = VrstePlacanja.ID " & _
                                      " where VrstePlacanja.Vrsta = 2 " & _
                                      " group by MPRGlava.MT, VrstePlacanja.Naziv, VrstePlacanja.ID, MT.NazivMT, VrstePlacanja.Grupa, VrstePlacanja.Vrsta " & _
                                      " order by MPRGlava.MT, VrstePlacanja.Vrsta, VrstePlacanja.Grupa", Nothing, True)

                    ' Cancellations for the selected MT, identical to the single-MT query of the
                    ' both-flags branch. dt2 never replaces MT with 0 in any of the eight query
                    ' sets, so the Storno subreport always receives real MT codes.
                    dt2 = SelectResult(" Select MPRGlava.MT,SUM(MPRGlava.Storno) as Iznos, MT.NazivMT from MPRGlava " & _
                                    " Inner join MT on MPRGlava.MT = MT.MT " & _
                                    " where MPRGlava.Datum between '" & Format(dtpOd.Value, "yyyy-MM-dd 00:00:00") & "' and '" & Format(dtpDo.Value, "yyyy-MM-dd 23:59:59") & "'" & _
                                    " AND MT.Aktivan = 1 " & _
                                    " AND MT.MT = " & cboMT.SelectedValue & _
                                    " group by MPRGlava.MT, MT.NazivMT " & _
                                    " order by MPRGlava.MT ", Nothing, True)
                End If


            ElseIf chkGrupirajMT.Checked = False And chkGrupirajBrivovik.Checked = True Then

                ' Till grouping only: MT is replaced by 0 so the report sees a single cost centre,
                ' but the till numbers are kept.
                If cboMT.SelectedValue = 0 Then
                    ' Transfer rows also get MT 0 and Kasa 1, so they fall under till 1 of the
                    ' single group. GROUP BY OtpremnicaG.MT still returns one transfer row per
                    ' real MT, all with the same key.
                    dt = SelectResult(" Select 0 as MT, MPRGlava.Kasa, VrstePlacanja.ID, VrstePlacanja.Naziv, " & _
                                      " SUM(MPRPlacanja.Iznos) as Iznos, MT.NazivMT, " & _
                                      " VrstePlacanja.Grupa, VrstePlacanja.Vrsta " & _
                                      " from MPRGlava " & _
                                      " inner join MPRPlacanja on MPRGlava.ID = MPRPlacanja.ID " & _
                                      " Inner join MT on MPRGlava.MT = MT.MT " & _
                                      " and MPRGlava.Datum between '" & Format(dtpOd.Value, "yyyy-MM-dd 00:00:00") & "' and '" & Format(dtpDo.Value, "yyyy-MM-dd 23:59:59") & "'" & _
                                      " AND MT.Aktivan=1 " & _
                                      IIf(chkSvaPlacanja.Checked, " RIGHT ", " INNER ") & " join VrstePlacanja ON MPRPlacanja.IDPlacanja = VrstePlacanja.ID " & _
                                      " group by MPRGlava.MT, MPRGlava.Kasa, VrstePlacanja.Naziv, VrstePlacanja.ID, MT.NazivMT, VrstePlacanja.Grupa, VrstePlacanja.Vrsta " & _
                                      " UNION ALL" & _
                                      " Select 0 as MT, 1 as Kasa, 9999 as ID, 'PRIJENOS VELEPRODAJA' as Naziv," & _
                                      " SUM(OtpremnicaS.Kolicina*(OtpremnicaS.VPC-OtpremnicaS.RabatIznos+OtpremnicaS.PDVIznos)) AS Iznos," & _
                                      " '' as NazivMT, '' as Grupa, 3 as Vrsta" & _
                                      " FROM OtpremnicaG" & _
                                      " INNER JOIN  OtpremnicaS ON OtpremnicaG.ID = OtpremnicaS.ID" & _
                                      " where OtpremnicaG.Datum between '" & Format(dtpOd.Value, "yyyy-MM-dd 00:00:00") & "' and '" & Format(dtpDo.Value, "yyyy-MM-dd 23:59:59") & "'" & _
                                      " and OtpremnicaG.Zakljuceno=1 and OtpremnicaG.storno=0" & _
                                      " group by OtpremnicaG.MT" & _
                                      " order by MT, Kasa, Vrsta, Grupa", Nothing, True)

                    ' The constant 0 as MT goes with GROUP BY on the real MPRGlava.MT, so this
                    ' returns one row per real MT and payment type, all marked MT 0.
                    dt3 = SelectResult(" Select 0 as MT, VrstePlacanja.ID, VrstePlacanja.Naziv, " & _
                                      " SUM(MPRPlacanja.Iznos) as Iznos, MT.NazivMT, " & _
                                      " VrstePlacanja.Grupa, VrstePlacanja.Vrsta " & _
                                      " from MPRGlava " & _
                                      " inner join MPRPlacanja on MPRGlava.ID = MPRPlacanja.ID " & _
                                      " Inner join MT on MPRGlava.MT = MT.MT " & _
                                      " and MPRGlava.Datum between '" & Format(dtpOd.Value, "yyyy-MM-dd 00:00:00") & "' and '" & Format(dtpDo.Value, "yyyy-MM-dd 23:59:59") & "'" & _
                                      " AND MT.Aktivan=1 " & _
                                      IIf(chkSvaPlacanja.Checked, " RIGHT ", " INNER ") & " join VrstePlacanja ON MPRPlacanja.IDPlacanja = VrstePlacanja.ID " & _
                                      " where VrstePlacanja.Vrsta = 0 " & _
                                      " group by MPRGlava.MT, VrstePlacanja.Naziv, VrstePlacanja.ID, MT.NazivMT, VrstePlacanja.Grupa, VrstePlacanja.Vrsta " & _
                                      " order by MPRGlava.MT, VrstePlacanja.Vrsta, VrstePlacanja.Grupa", Nothing, True)

                    ' MT is the constant 0 in both halves, while GROUP BY keeps the real
                    ' MPRGlava.MT and OtpremnicaG.MT. One payment type taken in MT 1 and MT 2
                    ' therefore gives two rows, both MT 0, with separate sums. Each real MT with
                    ' transfers also adds its own 9999 row. This ORDER BY uses the output names
                    ' MT, Vrsta and Grupa, so it sorts on the constant and does not keep the rows
                    ' of one real MT together.
                    dt4 = SelectResult(" Select 0 as MT, VrstePlacanja.ID, VrstePlacanja.Naziv, " & _
                                      " SUM(MPRPlacanja.Iznos) as Iznos, MT.NazivMT, " & _
                                      " VrstePlacanja.Grupa, VrstePlacanja.Vrsta " & _
                                      " from MPRGlava " & _
                                      " inner join MPRPlacanja on MPRGlava.ID = MPRPlacanja.ID " & _
                                      " Inner join MT on MPRGlava.MT = MT.MT " & _
                                      " and MPRGlava.Datum between '" & Format(dtpOd.Value, "yyyy-MM-dd 00:00:00") & "' and '" & Format(dtpDo.Value, "yyyy-MM-dd 23:59:59") & "'" & _
                                      " AND MT.Aktivan=1 " & _
                                      IIf(chkSvaPlacanja.Checked, " RIGHT ", " INNER ") & " join VrstePlacanja ON MPRPlacanja.IDPlacanja = VrstePlacanja.ID " & _
                                      " where ( VrstePlacanja.Vrsta = 1 or VrstePlacanja.Vrsta = 3 ) " & _
                                      " group by MPRGlava.MT, VrstePlacanja.Naziv, VrstePlacanja.ID, MT.NazivMT, VrstePlacanja.Grupa, VrstePlacanja.Vrsta " & _
                                      " UNION ALL" & _
                                      " Select 0 as MT, 9999 as ID, 'PRIJENOS VELEPRODAJA' as Naziv," & _
                                      " SUM(OtpremnicaS.Kolicina*(OtpremnicaS.VPC-OtpremnicaS.RabatIznos+OtpremnicaS.PDVIznos)) AS Iznos," & _
                                      " '' as NazivMT, '' as Grupa, 3 as Vrsta" & _
                                      " FROM OtpremnicaG" & _
                                      " INNER JOIN  OtpremnicaS ON OtpremnicaG.ID = OtpremnicaS.ID" & _
                                      " where OtpremnicaG.Datum between '" & Format(dtpOd.Value, "yyyy-MM-dd 00:00:00") & "' and '" & Format(dtpDo.Value, "yyyy-MM-dd 23:59:59") & "'" & _
                                      " and OtpremnicaG.Zakljuceno=1 and OtpremnicaG.storno=0" & _
                                      " group by OtpremnicaG.MT" & _
                                      " order by MT, Vrsta, Grupa", Nothing, True)

                    ' This ORDER BY names the table column MPRGlava.MT rather than the output
                    ' alias, so rows are sorted by the real cost centre even though each one shows
                    ' MT 0. NazivMT still carries each real MT's name. For example, Vrsta 2
                    ' takings of 40 in MT 1 and 60 in MT 2 arrive as two rows, both MT 0, with two
                    ' different names.
                    dt5 = SelectResult(" Select 0 as MT, VrstePlacanja.ID, VrstePlacanja.Naziv, " & _
                                      " SUM(MPRPlacanja.Iznos) as Iznos, MT.NazivMT, " & _
                                      " VrstePlacanja.Grupa, VrstePlacanja.Vrsta " & _
                                      " from MPRGlava " & _
                                      " inner join MPRPlacanja on MPRGlava.ID = MPRPlacanja.ID " & _
                                      " Inner join MT on MPRGlava.MT = MT.MT " & _
                                      " and MPRGlava.Datum between '" & Format(dtpOd.Value, "yyyy-MM-dd 00:00:00") & "' and '" & Format(dtpDo.Value, "yyyy-MM-dd 23:59:59") & "'" & _
                                      " AND MT.Aktivan=1 " & _
                                      IIf(chkSvaPlacanja.Checked, " RIGHT ", " INNER ") & " join VrstePlacanja ON MPRPlacanja.IDPlacanja = VrstePlacanja.ID " & _
                                      " where VrstePlacanja.Vrsta = 2 " & _
                                      " group by MPRGlava.MT, VrstePlacanja.Naziv, VrstePlacanja.ID, MT.NazivMT, VrstePlacanja.Grupa, VrstePlacanja.Vrsta " & _
                                      " order by MPRGlava.MT, VrstePlacanja.Vrsta, VrstePlacanja.Grupa", Nothing, True)

                    ' This query has no constant, so the cancellation list keeps the real MT codes
                    ' even though the main rows use MT 0.
                    dt2 = SelectResult(" Select MPRGlava.MT,SUM(MPRGlava.Storno) as Iznos, MT.NazivMT from MPRGlava " & _
                                    " Inner join MT on MPRGlava.MT = MT.MT " & _
                                    " where MPRGlava.Datum between '" & Format(dtpOd.Value, "yyyy-MM-dd 00:00:00") & "' and '" & Format(dtpDo.Value, "yyyy-MM-dd 23:59:59") & "'" & _
                                    " AND MT.Aktivan = 1 " & _
                                    " group by MPRGlava.MT, MT.NazivMT " & _
                                    " order by MPRGlava.MT ", Nothing, True)
                Else

                    ' Selected MT only, with MT shown as 0 and real tills kept.
                    dt = SelectResult(" Select 0 as MT, MPRGlava.Kasa, VrstePlacanja.ID, VrstePlacanja.Naziv, " & _
                                      " SUM(MPRPlacanja.Iznos) as Iznos, MT.NazivMT, " & _
                                      " VrstePlacanja.Grupa, VrstePlacanja.Vrsta " & _
                                      " from MPRGlava " & _
                                      " inner join MPRPlacanja on MPRGlava.ID = MPRPlacanja.ID " & _
                                      " Inner join MT on MPRGlava.MT = MT.MT " & _
                                      " and MPRGlava.Datum between '" & Format(dtpOd.Value, "yyyy-MM-dd 00:00:00") & "' and '" & Format(dtpDo.Value, "yyyy-MM-dd 23:59:59") & "'" & _
                                      " AND MT.Aktivan=1 " & _
                                      " AND MT.MT = " & cboMT.SelectedValue & _
                                      IIf(chkSvaPlacanja.Checked, " RIGHT ", " INNER ") & " join VrstePlacanja ON MPRPlacanja.IDPlacanja = VrstePlacanja.ID " & _
                                      " group by MPRGlava.MT, MPRGlava.Kasa, VrstePlacanja.Naziv, VrstePlacanja.ID, MT.NazivMT, VrstePlacanja.Grupa, VrstePlacanja.Vrsta " & _
                                      " UNION ALL" & _
                                      " Select 0 as MT, 1 as Kasa, 9999 as ID, 'PRIJENOS VELEPRODAJA' as Naziv," & _
                                      " SUM(OtpremnicaS.Kolicina*(OtpremnicaS.VPC-OtpremnicaS.RabatIznos+OtpremnicaS.PDVIznos)) AS Iznos," & _
                                      " '' as NazivMT, '' as Grupa, 3 as Vrsta" & _
                                      " FROM OtpremnicaG" & _
                                      " INNER JOIN  OtpremnicaS ON OtpremnicaG.ID = OtpremnicaS.ID" & _
                                      " where OtpremnicaG.Datum between '" & Format(dtpOd.Value, "yyyy-MM-dd 00:00:00") & "' and '" & Format(dtpDo.Value, "yyyy-MM-dd 23:59:59") & "'" & _
                                      " and OtpremnicaG.Zakljuceno=1 and OtpremnicaG.storno=0" & _
                                      " AND OtpremnicaG.MT = " & cboMT.SelectedValue & _
                                      " group by OtpremnicaG.MT" & _
                                      " order by MT, Kasa, Vrsta, Grupa", Nothing, True)

                    ' Selected-MT Vrsta 0 subtotal shown under MT 0. The filter leaves a single
                    ' real MT, so the constant hides nothing here: every matched row belongs to
                    ' that cost centre, and grouping on MPRGlava.MT yields no more rows than the
                    ' real-MT version.
                    dt3 = SelectResult(" Select 0 as MT, VrstePlacanja.ID, VrstePlacanja.Naziv, " & _
                                      " SUM(MPRPlacanja.Iznos) as Iznos, MT.NazivMT, " & _
                                      " VrstePlacanja.Grupa, VrstePlacanja.Vrsta " & _
                                      " from MPRGlava " & _
                                      " inner join MPRPlacanja on MPRGlava.ID = MPRPlacanja.ID " & _
                                      " Inner join MT on MPRGlava.MT = MT.MT " & _
                                      " and MPRGlava.Datum between '" & Format(dtpOd.Value, "yyyy-MM-dd 00:00:00") & "' and '" & Format(dtpDo.Value, "yyyy-MM-dd 23:59:59") & "'" & _
                                      " AND MT.Aktivan=1 " & _
                                      " AND MT.MT = " & cboMT.SelectedValue & _
                                      IIf(chkSvaPlacanja.Checked, " RIGHT ", " INNER ") & " join VrstePlacanja ON MPRPlacanja.IDPlacanja = VrstePlacanja.ID " & _
                                      " where VrstePlacanja.Vrsta = 0 " & _
                                      " group by MPRGlava.MT, VrstePlacanja.Naziv, VrstePlacanja.ID, MT.NazivMT, VrstePlacanja.Grupa, VrstePlacanja.Vrsta " & _
                                      " order by MPRGlava.MT, VrstePlacanja.Vrsta, VrstePlacanja.Grupa", Nothing, True)

                    ' Both halves label their rows MT 0. The transfer half, filtered to one
                    ' OtpremnicaG.MT, adds at most one row. With the RIGHT join checked, Vrsta 1
                    ' and 3 types with no takings in this MT still come back, with MT 0 from the
                    ' constant but with NULL Iznos and NULL NazivMT.
                    dt4 = SelectResult(" Select 0 as MT, VrstePlacanja.ID, VrstePlacanja.Naziv, " & _
                                      " SUM(MPRPlacanja.Iznos) as Iznos, MT.NazivMT, " & _
                                      " VrstePlacanja.Grupa, VrstePlacanja.Vrsta " & _
                                      " from MPRGlava " & _
                                      " inner join MPRPlacanja on MPRGlava.ID = MPRPlacanja.ID " & _
                                      " Inner join MT on MPRGlava.MT = MT.MT " & _
                                      " and MPRGlava.Datum between '" & Format(dtpOd.Value, "yyyy-MM-dd 00:00:00") & "' and '" & Format(dtpDo.Value, "yyyy-MM-dd 23:59:59") & "'" & _
                                      " AND MT.Aktivan=1 " & _
                                      " AND MT.MT = " & cboMT.SelectedValue & _
                                      IIf(chkSvaPlacanja.Checked, " RIGHT ", " INNER ") & " join VrstePlacanja ON MPRPlacanja.IDPlacanja = VrstePlacanja.ID " & _
                                      " where ( VrstePlacanja.Vrsta = 1 or VrstePlacanja.Vrsta = 3 ) " & _
                                      " group by MPRGlava.MT, VrstePlacanja.Naziv, VrstePlacanja.ID, MT.NazivMT, VrstePlacanja.Grupa, VrstePlacanja.Vrsta " & _
                                      " UNION ALL" & _
                                      " Select 0 as MT, 9999 as ID, 'PRIJENOS VELEPRODAJA' as Naziv," & _
                                      " SUM(OtpremnicaS.Kolicina*(OtpremnicaS.VPC-OtpremnicaS.RabatIznos+OtpremnicaS.PDVIznos)) AS Iznos," & _
                                      " '' as NazivMT, '' as Grupa, 3 as Vrsta" & _
                                      " FROM OtpremnicaG" & _
                                      " INNER JOIN  OtpremnicaS ON OtpremnicaG.ID = OtpremnicaS.ID" & _
                                      " where OtpremnicaG.Datum between '" & Format(dtpOd.Value, "yyyy-MM-dd 00:00:00") & "' and '" & Format(dtpDo.Value, "yyyy-MM-dd 23:59:59") & "'" & _
                                      " and OtpremnicaG.Zakljuceno=1 and OtpremnicaG.storno=0" & _
                                      " AND OtpremnicaG.MT = " & cboMT.SelectedValue & _
                                      " group by OtpremnicaG.MT" & _
                                      " order by MT, Vrsta, Grupa", Nothing, True)

                    ' Vrsta 2 subtotal for the selected MT under the constant MT 0. The Vrsta test
                    ' is in WHERE on VrstePlacanja, so checking chkSvaPlacanja adds only the
                    ' unused Vrsta 2 types and never brings in types of other kinds.
                    dt5 = SelectResult(" Select 0 as MT, VrstePlacanja.ID, VrstePlacanja.Naziv, " & _
                                      " SUM(MPRPlacanja.Iznos) as Iznos, MT.NazivMT, " & _
                                      " VrstePlacanja.Grupa, VrstePlacanja.Vrsta " & _
                                      " from MPRGlava " & _
                                      " inner join MPRPlacanja on MPRGlava.ID = MPRPlacanja.ID " & _
                                      " Inner join MT on MPRGlava.MT = MT.MT " & _
                                      " and MPRGlava.Datum between '" & Format(dtpOd.Value, "yyyy-MM-dd 00:00:00") & "' and '" & Format(dtpDo.Value, "yyyy-MM-dd 23:59:59") & "'" & _
                                      " AND MT.Aktivan=1 " & _
                                      " AND MT.MT = " & cboMT.SelectedValue & _
                                      IIf(chkSvaPlacanja.Checked, " RIGHT ", " INNER ") & " join VrstePlacanja ON MPRPlacanja.IDPlacanja = VrstePlacanja.ID " & _
                                      " where VrstePlacanja.Vrsta = 2 " & _
                                      " group by MPRGlava.MT, VrstePlacanja.Naziv, VrstePlacanja.ID, MT.NazivMT, VrstePlacanja.Grupa, VrstePlacanja.Vrsta " & _
                                      " order by MPRGlava.MT, VrstePlacanja.Vrsta, VrstePlacanja.Grupa", Nothing, True)

                    ' Cancellations for the selected MT. These rows keep the real code, while dt,
                    ' dt3, dt4 and dt5 of this branch all show 0. If MT 4 is selected, for
                    ' example, it appears as 4 here and as 0 in the other four tables.
                    dt2 = SelectResult(" Select MPRGlava.MT,SUM(MPRGlava.Storno) as Iznos, MT.NazivMT from MPRGlava " & _
                                    " Inner join MT on MPRGlava.MT = MT.MT " & _
                                    " where MPRGlava.Datum between '" & Format(dtpOd.Value, "yyyy-MM-dd 00:00:00") & "' and '" & Format(dtpDo.Value, "yyyy-MM-dd 23:59:59") & "'" & _
                                    " AND MT.Aktivan = 1 " & _
                                    " AND MT.MT = " & cboMT.SelectedValue & _
                                    " group by MPRGlava.MT, MT.NazivMT " & _
                                    " order by MPRGlava.MT ", Nothing, True)
                End If

            ElseIf chkGrupirajMT.Checked = False And chkGrupirajBrivovik.Checked = False Then

                ' No grouping: both MT and Kasa become 0, so the report shows one block. SQL still
                ' returns a row per real MT, till and payment type under that key.
                If cboMT.SelectedValue = 0 Then
                    ' Transfer rows also use Kasa 0 here, not 1, so they sit in the same block as
                    ' the retail rows.
                    dt = SelectResult(" Select 0 as MT, 0 as Kasa, VrstePlacanja.ID, VrstePlacanja.Naziv, " & _
                                      " SUM(MPRPlacanja.Iznos) as Iznos, MT.NazivMT, " & _
                                      " VrstePlacanja.Grupa, VrstePlacanja.Vrsta " & _
                                      " from MPRGlava " & _
                                      " inner join MPRPlacanja on MPRGlava.ID = MPRPlacanja.ID " & _
                                      " Inner join MT on MPRGlava.MT = MT.MT " & _
                                      " and MPRGlava.Datum between '" & Format(dtpOd.Value, "yyyy-MM-dd 00:00:00") & "' and '" & Format(dtpDo.Value, "yyyy-MM-dd 23:59:59") & "'" & _
                                      " AND MT.Aktivan=1 " & _
                                      IIf(chkSvaPlacanja.Checked, " RIGHT ", " INNER ") & " join VrstePlacanja ON MPRPlacanja.IDPlacanja = VrstePlacanja.ID " & _
                                      " group by MPRGlava.MT, MPRGlava.Kasa, VrstePlacanja.Naziv, VrstePlacanja.ID, MT.NazivMT, VrstePlacanja.Grupa, VrstePlacanja.Vrsta " & _
                                      " UNION ALL" & _
                                      " Select 0 as MT, 0 as Kasa, 9999 as ID, 'PRIJENOS VELEPRODAJA' as Naziv," & _
                                      " SUM(OtpremnicaS.Kolicina*(OtpremnicaS.VPC-OtpremnicaS.RabatIznos+OtpremnicaS.PDVIznos)) AS Iznos," & _
                                      " '' as NazivMT, '' as Grupa, 3 as Vrsta" & _
                                      " FROM OtpremnicaG" & _
                                      " INNER JOIN  OtpremnicaS ON OtpremnicaG.ID = OtpremnicaS.ID" & _
                                      " where OtpremnicaG.Datum between '" & Format(dtpOd.Value, "yyyy-MM-dd 00:00:00") & "' and '" & Format(dtpDo.Value, "yyyy-MM-dd 23:59:59") & "'" & _
                                      " and OtpremnicaG.Zakljuceno=1 and OtpremnicaG.storno=0" & _
                                      " group by OtpremnicaG.MT" & _
                                      " order by MT, Kasa, Vrsta, Grupa", Nothing, True)

                    ' Vrsta 0 subtotal over all active MTs, labelled MT 0 but still one row per
                    ' real MT and type, because GROUP BY keeps MPRGlava.MT. For example, two MTs
                    ' with Vrsta 0 takings of 100 and 80 give the subreport two rows, not one row
                    ' of 180.
                    dt3 = SelectResult(" Select 0 as MT, VrstePlacanja.ID, VrstePlacanja.Naziv, " & _
                                      " SUM(MPRPlacanja.Iznos) as Iznos, MT.NazivMT, " & _
                                      " VrstePlacanja.Grupa, VrstePlacanja.Vrsta " & _
                                      " from MPRGlava " & _
                                      " inner join MPRPlacanja on MPRGlava.ID = MPRPlacanja.ID " & _
                                      " Inner join MT on MPRGlava.MT = MT.MT " & _
                                      " and MPRGlava.Datum between '" & Format(dtpOd.Value, "yyyy-MM-dd 00:00:00") & "' and '" & Format(dtpDo.Value, "yyyy-MM-dd 23:59:59") & "'" & _
                                      " AND MT.Aktivan=1 " & _
                                      IIf(chkSvaPlacanja.Checked, " RIGHT ", " INNER ") & " join VrstePlacanja ON MPRPlacanja.IDPlacanja = VrstePlacanja.ID " & _
                                      " where VrstePlacanja.Vrsta = 0 " & _
                                      " group by MPRGlava.MT, VrstePlacanja.Naziv, VrstePlacanja.ID, MT.NazivMT, VrstePlacanja.Grupa, VrstePlacanja.Vrsta " & _
                                      " order by MPRGlava.MT, VrstePlacanja.Vrsta, VrstePlacanja.Grupa", Nothing, True)

                    ' Vrsta 1 and 3 subtotals plus one transfer row per real MT, all labelled MT
                    ' 0. In this table the transfer rows have no Kasa column. In dt, the
                    ' no-grouping branch gives them Kasa 0, which places them in the same block as
                    ' the retail rows.
                    dt4 = SelectResult(" Select 0 as MT, VrstePlacanja.ID, VrstePlacanja.Naziv, " & _
                                      " SUM(MPRPlacanja.Iznos) as Iznos, MT.NazivMT, " & _
                                      " VrstePlacanja.Grupa, VrstePlacanja.Vrsta " & _
                                      " from MPRGlava " & _
                                      " inner join MPRPlacanja on MPRGlava.ID = MPRPlacanja.ID " & _
                                      " Inner join MT on MPRGlava.MT = MT.MT " & _
                                      " and MPRGlava.Datum between '" & Format(dtpOd.Value, "yyyy-MM-dd 00:00:00") & "' and '" & Format(dtpDo.Value, "yyyy-MM-dd 23:59:59") & "'" & _
                                      " AND MT.Aktivan=1 " & _
                                      IIf(chkSvaPlacanja.Checked, " RIGHT ", " INNER ") & " join VrstePlacanja ON MPRPlacanja.IDPlacanja = VrstePlacanja.ID " & _
                                      " where ( VrstePlacanja.Vrsta = 1 or VrstePlacanja.Vrsta = 3 ) " & _
                                      " group by MPRGlava.MT, VrstePlacanja.Naziv, VrstePlacanja.ID, MT.NazivMT, VrstePlacanja.Grupa, VrstePlacanja.Vrsta " & _
                                      " UNION ALL" & _
                                      " Select 0 as MT, 9999 as ID, 'PRIJENOS VELEPRODAJA' as Naziv," & _
                                      " SUM(OtpremnicaS.Kolicina*(OtpremnicaS.VPC-OtpremnicaS.RabatIznos+OtpremnicaS.PDVIznos)) AS Iznos," & _
                                      " '' as NazivMT, '' as Grupa, 3 as Vrsta" & _
                                      " FROM OtpremnicaG" & _
                                      " INNER JOIN  OtpremnicaS ON OtpremnicaG.ID = OtpremnicaS.ID" & _
                                      " where OtpremnicaG.Datum between '" & Format(dtpOd.Value, "yyyy-MM-dd 00:00:00") & "' and '" & Format(dtpDo.Value, "yyyy-MM-dd 23:59:59") & "'" & _
                                      " and OtpremnicaG.Zakljuceno=1 and OtpremnicaG.storno=0" & _
                                      " group by OtpremnicaG.MT" & _
                                      " order by MT, Vrsta, Grupa", Nothing, True)

                    ' Vrsta 2 subtotal over all active MTs, with MT shown as 0. With the INNER
                    ' join and no Vrsta 2 takings anywhere in range, dt5 is empty while dt can
                    ' still hold rows of the other kinds.
                    dt5 = SelectResult(" Select 0 as MT, VrstePlacanja.ID, VrstePlacanja.Naziv, " & _
                                      " SUM(MPRPlacanja.Iznos) as Iznos, MT.NazivMT, " & _
                                      " VrstePlacanja.Grupa, VrstePlacanja.Vrsta " & _
                                      " from MPRGlava " & _
                                      " inner join MPRPlacanja on MPRGlava.ID = MPRPlacanja.ID " & _
                                      " Inner join MT on MPRGlava.MT = MT.MT " & _
                                      " and MPRGlava.Datum between '" & Format(dtpOd.Value, "yyyy-MM-dd 00:00:00") & "' and '" & Format(dtpDo.Value, "yyyy-MM-dd 23:59:59") & "'" & _
                                      " AND MT.Aktivan=1 " & _
                                      IIf(chkSvaPlacanja.Checked, " RIGHT ", " INNER ") & " join VrstePlacanja ON MPRPlacanja.IDPlacanja = VrstePlacanja.ID " & _
                                      " where VrstePlacanja.Vrsta = 2 " & _
                                      " group by MPRGlava.MT, VrstePlacanja.Naziv, VrstePlacanja.ID, MT.NazivMT, VrstePlacanja.Grupa, VrstePlacanja.Vrsta " & _
                                      " order by MPRGlava.MT, VrstePlacanja.Vrsta, VrstePlacanja.Grupa", Nothing, True)

                    ' Cancellations stay per real MT even with no grouping.
                    dt2 = SelectResult(" Select MPRGlava.MT,SUM(MPRGlava.Storno) as Iznos, MT.NazivMT from MPRGlava " & _
                                    " Inner join MT on MPRGlava.MT = MT.MT " & _
                                    " where MPRGlava.Datum between '" & Format(dtpOd.Value, "yyyy-MM-dd 00:00:00") & "' and '" & Format(dtpDo.Value, "yyyy-MM-dd 23:59:59") & "'" & _
                                    " AND MT.Aktivan = 1 " & _
                                    " group by MPRGlava.MT, MT.NazivMT " & _
                                    " order by MPRGlava.MT ", Nothing, True)
                Else

                    ' Selected MT only, with MT and Kasa both shown as 0.
                    dt = SelectResult(" Select 0 as MT, 0 as Kasa, VrstePlacanja.ID, VrstePlacanja.Naziv, " & _
                                      " SUM(MPRPlacanja.Iznos) as Iznos, MT.NazivMT, " & _
                                      " VrstePlacanja.Grupa, VrstePlacanja.Vrsta " & _
                                      " from MPRGlava " & _
                                      " inner join MPRPlacanja on MPRGlava.ID = MPRPlacanja.ID " & _
                                      " Inner join MT on MPRGlava.MT = MT.MT " & _
                                      " and MPRGlava.Datum between '" & Format(dtpOd.Value, "yyyy-MM-dd 00:00:00") & "' and '" & Format(dtpDo.Value, "yyyy-MM-dd 23:59:59") & "'" & _
                                      " AND MT.Aktivan=1 " & _
                                      " AND MT.MT = " & cboMT.SelectedValue & _
                                      IIf(chkSvaPlacanja.Checked, " RIGHT ", " INNER ") & " join VrstePlacanja ON MPRPlacanja.IDPlacanja = VrstePlacanja.ID " & _
                                      " group by MPRGlava.MT, MPRGlava.Kasa, VrstePlacanja.Naziv, VrstePlacanja.ID, MT.NazivMT, VrstePlacanja.Grupa, VrstePlacanja.Vrsta " & _
                                      " UNION ALL" & _
                                      " Select 0 as MT, 0 as Kasa, 9999 as ID, 'PRIJENOS VELEPRODAJA' as Naziv," & _
                                      " SUM(OtpremnicaS.Kolicina*(OtpremnicaS.VPC-OtpremnicaS.RabatIznos+OtpremnicaS.PDVIznos)) AS Iznos," & _
                                      " '' as NazivMT, '' as Grupa, 3 as Vrsta" & _
                                      " FROM OtpremnicaG" & _
                                      " INNER JOIN  OtpremnicaS ON OtpremnicaG.ID = OtpremnicaS.ID" & _
                                      " where OtpremnicaG.Datum between '" & Format(dtpOd.Value, "yyyy-MM-dd 00:00:00") & "' and '" & Format(dtpDo.Value, "yyyy-MM-dd 23:59:59") & "'" & _
                                      " and OtpremnicaG.Zakljuceno=1 and OtpremnicaG.storno=0" & _
                                      " AND OtpremnicaG.MT = " & cboMT.SelectedValue & _
                                      " group by OtpremnicaG.MT" & _
                                      " order by MT, Kasa, Vrsta, Grupa", Nothing, True)

                    ' The last of the eight Vrsta 0 queries, for the selected MT under MT 0. Apart
                    ' from the constant MT and the MT.MT condition, it matches the all-MT query of
                    ' this branch. A change to the Vrsta 0 logic therefore has to be repeated in
                    ' all eight copies, or the subreport will differ between checkbox settings.
                    dt3 = SelectResult(" Select 0 as MT, VrstePlacanja.ID, VrstePlacanja.Naziv, " & _
                                      " SUM(MPRPlacanja.Iznos) as Iznos, MT.NazivMT, " & _
                                      " VrstePlacanja.Grupa, VrstePlacanja.Vrsta " & _
                                      " from MPRGlava " & _
                                      " inner join MPRPlacanja on MPRGlava.ID = MPRPlacanja.ID " & _
                                      " Inner join MT on MPRGlava.MT = MT.MT " & _
                                      " and MPRGlava.Datum between '" & Format(dtpOd.Value, "yyyy-MM-dd 00:00:00") & "' and '" & Format(dtpDo.Value, "yyyy-MM-dd 23:59:59") & "'" & _
                                      " AND MT.Aktivan=1 " & _
                                      " AND MT.MT = " & cboMT.SelectedValue & _
                                      IIf(chkSvaPlacanja.Checked, " RIGHT ", " INNER ") & " join VrstePlacanja ON MPRPlacanja.IDPlacanja = VrstePlacanja.ID " & _
                                      " where VrstePlacanja.Vrsta = 0 " & _
                                      " group by MPRGlava.MT, VrstePlacanja.Naziv, VrstePlacanja.ID, MT.NazivMT, VrstePlacanja.Grupa, VrstePlacanja.Vrsta " & _
                                      " order by MPRGlava.MT, VrstePlacanja.Vrsta, VrstePlacanja.Grupa", Nothing, True)

                    ' Selected-MT Vrsta 1 and 3 subtotals under MT 0. The transfer half filters
                    ' OtpremnicaG.MT by the same value that the first half compares with MT.MT. An
                    ' MT with transfers but no retail takings in range therefore still produces
                    ' its transfer row here.
                    dt4 = SelectResult(" Select 0 as MT, VrstePlacanja.ID, VrstePlacanja.Naziv, " & _
                                      " SUM(MPRPlacanja.Iznos) as Iznos, MT.NazivMT, " & _
                                      " VrstePlacanja.Grupa, VrstePlacanja.Vrsta " & _
                                      " from MPRGlava " & _
                                      " inner join MPRPlacanja on MPRGlava.ID = MPRPlacanja.ID " & _
                                      " Inner join MT on MPRGlava.MT = MT.MT " & _
                                      " and MPRGlava.Datum between '" & Format(dtpOd.Value, "yyyy-MM-dd 00:00:00") & "' and '" & Format(dtpDo.Value, "yyyy-MM-dd 23:59:59") & "'" & _
                                      " AND MT.Aktivan=1 " & _
                                      " AND MT.MT = " & cboMT.SelectedValue & _
                                      IIf(chkSvaPlacanja.Checked, " RIGHT ", " INNER ") & " join VrstePlacanja ON MPRPlacanja.IDPlacanja = VrstePlacanja.ID " & _
                                      " where ( VrstePlacanja.Vrsta = 1 or VrstePlacanja.Vrsta = 3 ) " & _
                                      " group by MPRGlava.MT, VrstePlacanja.Naziv, VrstePlacanja.ID, MT.NazivMT, VrstePlacanja.Grupa, VrstePlacanja.Vrsta " & _
                                      " UNION ALL" & _
                                      " Select 0 as MT, 9999 as ID, 'PRIJENOS VELEPRODAJA' as Naziv," & _
                                      " SUM(OtpremnicaS.Kolicina*(OtpremnicaS.VPC-OtpremnicaS.RabatIznos+OtpremnicaS.PDVIznos)) AS Iznos," & _
                                      " '' as NazivMT, '' as Grupa, 3 as Vrsta" & _
                                      " FROM OtpremnicaG" & _
                                      " INNER JOIN  OtpremnicaS ON OtpremnicaG.ID = OtpremnicaS.ID" & _
                                      " where OtpremnicaG.Datum between '" & Format(dtpOd.Value, "yyyy-MM-dd 00:00:00") & "' and '" & Format(dtpDo.Value, "yyyy-MM-dd 23:59:59") & "'" & _
                                      " and OtpremnicaG.Zakljuceno=1 and OtpremnicaG.storno=0" & _
                                      " AND OtpremnicaG.MT = " & cboMT.SelectedValue & _
                                      " group by OtpremnicaG.MT" & _
                                      " order by MT, Vrsta, Grupa", Nothing, True)

                    ' Vrsta 2 subtotal for the selected MT under MT 0. Like every dt5 query, it
                    ' filters on Vrsta = 2 alone, so Vrsta 0, 1 and 3 amounts never reach the Uk2
                    ' subreport.
                    dt5 = SelectResult(" Select 0 as MT, VrstePlacanja.ID, VrstePlacanja.Naziv, " & _
                                      " SUM(MPRPlacanja.Iznos) as Iznos, MT.NazivMT, " & _
                                      " VrstePlacanja.Grupa, VrstePlacanja.Vrsta " & _
                                      " from MPRGlava " & _
                                      " inner join MPRPlacanja on MPRGlava.ID = MPRPlacanja.ID " & _
                                      " Inner join MT on MPRGlava.MT = MT.MT " & _
                                      " and MPRGlava.Datum between '" & Format(dtpOd.Value, "yyyy-MM-dd 00:00:00") & "' and '" & Format(dtpDo.Value, "yyyy-MM-dd 23:59:59") & "'" & _
                                      " AND MT.Aktivan=1 " & _
                                      " AND MT.MT = " & cboMT.SelectedValue & _
                                      IIf(chkSvaPlacanja.Checked, " RIGHT ", " INNER ") & " join VrstePlacanja ON MPRPlacanja.IDPlacanja = VrstePlacanja.ID " & _
                                      " where VrstePlacanja.Vrsta = 2 " & _
                                      " group by MPRGlava.MT, VrstePlacanja.Naziv, VrstePlacanja.ID, MT.NazivMT, VrstePlacanja.Grupa, VrstePlacanja.Vrsta " & _
                                      " order by MPRGlava.MT, VrstePlacanja.Vrsta, VrstePlacanja.Grupa", Nothing, True)

                    ' The final query of the last branch. Whichever checkbox combination was
                    ' chosen, all five tables have now been assigned. The cancellations stay under
                    ' the real selected MT code, while the other four tables show 0.
                    dt2 = SelectResult(" Select MPRGlava.MT,SUM(MPRGlava.Storno) as Iznos, MT.NazivMT from MPRGlava " & _
                                    " Inner join MT on MPRGlava.MT = MT.MT " & _
                                    " where MPRGlava.Datum between '" & Format(dtpOd.Value, "yyyy-MM-dd 00:00:00") & "' and '" & Format(dtpDo.Value, "yyyy-MM-dd 23:59:59") & "'" & _
                                    " AND MT.Aktivan = 1 " & _
                                    " AND MT.MT = " & cboMT.SelectedValue & _
                                    " group by MPRGlava.MT, MT.NazivMT " & _
                                    " order by MPRGlava.MT ", Nothing, True)
                End If
            End If
            ' Subreport data is attached before the main source; each name must match a subreport
            ' defined in rptPregledPoVrstamaPlacanja.
            Dim rpt As New rptPregledPoVrstamaPlacanja
            ' Vrsta 0 subtotals.
            rpt.Subreports.Item("subrptPregledPoVrstamaPlacanjaUKGotovina").SetDataSource(dt3)
            ' Vrsta 1 and 3 subtotals, including wholesale transfers.
            rpt.Subreports.Item("subrptPregledPoVrstamaPlacanjaUk1i3").SetDataSource(dt4)
            ' Vrsta 2 subtotals.
            rpt.Subreports.Item("subrptPregledPoVrstamaPlacanjaUk2").SetDataSource(dt5)
            ' Cancellations per MT.
            rpt.Subreports.Item("subrptPregledPoVrstamaPlacanjaStorno").SetDataSource(dt2)
            ' Main detail rows, sorted by MT, Kasa, Vrsta and Grupa in SQL.
            rpt.SetDataSource(dt)

            ' The viewer on frmCR gets the new report on every print, replacing any earlier one.
            frmCR.CrystalReportViewer1.ReportSource = rpt
            ' Every parameter name must exist in the report definition. ml_string supplies the
            ' label text and falls back to the text given here.
            rpt.SetParameterValue("mMT", ml_string(55, "Mjesto troška:"))
            ' Label for the period line. It is text only; the dates themselves reach the report
            ' separately, as DatumOd and DatumDo.
            rpt.SetParameterValue("mPeriod", ml_string(417, "Period:"))
            ' Caption for the per-MT total. Only the label text is passed, with no amount
            ' attached; the figures the report shows come from the rows of dt and the subreport
            ' tables.
            rpt.SetParameterValue("mUkupanUtrzakZaMT", ml_string(6606, "Ukupan utržak za mjesto troška:"))
            ' Caption for the grand total, again text only, with no amount passed alongside it.
            rpt.SetParameterValue("mSveukupno", ml_string(6493, "Sveukupno :"))
            ' The report title, taken from ml_string 6607. This is separate from the 5090 caption
            ' that both error boxes of this screen use.
            rpt.SetParameterValue("NaslovDokumenta", ml_string(6607, "FINANCIJSKI PREGLED PO VRSTAMA PLAĆANJA"))
            ' Header values of the user's company, taken from module-level variables.
            rpt.SetParameterValue("NazivKorisnika", mNazivKorisnika)
            ' Address of the user's company. Like the other header values, it is read at the
            ' moment of printing, so the report shows whatever the module-level variable holds
            ' when the button is clicked.
            rpt.SetParameterValue("AdresaKorisnika", mAdresaKorisnika)
            ' Telephone value, paired with the mTel caption set below.
            rpt.SetParameterValue("Tel", mTelefon)
            rpt.SetParameterValue("Fax", mFax)
            rpt.SetParameterValue("Ziro", mZiro)
            rpt.SetParameterValue("MB", mMB)
            ' OIB value. Each value parameter from Tel to OIB has a matching caption parameter
            ' with an m prefix: Tel and mTel, Fax and mFax, Ziro and mZiro, MB and mMB, OIB and
            ' mOIB.
            rpt.SetParameterValue("OIB", mOIB)
            ' The captions for the header values start here. They go through the same ml_string
            ' lookup as the other labels, while the values above are passed unchanged.
            rpt.SetParameterValue("mTel", ml_string(89, "Telefon:"))
            rpt.SetParameterValue("mFax", ml_string(23, "Fax:"))
            rpt.SetParameterValue("mZiro", ml_string(1298, "Žiro račun:"))
            rpt.SetParameterValue("mMB", ml_string(3393, "MB:"))
            rpt.SetParameterValue("mOIB", ml_string(15, "OIB:"))

            ' Footer line: the SmartOffice label, the version as Major.Minor.Build, the machine
            ' name, the Windows user and the print time to the second.
            rpt.SetParameterValue("rptInfo", ml_string(3339, " SmartOffice Ver:") & My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor & "." & My.Application.Info.Version.Build & ", " & My.Computer.Name & ", " & My.User.Name & ", " & Format(Date.Now, "dd.MM.yyyy HH:mm:ss"))
            ' The visible name from the combo, which is 'SVA MJESTA TROŠKA' when all cost centres
            ' are chosen.
            rpt.SetParameterValue("MT", cboMT.Text)
            ' The raw picker values go to the report, while the queries above always use whole
            ' days.
            rpt.SetParameterValue("DatumOd", dtpOd.Value)
            ' DatumDo receives the raw dtpDo value. With the defaults from Load, it is midnight on
            ' the month's last day, because DateSerial sets no time of day, whereas the queries
            ' count that whole day up to 23:59:59.
            rpt.SetParameterValue("DatumDo", dtpDo.Value)

            ' Set before Show so that the viewer opens maximized. It also applies when frmCR is
            ' already visible, returning it to full size after it was minimized or restored.
            frmCR.WindowState = FormWindowState.Maximized
            ' Show is not modal, so this handler returns while the viewer stays open.
            frmCR.Show()
            ' Counterpart of the False call at the start of this handler. On success it runs after
            ' the viewer has been given the report and shown.
            poruka_radim(True, "", "")
        Catch ex As Exception
            ' Undoes the poruka_radim(False, ...) call made at the start before showing the error.
            poruka_radim(True, "", "")
            ' The text comes from message 5091, with the same 5090 caption as the grid handler.
            ' The five tables and the report object are locals, so this form keeps nothing built
            ' before the failure. The viewer may already reference the report if ReportSource was
            ' set before the error.
            DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(5091, "GREŠKA PRI ISPISU PREGLEDA PO VRSTAMA PLAĆANJA !") & ControlChars.NewLine & ex.Message, ml_string(5090, "PREGLED PO VRSTAMA PLAĆANJA"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    ''' <summary>
    ''' Applies the colours from postavi_boje after the designer controls exist.
    ''' </summary>
    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.BackColor = postavi_boje(Me)

        ' Localizer.Active is static, so from here on the texts of DevExpress editor controls come
        ' from MsgBoxLocalizer for the whole application, not only for this form.
        DevExpress.XtraEditors.Controls.Localizer.Active = New MsgBoxLocalizer()
    End Sub
End Class
