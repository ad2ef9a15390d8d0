' Lets the user tick rows in two grids, a receipts grid and a returns grid, and keeps four totals
' in step with what is ticked and with the invoice amount. A row click toggles that row's checkbox
' cell, and a header checkbox sets every row at once. After either kind of change, four
' calculations run in a fixed order. The first two sum NC × Kolicina over the ticked rows of each
' grid. The third subtracts the returns sum from the receipts sum. The fourth subtracts that net
' from the invoice amount. The entry fields select their whole text on focus and turn Enter into
' Tab, and leaving the number field reloads the document and empties both grids.
Imports DevExpress.XtraEditors

Partial Public Class frmProvjeraUlaznihRacuna
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Styles the returns grid purely by column position, so it depends on the bound data producing
    ''' columns in this exact order. Indexes 1 to 17 must exist when it runs, or the Columns lookup
    ''' throws. Column 0 keeps its own header, width and alignment and is only made unsortable
    ''' below.
    ''' </summary>
    Private Sub SrediGridPovrat()

        ' Set through DefaultCellStyle, so every cell in the grid gets this background unless a
        ' column or cell style overrides it.
        dgvPovrat.DefaultCellStyle.BackColor = Color.Tomato

        dgvPovrat.Columns(1).HeaderText = "Datum"
        dgvPovrat.Columns(2).HeaderText = "ID"
        dgvPovrat.Columns(3).HeaderText = "Broj povrata"
        dgvPovrat.Columns(4).HeaderText = "Napomena"
        dgvPovrat.Columns(5).HeaderText = "ID artikla"
        dgvPovrat.Columns(6).HeaderText = "Naziv artikla"
        dgvPovrat.Columns(7).HeaderText = "Količina"
        dgvPovrat.Columns(8).HeaderText = "NC"
        dgvPovrat.Columns(9).HeaderText = "Fakturna cijena"
        dgvPovrat.Columns(10).HeaderText = "Rabat %"
        dgvPovrat.Columns(11).HeaderText = "Rabat iznos"
        dgvPovrat.Columns(12).HeaderText = "Marža %"
        dgvPovrat.Columns(13).HeaderText = "Marža iznos"
        dgvPovrat.Columns(14).HeaderText = "PDV stopa"
        dgvPovrat.Columns(15).HeaderText = "MPC"
        dgvPovrat.Columns(16).HeaderText = "EAN"
        dgvPovrat.Columns(17).HeaderText = "Broj stavke"

        ' Hidden columns still hold their values, and code can read them by index. Their widths
        ' are still set below but have no visible effect while hidden.
        dgvPovrat.Columns(2).Visible = False
        dgvPovrat.Columns(5).Visible = False

        dgvPovrat.Columns(1).Width = 70
        dgvPovrat.Columns(2).Width = 80
        dgvPovrat.Columns(3).Width = 80
        dgvPovrat.Columns(4).Width = 120
        dgvPovrat.Columns(5).Width = 80
        dgvPovrat.Columns(6).Width = 200
        dgvPovrat.Columns(7).Width = 80
        dgvPovrat.Columns(8).Width = 80
        dgvPovrat.Columns(9).Width = 80
        dgvPovrat.Columns(10).Width = 80
        dgvPovrat.Columns(11).Width = 80
        dgvPovrat.Columns(12).Width = 80
        dgvPovrat.Columns(13).Width = 80
        dgvPovrat.Columns(14).Width = 80
        dgvPovrat.Columns(15).Width = 80
        dgvPovrat.Columns(16).Width = 150
        dgvPovrat.Columns(17).Width = 80

        dgvPovrat.Columns(1).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dgvPovrat.Columns(3).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dgvPovrat.Columns(4).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        dgvPovrat.Columns(6).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        dgvPovrat.Columns(7).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dgvPovrat.Columns(8).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dgvPovrat.Columns(9).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dgvPovrat.Columns(10).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dgvPovrat.Columns(11).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dgvPovrat.Columns(12).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dgvPovrat.Columns(13).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dgvPovrat.Columns(14).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dgvPovrat.Columns(15).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dgvPovrat.Columns(16).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dgvPovrat.Columns(17).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

        ' Every column, including column 0, is made unsortable, so a header click cannot reorder
        ' the rows and the rows keep their bound order.
        dgvPovrat.Columns(0).SortMode = DataGridViewColumnSortMode.NotSortable
        dgvPovrat.Columns(1).SortMode = DataGridViewColumnSortMode.NotSortable
        dgvPovrat.Columns(2).SortMode = DataGridViewColumnSortMode.NotSortable
        dgvPovrat.Columns(3).SortMode = DataGridViewColumnSortMode.NotSortable
        dgvPovrat.Columns(4).SortMode = DataGridViewColumnSortMode.NotSortable
        dgvPovrat.Columns(5).SortMode = DataGridViewColumnSortMode.NotSortable
        dgvPovrat.Columns(6).SortMode = DataGridViewColumnSortMode.NotSortable
        dgvPovrat.Columns(7).SortMode = DataGridViewColumnSortMode.NotSortable
        dgvPovrat.Columns(8).SortMode = DataGridViewColumnSortMode.NotSortable
        dgvPovrat.Columns(9).SortMode = DataGridViewColumnSortMode.NotSortable
        dgvPovrat.Columns(10).SortMode = DataGridViewColumnSortMode.NotSortable
        dgvPovrat.Columns(11).SortMode = DataGridViewColumnSortMode.NotSortable
        dgvPovrat.Columns(12).SortMode = DataGridViewColumnSortMode.NotSortable
        dgvPovrat.Columns(13).SortMode = DataGridViewColumnSortMode.NotSortable
        dgvPovrat.Columns(14).SortMode = DataGridViewColumnSortMode.NotSortable
        dgvPovrat.Columns(15).SortMode = DataGridViewColumnSortMode.NotSortable
        dgvPovrat.Columns(16).SortMode = DataGridViewColumnSortMode.NotSortable
        dgvPovrat.Columns(17).SortMode = DataGridViewColumnSortMode.NotSortable


    End Sub

    Private Sub btnOdustani_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOdustani.Click
        Me.Close()

    End Sub

    Private Sub dgvPrimke_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvPrimke.CellContentClick

    End Sub

    ''' <summary>
    ''' A click anywhere on the grid toggles the checkbox cell of the first selected row, not of the
    ''' cell that was clicked. The header checkbox is cleared first because not every row may be
    ''' ticked any more. Setting Checked in code does not raise the checkbox's Click event, and its
    ''' CheckedChanged handler is empty, so this does not start a select-all pass.
    ''' </summary>
    Private Sub dgvPrimke_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dgvPrimke.Click
        chkOznaciPrimka.Checked = False

        If dgvPrimke.SelectedRows.Count > 0 Then
            ' Under late binding, an empty (Nothing) cell value compares as False. An untouched
            ' row therefore goes into the Else branch and becomes ticked on its first click.
            If dgvPrimke.SelectedRows(0).Cells("OdabirPrimka").Value = True Then
                dgvPrimke.SelectedRows(0).Cells("OdabirPrimka").Value = False
            Else
                dgvPrimke.SelectedRows(0).Cells("OdabirPrimka").Value = True
            End If
        End If

        ' The order matters: each step reads the field written by the step before it. Moving one
        ' would compute from stale totals.
        IzracunajPrimke()
        IzracunajPovrat()
        IzracunajUkupnoPrimkePovrate()
        IzracunajRazlikuZaTemelj()

    End Sub

    Private Sub dgvPovrat_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvPovrat.CellContentClick

    End Sub

    ''' <summary>
    ''' Same toggle-and-recompute logic as the receipts grid, using the returns checkbox column and
    ''' the returns header checkbox.
    ''' </summary>
    Private Sub dgvPovrat_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dgvPovrat.Click
        chkOznaciPovrat.Checked = False

        If dgvPovrat.SelectedRows.Count > 0 Then
            If dgvPovrat.SelectedRows(0).Cells("OdabirPovrat").Value = True Then
                dgvPovrat.SelectedRows(0).Cells("OdabirPovrat").Value = False
            Else
                dgvPovrat.SelectedRows(0).Cells("OdabirPovrat").Value = True
            End If
        End If

        IzracunajPrimke()
        IzracunajPovrat()
        IzracunajUkupnoPrimkePovrate()
        IzracunajRazlikuZaTemelj()
    End Sub

    Private Sub chkOznaciPrimka_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkOznaciPrimka.CheckedChanged

    End Sub

    ''' <summary>
    ''' Copies the header checkbox's state into every receipts row, then reruns all four
    ''' calculations. With no rows the loops do nothing, and the sum for this grid comes out as 0.
    ''' </summary>
    Private Sub OznaciPrimke()
        If chkOznaciPrimka.Checked = True Then
            If dgvPrimke.Rows.Count > 0 Then
                For i = 0 To dgvPrimke.Rows.Count - 1
                    dgvPrimke.Rows(i).Cells("OdabirPrimka").Value = True
                Next
            End If
        Else
            If dgvPrimke.Rows.Count > 0 Then
                For i = 0 To dgvPrimke.Rows.Count - 1
                    dgvPrimke.Rows(i).Cells("OdabirPrimka").Value = False
                Next
            End If
        End If

        IzracunajPrimke()
        IzracunajPovrat()
        IzracunajUkupnoPrimkePovrate()
        IzracunajRazlikuZaTemelj()
    End Sub

    ''' <summary>
    ''' Hooked to Click rather than CheckedChanged, so only a user action on the checkbox rewrites
    ''' all rows. The programmatic reset in the grid click handler therefore leaves the individual
    ''' ticks alone.
    ''' </summary>
    Private Sub chkOznaciPrimka_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkOznaciPrimka.Click
        OznaciPrimke()
    End Sub

    ''' <summary>
    ''' Same as OznaciPrimke, but it drives the returns grid from its own header checkbox and still
    ''' recomputes both sums.
    ''' </summary>
    Private Sub OznaciPovrate()
        If chkOznaciPovrat.Checked = True Then
            If dgvPovrat.Rows.Count > 0 Then
                For i = 0 To dgvPovrat.Rows.Count - 1
                    dgvPovrat.Rows(i).Cells("OdabirPovrat").Value = True
                Next
            End If
        Else
            If dgvPovrat.Rows.Count > 0 Then
                For i = 0 To dgvPovrat.Rows.Count - 1
                    dgvPovrat.Rows(i).Cells("OdabirPovrat").Value = False
                Next
            End If
        End If

        IzracunajPrimke()
        IzracunajPovrat()
        IzracunajUkupnoPrimkePovrate()
        IzracunajRazlikuZaTemelj()
    End Sub

    Private Sub chkOznaciPovrat_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkOznaciPovrat.Click
        OznaciPovrate()
    End Sub

    Private Sub nudGodina_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudGodina.GotFocus
        ' Selecting the whole text on focus means the first typed digit replaces the old value
        ' instead of adding to it.
        nudGodina.Select(0, Len(nudGodina.Text))
    End Sub

    Private Sub nudGodina_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles nudGodina.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Enter is turned into a Tab keystroke sent to the active window, which moves focus to
            ' the next control in tab order and so fires this control's LostFocus.
            SendKeys.Send(vbTab)
        End If
    End Sub

    Private Sub nudGodina_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudGodina.LostFocus
        ' Leaving the year proposes the next number as ZadnjiUlazniRacun() + 1. For example, a
        ' result of 41 puts 42 into nudBroj.
        nudBroj.Value = ZadnjiUlazniRacun() + 1
    End Sub

    Private Sub nudGodina_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudGodina.ValueChanged

    End Sub

    Private Sub nudBroj_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudBroj.GotFocus
        nudBroj.Select(0, Len(nudBroj.Text))
    End Sub
    Private Sub nudBroj_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles nudBroj.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send(vbTab)
        End If
    End Sub

    Private Sub nudBroj_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudBroj.LostFocus
        ' Reloads the document for the chosen year and number, then unbinds both grids so their
        ' rows and ticks do not carry over to the new document. The four total fields are not
        ' recalculated here.
        PrikaziUlazniRacun()
        DobavljacRabatOdgoda()
        ' Setting DataSource to Nothing removes the bound rows, so the column indexes that
        ' SrediGridPovrat relies on are valid only after the grid is bound again.
        dgvPrimke.DataSource = Nothing
        dgvPovrat.DataSource = Nothing
    End Sub

    Private Sub nudBroj_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudBroj.ValueChanged

    End Sub

    Private Sub txtDokument_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDokument.GotFocus
        txtDokument.Select(0, Len(txtDokument.Text))
    End Sub

    Private Sub txtDokument_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtDokument.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' An empty document field plus Enter opens a lookup filtered by the selected cboMT
            ' value and the year. The first row of the returned table fills the document number,
            ' amount, booking date and tax fields, so the code relies on the table holding at
            ' least one row.
            If txtDokument.Text = "" Then
                Dim dt As DataTable
                dt = frmFindUlazniRacuni.FindUlazniRacun(cboMT.SelectedValue, Convert.ToInt32(nudGodina.Value))
                txtDokument.Text = dt.Rows(0).Item("BrojRacuna")
                nudIznosRacuna.Value = dt.Rows(0).Item("Iznos")
                dtpDatumKnjzenja.Value = dt.Rows(0).Item("DatumKnjizenja")
                nudPorez.Value = dt.Rows(0).Item("Porez")
                ' Tabs on after filling, just as it would after a typed number.
                SendKeys.Send(vbTab)

            Else
                SendKeys.Send(vbTab)
            End If

        End If
    End Sub

    Private Sub txtDokument_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDokument.LostFocus

    End Sub

    Private Sub nudIznosRacuna_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudIznosRacuna.GotFocus
        nudIznosRacuna.Select(0, Len(nudIznosRacuna.Text))
    End Sub

    Private Sub nudIznosRacuna_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles nudIznosRacuna.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send(vbTab)
        End If
    End Sub
    Private Sub nudIznosRacuna_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudIznosRacuna.LostFocus
        ' Only the last step is rerun because the invoice amount is its only input that changed
        ' here. The receipt and return sums depend only on the grids.
        IzracunajRazlikuZaTemelj()
    End Sub

    Private Sub nudIznosRacuna_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudIznosRacuna.ValueChanged

    End Sub

    Private Sub nudIznosOdabranihPrimki_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudIznosOdabranihPrimki.GotFocus
        nudIznosOdabranihPrimki.Select(0, Len(nudIznosOdabranihPrimki.Text))
    End Sub
    Private Sub nudIznosOdabranihPrimki_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles nudIznosOdabranihPrimki.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send(vbTab)
        End If
    End Sub
    Private Sub nudIznosOdabranihPrimki_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudIznosOdabranihPrimki.LostFocus

    End Sub
    Private Sub nudIznosOdabranihPrimki_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudIznosOdabranihPrimki.ValueChanged

    End Sub

    Private Sub nudIznosOdabranihPovrata_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudIznosOdabranihPovrata.GotFocus
        nudIznosOdabranihPovrata.Select(0, Len(nudIznosOdabranihPovrata.Text))
    End Sub

    Private Sub nudIznosOdabranihPovrata_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles nudIznosOdabranihPovrata.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send(vbTab)
        End If
    End Sub

    Private Sub nudIznosOdobrenja_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudIznosOdobrenja.GotFocus
        nudIznosOdobrenja.Select(0, Len(nudIznosOdobrenja.Text))
    End Sub

    Private Sub nudIznosOdobrenja_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles nudIznosOdobrenja.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send(vbTab)
        End If
    End Sub
    Private Sub nudIznosOdobrenja_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudIznosOdobrenja.LostFocus

    End Sub

    Private Sub nudIznosOdobrenja_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudIznosOdobrenja.ValueChanged

    End Sub

    Private Sub txtOdobrenje_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtOdobrenje.GotFocus
        txtOdobrenje.Select(0, Len(txtOdobrenje.Text))
    End Sub

    Private Sub txtOdobrenje_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtOdobrenje.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send(vbTab)
        End If

    End Sub
    Private Sub txtOdobrenje_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtOdobrenje.LostFocus

    End Sub
    Private Sub txtOdobrenje_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtOdobrenje.TextChanged

    End Sub

    Private Sub txtNapomena_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNapomena.GotFocus
        txtNapomena.Select(0, Len(txtNapomena.Text))
    End Sub
    Private Sub txtNapomena_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtNapomena.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send(vbTab)
        End If
    End Sub
    Private Sub txtNapomena_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNapomena.LostFocus

    End Sub

    Private Sub txtNapomena_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtNapomena.TextChanged

    End Sub

    Private Sub nudRazlikaZaTemelj_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudRazlikaZaTemelj.GotFocus
        nudRazlikaZaTemelj.Select(0, Len(nudRazlikaZaTemelj.Text))
    End Sub
    Private Sub nudRazlikaZaTemelj_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles nudRazlikaZaTemelj.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send(vbTab)
        End If
    End Sub
    Private Sub nudRazlikaZaTemelj_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudRazlikaZaTemelj.LostFocus

    End Sub

    ''' <summary>
    ''' Adds NC × Kolicina for each ticked receipts row and writes the sum to
    ''' nudIznosOdabranihPrimki. For example, ticked rows of 10 × 3 and 5 × 2 give 30 + 10 = 40.
    ''' Unticked or empty checkbox cells are skipped.
    ''' </summary>
    Private Sub IzracunajPrimke()
        Dim iznos As Decimal = 0
        Dim nc As Decimal = 0

        Try
            ' With no rows, the loop is skipped and the field is set to 0.
            If dgvPrimke.RowCount > 0 Then
                For i = 0 To dgvPrimke.RowCount - 1
                    If dgvPrimke.Rows(i).Cells("OdabirPrimka").Value = True Then
                        ' Both cells are Objects multiplied under late binding. A cell that cannot
                        ' be converted to a number throws, and control goes to the Catch below.
                        nc = dgvPrimke.Rows(i).Cells("NC").Value * dgvPrimke.Rows(i).Cells("Kolicina").Value
                        iznos += nc
                    End If
                Next
            End If
            ' The field is written only after the loop finishes, so a failure anywhere in the loop
            ' leaves its previous value in place.
            nudIznosOdabranihPrimki.Value = iznos
        Catch ex As Exception
            ' On any failure the user sees an error message and the sum field keeps its last
            ' value. The later steps still run, using that stale value.
            XtraMessageBox.Show(MLString.ml_string(5511, "Greška pr izračunu ukupnog iznosa primki."), MLString.ml_string(2615, "Provjera ulaznih računa"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Mirrors IzracunajPrimke for the returns grid and writes to nudIznosOdabranihPovrata. For
    ''' example, one ticked row of 4 × 2 gives 8.
    ''' </summary>
    Private Sub IzracunajPovrat()
        Dim iznos As Decimal = 0
        Dim nc As Decimal = 0

        Try
            If dgvPovrat.RowCount > 0 Then
                For i = 0 To dgvPovrat.RowCount - 1
                    If dgvPovrat.Rows(i).Cells("OdabirPovrat").Value = True Then
                        ' This relies on the returns data also exposing columns named NC and
                        ' Kolicina. The name lookup is independent of the header texts set in
                        ' SrediGridPovrat.
                        nc = dgvPovrat.Rows(i).Cells("NC").Value * dgvPovrat.Rows(i).Cells("Kolicina").Value
                        iznos += nc
                    End If
                Next
            End If
            nudIznosOdabranihPovrata.Value = iznos
        Catch ex As Exception
            XtraMessageBox.Show(MLString.ml_string(5512, "Greška pr izračunu ukupnog iznosa povrata."), MLString.ml_string(2615, "Provjera ulaznih računa"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    ''' <summary>
    ''' Net of ticked receipts minus ticked returns, read from the two sum fields rather than from
    ''' the grids. It must therefore run after both sums. Using the examples above, 40 − 8 = 32.
    ''' </summary>
    Private Sub IzracunajUkupnoPrimkePovrate()
        Dim ukupno As Decimal = 0

        ' Goes negative when the ticked returns exceed the ticked receipts, for example 8 − 40 =
        ' −32.
        ukupno = nudIznosOdabranihPrimki.Value - nudIznosOdabranihPovrata.Value
        nudUkupnoPrimkePovrat.Value = ukupno


    End Sub

    ''' <summary>
    ''' Invoice amount minus the net of receipts and returns. For example, an invoice of 50 against
    ''' a net of 32 leaves 18. A negative result means the ticked documents exceed the invoice.
    ''' </summary>
    Private Sub IzracunajRazlikuZaTemelj()
        Dim razlika As Decimal = 0

        ' Reads nudUkupnoPrimkePovrat, so it is current only if IzracunajUkupnoPrimkePovrate ran
        ' after the last change to the ticks.
        razlika = nudIznosRacuna.Value - nudUkupnoPrimkePovrat.Value
        nudRazlikaZaTemelj.Value = razlika

    End Sub

End Class
