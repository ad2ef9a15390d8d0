' Loads closed goods receipts (PrimkeG/PrimkeS) and returns (PovratG/PovratS) for the chosen
' location and supplier into two grids, then lays out the receipt grid. The Prikaz button handler
' picks one of four queries from the rbPeriod/rbPrimka options and nudID: period mode filters by
' date range, receipt mode by receipt number. A zero nudID selects lines with IDULRacuna = 0, and
' a non-zero one selects lines whose IDULRacuna equals it. After binding, it checks the mark-all
' boxes, runs their click handlers and, in period mode, the Izracunaj routines. SrediGridPrimke
' runs last because it addresses the bound columns by position.
Imports DevExpress.XtraEditors

Partial Public Class frmProvjeraUlaznihRacuna
    Inherits DevExpress.XtraEditors.XtraForm

#Region "PRIKAZ"
    ''' <summary>
    ''' The period and receipt-number blocks are separate If statements, not one chain. If neither
    ''' option is checked, nothing is loaded, but poruka_radim(True, …) and the Tab key still run at
    ''' the end.
    ''' </summary>
    Private Sub btnPrikaz_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrikaz.Click
        ' A failure in poruka_radim is swallowed here, so loading goes on anyway. DoEvents lets
        ' the form repaint before the query blocks the UI thread.
        Try
            poruka_radim(False, "", "")
            Application.DoEvents()
        Catch ex As Exception

        End Try

        ' Period mode with nudID = 0 shows only lines with IDULRacuna = 0 (not yet linked), within
        ' the inclusive date range.
        If rbPeriod.Checked = True And nudID.Value = 0 Then
            Dim strSQL As String
            Try
                ' SrediGridPrimke labels grid indices 1 to 17 as these 17 columns in this order,
                ' so index 0 is a column outside this result. Adding, removing or reordering a
                ' selected column shifts every label there. The dates are sent as yyyy-MM-dd text.
                ' If either combo has no selected value, the concatenation leaves "MT =  AND", the
                ' query fails, and the Catch below reports it.
                strSQL = " SELECT PrimkeG.Datum, PrimkeG.ID, PrimkeG.BrojPrimke, PrimkeG.Otpremnica, PrimkeS.IDArtikla, Artikli.Naziv, " & _
                                " PrimkeS.Kolicina, PrimkeS.NC, PrimkeS.FakturnaCijena, PrimkeS.Rabat, PrimkeS.RabatIznos, " & _
                                " PrimkeS.Marza, PrimkeS.MarzaIznos, PrimkeS.PDVStopa, PrimkeS.MPC, PrimkeS.EAN, PrimkeS.BrStavke " & _
                              " FROM PrimkeG INNER JOIN " & _
                                " PrimkeS ON PrimkeG.ID = PrimkeS.IDGlave INNER JOIN " & _
                                " Artikli ON PrimkeS.IDArtikla = Artikli.ID " & _
                              " WHERE PrimkeG.Datum BETWEEN '" & Format(dtpOdDatuma.Value, "yyyy-MM-dd") & "' AND '" & Format(dtpDoDatuma.Value, "yyyy-MM-dd") & "' AND " & _
                             " PrimkeG.MT = " & cboMT.SelectedValue & " AND " & _
                             " PrimkeG.PartnerID = " & cboDobavljac.SelectedValue & " AND PrimkeG.Zakljuceno = 1 AND PrimkeS.IDULRacuna = 0" & _
                             " ORDER BY PrimkeG.Datum, PrimkeG.BrojPrimke "
                Dim dt As DataTable = SelectResult(strSQL, Nothing, True)
                ' The table replaces the grid's previous rows. The mark-all box is set to checked
                ' and its click handler is then called directly, so marking runs against the rows
                ' just bound.
                dgvPrimke.DataSource = dt
                chkOznaciPrimka.Checked = True
                chkOznaciPrimka_Click(sender, e)
            Catch ex As Exception
                strSQL = ""
                ' Exit Sub skips the returns query, the totals and the grid layout. If
                ' SelectResult threw, both grids keep whatever they were bound to before.
                poruka_radim(True, "", "")
                XtraMessageBox.Show(ml_string(5509, "Greška pri učitavanju primke."), ml_string(2615, "Provjera ulaznih računa"), MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End Try
            Try
                ' Mirrors the receipt query for returns, with Napomena in the fourth position
                ' where receipts have Otpremnica. It uses the same date range, location, supplier,
                ' closed-only and IDULRacuna = 0 filters.
                strSQL = " SELECT PovratG.Datum, PovratG.ID, PovratG.BrojPovrata, PovratG.Napomena, PovratS.IDArtikla, Artikli.Naziv," & _
                                " PovratS.Kolicina, PovratS.NC, PovratS.FakturnaCijena, PovratS.Rabat, PovratS.RabatIznos," & _
                                " PovratS.Marza, PovratS.MarzaIznos, PovratS.PDVStopa, PovratS.MPC, PovratS.EAN, PovratS.BrStavke " & _
                              " FROM PovratG INNER JOIN " & _
                                " PovratS ON PovratG.ID = PovratS.IDGlave INNER JOIN " & _
                                " Artikli ON PovratS.IDArtikla = Artikli.ID " & _
                              " WHERE PovratG.Datum BETWEEN '" & Format(dtpOdDatuma.Value, "yyyy-MM-dd") & "' AND '" & Format(dtpDoDatuma.Value, "yyyy-MM-dd") & "' and PovratG.MT = " & cboMT.SelectedValue & " AND " & _
                             " PovratG.PartnerID = " & cboDobavljac.SelectedValue & " AND PovratG.Zakljuceno = 1 AND PovratS.IDULRacuna = 0 " & _
                             " ORDER BY PovratG.Datum, PovratG.BrojPovrata "
                Dim dt As DataTable = SelectResult(strSQL, Nothing, True)
                dgvPovrat.DataSource = dt
                chkOznaciPovrat.Checked = True
                ' Same pattern as for receipts: check the box, then call its handler so the
                ' returned lines are marked.
                chkOznaciPovrat_Click(sender, e)
                ' The four totals run only after both grids are bound, per-grid sums first, then
                ' the combined total and the difference. Because they sit inside this Try, an
                ' exception in any of them is shown as the returns loading error and skips the
                ' grid layout.
                IzracunajPrimke()
                IzracunajPovrat()
                IzracunajUkupnoPrimkePovrate()
                IzracunajRazlikuZaTemelj()
            Catch ex As Exception
                strSQL = ""
                poruka_radim(True, "", "")
                XtraMessageBox.Show(ml_string(5510, "Greška pri učitavanju povrata."), ml_string(2615, "Provjera ulaznih računa"), MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End Try
            ' Layout is applied only when both loads succeeded, since every failure path exits
            ' before this point.
            SrediGridPrimke()
            SrediGridPovrat()
        ElseIf rbPeriod.Checked = True And nudID.Value <> 0 Then
            Dim strSQL As String
            Try
                ' Identical to the zero-ID receipt query except for the IDULRacuna filter, so a
                ' column change must be made in all four receipt queries.
                strSQL = " SELECT PrimkeG.Datum, PrimkeG.ID, PrimkeG.BrojPrimke, PrimkeG.Otpremnica, PrimkeS.IDArtikla, Artikli.Naziv, " & _
                                " PrimkeS.Kolicina, PrimkeS.NC, PrimkeS.FakturnaCijena, PrimkeS.Rabat, PrimkeS.RabatIznos, " & _
                                " PrimkeS.Marza, PrimkeS.MarzaIznos, PrimkeS.PDVStopa, PrimkeS.MPC, PrimkeS.EAN, PrimkeS.BrStavke " & _
                              " FROM PrimkeG INNER JOIN " & _
                                " PrimkeS ON PrimkeG.ID = PrimkeS.IDGlave INNER JOIN " & _
                                " Artikli ON PrimkeS.IDArtikla = Artikli.ID " & _
                              " WHERE PrimkeG.Datum BETWEEN '" & Format(dtpOdDatuma.Value, "yyyy-MM-dd") & "' AND '" & Format(dtpDoDatuma.Value, "yyyy-MM-dd") & "' AND " & _
                             " PrimkeG.MT = " & cboMT.SelectedValue & " AND " & _
                             " PrimkeG.PartnerID = " & cboDobavljac.SelectedValue & " AND PrimkeG.Zakljuceno = 1 AND PrimkeS.IDULRacuna = " & nudID.Value & _
                             " ORDER BY PrimkeG.Datum, PrimkeG.BrojPrimke "
                Dim dt As DataTable = SelectResult(strSQL, Nothing, True)
                dgvPrimke.DataSource = dt
                chkOznaciPrimka.Checked = True
                chkOznaciPrimka_Click(sender, e)
            Catch ex As Exception
                strSQL = ""
                poruka_radim(True, "", "")
                XtraMessageBox.Show(ml_string(5509, "Greška pri učitavanju primke."), ml_string(2615, "Provjera ulaznih računa"), MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End Try
            Try
                ' Returns counterpart of the query above; the same caution about keeping the four
                ' return-line selects in step applies.
                strSQL = " SELECT PovratG.Datum, PovratG.ID, PovratG.BrojPovrata, PovratG.Napomena, PovratS.IDArtikla, Artikli.Naziv," & _
                                " PovratS.Kolicina, PovratS.NC, PovratS.FakturnaCijena, PovratS.Rabat, PovratS.RabatIznos," & _
                                " PovratS.Marza, PovratS.MarzaIznos, PovratS.PDVStopa, PovratS.MPC, PovratS.EAN, PovratS.BrStavke " & _
                              " FROM PovratG INNER JOIN " & _
                                " PovratS ON PovratG.ID = PovratS.IDGlave INNER JOIN " & _
                                " Artikli ON PovratS.IDArtikla = Artikli.ID " & _
                              " WHERE PovratG.Datum BETWEEN '" & Format(dtpOdDatuma.Value, "yyyy-MM-dd") & "' AND '" & Format(dtpDoDatuma.Value, "yyyy-MM-dd") & "' and PovratG.MT = " & cboMT.SelectedValue & " AND " & _
                             " PovratG.PartnerID = " & cboDobavljac.SelectedValue & " AND PovratG.Zakljuceno = 1 AND PovratS.IDULRacuna = " & nudID.Value & _
                             " ORDER BY PovratG.Datum, PovratG.BrojPovrata "
                Dim dt As DataTable = SelectResult(strSQL, Nothing, True)
                dgvPovrat.DataSource = dt
                chkOznaciPovrat.Checked = True
                chkOznaciPovrat_Click(sender, e)
                ' Totals run in the same order as in the zero-ID branch and are reported through
                ' the same returns error message.
                IzracunajPrimke()
                IzracunajPovrat()
                IzracunajUkupnoPrimkePovrate()
                IzracunajRazlikuZaTemelj()
            Catch ex As Exception
                strSQL = ""
                poruka_radim(True, "", "")
                XtraMessageBox.Show(ml_string(5510, "Greška pri učitavanju povrata."), ml_string(2615, "Provjera ulaznih računa"), MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End Try
            SrediGridPrimke()
            SrediGridPovrat()
        End If

        ' Receipt-number mode filters only on receipt number, location, supplier and closed
        ' status. If several closed receipts share that number, every one of them is returned,
        ' sorted by date.
        If rbPrimka.Checked = True And nudID.Value = 0 Then
            Dim strSQL As String
            Try
                ' Receipt-number mode ignores the date range. It loads receipts only, so the
                ' returns grid is cleared and the totals are recalculated from the receipts.
                strSQL = " SELECT PrimkeG.Datum, PrimkeG.ID, PrimkeG.BrojPrimke, PrimkeG.Otpremnica, PrimkeS.IDArtikla, Artikli.Naziv, " & _
                                " PrimkeS.Kolicina, PrimkeS.NC, PrimkeS.FakturnaCijena, PrimkeS.Rabat, PrimkeS.RabatIznos, " & _
                                " PrimkeS.Marza, PrimkeS.MarzaIznos, PrimkeS.PDVStopa, PrimkeS.MPC, PrimkeS.EAN, PrimkeS.BrStavke " & _
                              " FROM PrimkeG INNER JOIN " & _
                                " PrimkeS ON PrimkeG.ID = PrimkeS.IDGlave INNER JOIN " & _
                                " Artikli ON PrimkeS.IDArtikla = Artikli.ID " & _
                              " WHERE PrimkeG.BrojPrimke = " & nudBrojPrimke.Value & " AND " & _
                             " PrimkeG.MT = " & cboMT.SelectedValue & " AND " & _
                             " PrimkeG.PartnerID = " & cboDobavljac.SelectedValue & " AND PrimkeG.Zakljuceno = 1 AND PrimkeS.IDULRacuna = 0" & _
                             " ORDER BY PrimkeG.Datum, PrimkeG.BrojPrimke "
                Dim dt As DataTable = SelectResult(strSQL, Nothing, True)
                dgvPrimke.DataSource = dt
                ' The returns grid is unbound here. Only SrediGridPrimke follows in this branch,
                ' and none of the Izracunaj routines are called.
                dgvPovrat.DataSource = Nothing
                chkOznaciPrimka.Checked = True
                chkOznaciPrimka_Click(sender, e)
            Catch ex As Exception
                ' Clearing strSQL has no later effect, because the Sub exits right after the
                ' message.
                strSQL = ""
                poruka_radim(True, "", "")
                XtraMessageBox.Show(ml_string(5509, "Greška pri učitavanju primke."), ml_string(2615, "Provjera ulaznih računa"), MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End Try
            SrediGridPrimke()
        ElseIf rbPrimka.Checked = True And nudID.Value <> 0 Then
            Dim strSQL As String
            Try
                strSQL = " SELECT PrimkeG.Datum, PrimkeG.ID, PrimkeG.BrojPrimke, PrimkeG.Otpremnica, PrimkeS.IDArtikla, Artikli.Naziv, " & _
                                " PrimkeS.Kolicina, PrimkeS.NC, PrimkeS.FakturnaCijena, PrimkeS.Rabat, PrimkeS.RabatIznos, " & _
                                " PrimkeS.Marza, PrimkeS.MarzaIznos, PrimkeS.PDVStopa, PrimkeS.MPC, PrimkeS.EAN, PrimkeS.BrStavke " & _
                              " FROM PrimkeG INNER JOIN " & _
                                " PrimkeS ON PrimkeG.ID = PrimkeS.IDGlave INNER JOIN " & _
                                " Artikli ON PrimkeS.IDArtikla = Artikli.ID " & _
                              " WHERE PrimkeG.BrojPrimke = " & nudBrojPrimke.Value & " AND " & _
                             " PrimkeG.MT = " & cboMT.SelectedValue & " AND " & _
                             " PrimkeG.PartnerID = " & cboDobavljac.SelectedValue & " AND PrimkeG.Zakljuceno = 1 AND PrimkeS.IDULRacuna = " & nudID.Value & _
                             " ORDER BY PrimkeG.Datum, PrimkeG.BrojPrimke "
                Dim dt As DataTable = SelectResult(strSQL, Nothing, True)
                dgvPrimke.DataSource = dt
                ' As in the zero-ID branch, returns are not loaded in receipt mode, so the returns
                ' grid is emptied.
                dgvPovrat.DataSource = Nothing
                chkOznaciPrimka.Checked = True
                chkOznaciPrimka_Click(sender, e)
            Catch ex As Exception
                strSQL = ""
                poruka_radim(True, "", "")
                XtraMessageBox.Show(ml_string(5509, "Greška pri učitavanju primke."), ml_string(2615, "Provjera ulaznih računa"), MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End Try
            SrediGridPrimke()
        End If

        ' Reached only when no load failed. Every error path calls poruka_radim(True, …) itself
        ' before leaving.
        poruka_radim(True, "", "")
        ' SendKeys sends a Tab to the active window, so focus moves to the next control in tab
        ' order after the load.
        SendKeys.Send(vbTab)
    End Sub
#End Region
#Region "GRID PRIMKE, POVRAT"
    ''' <summary>
    ''' Formats dgvPrimke purely by column position, so it must run after DataSource is set, when
    ''' the bound columns exist. With fewer than 18 columns, Columns(17) throws
    ''' ArgumentOutOfRangeException. An empty result still carries all 17 columns, so it formats
    ''' without error.
    ''' </summary>
    Private Sub SrediGridPrimke()

        ' The light green background applies to every cell in the grid, including column 0.
        dgvPrimke.DefaultCellStyle.BackColor = Color.LightGreen
        ' Indices 1 to 17 follow the select order of the receipt queries, Datum first and BrStavke
        ' last.
        dgvPrimke.Columns(1).HeaderText = "Datum"
        dgvPrimke.Columns(2).HeaderText = "ID"
        dgvPrimke.Columns(3).HeaderText = "Broj primke"
        dgvPrimke.Columns(4).HeaderText = "Otpremnica"
        dgvPrimke.Columns(5).HeaderText = "ID artikla"
        dgvPrimke.Columns(6).HeaderText = "Naziv artikla"
        dgvPrimke.Columns(7).HeaderText = "Količina"
        dgvPrimke.Columns(8).HeaderText = "NC"
        dgvPrimke.Columns(9).HeaderText = "Fakturna cijena"
        dgvPrimke.Columns(10).HeaderText = "Rabat %"
        dgvPrimke.Columns(11).HeaderText = "Rabat iznos"
        dgvPrimke.Columns(12).HeaderText = "Marža %"
        dgvPrimke.Columns(13).HeaderText = "Marža iznos"
        dgvPrimke.Columns(14).HeaderText = "PDV stopa"
        dgvPrimke.Columns(15).HeaderText = "MPC"
        dgvPrimke.Columns(16).HeaderText = "EAN"
        dgvPrimke.Columns(17).HeaderText = "Broj stavke"

        ' Both ID columns are hidden but stay bound, so their values can still be read from the
        ' rows even though they are not shown. Their widths are still set below.
        dgvPrimke.Columns(2).Visible = False
        dgvPrimke.Columns(5).Visible = False

        ' Column 0 keeps its own width. Only the bound columns are sized, with the article name
        ' (6) and EAN (16) given the most room.
        dgvPrimke.Columns(1).Width = 70
        dgvPrimke.Columns(2).Width = 80
        dgvPrimke.Columns(3).Width = 80
        dgvPrimke.Columns(4).Width = 120
        dgvPrimke.Columns(5).Width = 80
        dgvPrimke.Columns(6).Width = 200
        dgvPrimke.Columns(7).Width = 80
        dgvPrimke.Columns(8).Width = 80
        dgvPrimke.Columns(9).Width = 80
        dgvPrimke.Columns(10).Width = 80
        dgvPrimke.Columns(11).Width = 80
        dgvPrimke.Columns(12).Width = 80
        dgvPrimke.Columns(13).Width = 80
        dgvPrimke.Columns(14).Width = 80
        dgvPrimke.Columns(15).Width = 80
        dgvPrimke.Columns(16).Width = 150
        dgvPrimke.Columns(17).Width = 80

        ' Dates, numbers and amounts are right-aligned, while delivery note and article name text
        ' are left-aligned. Columns that are not listed keep the default alignment.
        dgvPrimke.Columns(1).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dgvPrimke.Columns(3).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dgvPrimke.Columns(4).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        dgvPrimke.Columns(6).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        dgvPrimke.Columns(7).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dgvPrimke.Columns(8).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dgvPrimke.Columns(9).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dgvPrimke.Columns(10).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dgvPrimke.Columns(11).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dgvPrimke.Columns(12).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dgvPrimke.Columns(13).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dgvPrimke.Columns(14).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dgvPrimke.Columns(15).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dgvPrimke.Columns(16).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dgvPrimke.Columns(17).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight


        ' All 18 columns, column 0 included, are made unsortable. Clicking a header therefore
        ' cannot reorder rows, and the SQL order by date and receipt number is kept.
        dgvPrimke.Columns(0).SortMode = DataGridViewColumnSortMode.NotSortable
        dgvPrimke.Columns(1).SortMode = DataGridViewColumnSortMode.NotSortable
        dgvPrimke.Columns(2).SortMode = DataGridViewColumnSortMode.NotSortable
        dgvPrimke.Columns(3).SortMode = DataGridViewColumnSortMode.NotSortable
        dgvPrimke.Columns(4).SortMode = DataGridViewColumnSortMode.NotSortable
        dgvPrimke.Columns(5).SortMode = DataGridViewColumnSortMode.NotSortable
        dgvPrimke.Columns(6).SortMode = DataGridViewColumnSortMode.NotSortable
        dgvPrimke.Columns(7).SortMode = DataGridViewColumnSortMode.NotSortable
        dgvPrimke.Columns(8).SortMode = DataGridViewColumnSortMode.NotSortable
        dgvPrimke.Columns(9).SortMode = DataGridViewColumnSortMode.NotSortable
        dgvPrimke.Columns(10).SortMode = DataGridViewColumnSortMode.NotSortable
        dgvPrimke.Columns(11).SortMode = DataGridViewColumnSortMode.NotSortable
        dgvPrimke.Columns(12).SortMode = DataGridViewColumnSortMode.NotSortable
        dgvPrimke.Columns(13).SortMode = DataGridViewColumnSortMode.NotSortable
        dgvPrimke.Columns(14).SortMode = DataGridViewColumnSortMode.NotSortable
        dgvPrimke.Columns(15).SortMode = DataGridViewColumnSortMode.NotSortable
        dgvPrimke.Columns(16).SortMode = DataGridViewColumnSortMode.NotSortable
        dgvPrimke.Columns(17).SortMode = DataGridViewColumnSortMode.NotSortable

    End Sub


#End Region
End Class
