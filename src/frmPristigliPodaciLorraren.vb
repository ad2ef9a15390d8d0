' Shows one of four lists (Adresar, Odjeli, MT, Brivovik), each limited to rows with
' LorrarenStatus = 0, in the single shared grid dgv1. Each button handler follows the same order.
' It sets lblStatus, hides btnBrisanje and chkOznaciSve, and drops any "Odabir" column. It then
' calls poruka_radim with False, queries through SelectResult, binds the result to dgv1, sizes and
' aligns the columns, scrolls to the last row, and calls poruka_radim with True. On any exception,
' poruka_radim(True) is still called and an error box appears in place of the list.
Imports DevExpress.XtraEditors

Partial Public Class frmPristigliPodaciLorraren
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Gumb odustani - zatvara formu
    ''' </summary>
    Private Sub btnOdustani_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOdustani.Click

        Me.Close()

    End Sub

    ''' <summary>
    ''' Gumb adresar - prikazuje adresar
    ''' </summary>
    Private Sub btnAdresar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdresar.Click

        ' This is set before the Try block, so the label names the chosen list even when loading
        ' fails.
        lblStatus.Text = "Adresar"

        btnBrisanje.Visible = False

        Dim dsADRESAR As DataTable

        Try
            chkOznaciSve.Visible = False

            ' For evaluates its upper bound once, so Exit For is required after the removal;
            ' otherwise the loop could index past the shrunken column collection.
            For i As Integer = 0 To (dgv1.Columns.Count - 1)
                If dgv1.Columns(i).Name = "Odabir" Then
                    dgv1.Columns.Remove("Odabir")
                    Exit For
                End If
            Next

            ' DoEvents lets pending UI messages run before the query blocks the UI thread.
            poruka_radim(False, "", "")
            Application.DoEvents()

            ' Only rows with LorrarenStatus = 0 are listed. Ordering by ID puts the highest IDs at
            ' the bottom, where the grid scrolls to.
            dsADRESAR = SelectResult("Select ID,NazivTvrtke as Naziv,Adresa,MB as JMBG,PB as OIB from Adresar where LorrarenStatus = 0 order by ID", Nothing, True)

            ' Rebinding replaces the grid's columns with the new table's, so the names looked up
            ' below must match the query's aliases exactly.
            dgv1.DataSource = dsADRESAR

            ' Widths total 968 (100+318+250+150+150), the same total each list uses. A misspelled
            ' name returns Nothing and throws, which lands in the Catch block.
            dgv1.Columns("ID").Width = 100
            dgv1.Columns("Naziv").Width = 318
            dgv1.Columns("Adresa").Width = 250
            dgv1.Columns("JMBG").Width = 150
            dgv1.Columns("OIB").Width = 150

            dgv1.Columns("ID").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            dgv1.Columns("Naziv").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            dgv1.Columns("Adresa").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            dgv1.Columns("JMBG").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            dgv1.Columns("OIB").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            ' This leaves no row highlighted after the rebind.
            dgv1.ClearSelection()

            ' The guard skips an empty grid, where RowCount - 1 would be -1, and a single row,
            ' which needs no scrolling. With 25 rows the grid scrolls to index 24, the highest ID.
            If dgv1.RowCount > 1 Then
                dgv1.FirstDisplayedScrollingRowIndex = dgv1.RowCount - 1
            End If

            ' Only the local reference is dropped; dgv1.DataSource still holds the table.
            dsADRESAR = Nothing

            poruka_radim(True, "", "")
        Catch ex As Exception
            ' The True call is repeated here so an exception cannot skip it.
            poruka_radim(True, "", "")
            ' This shows a fixed message; the exception text in ex is not displayed.
            XtraMessageBox.Show(MLString.ml_string(3303, "GREŠKA PRI PRIKAZU !"), MLString.ml_string(5450, "PROMJENE PODATAKA"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    ''' <summary>
    ''' Gumb odjeli - prikazuje odjele
    ''' </summary>
    Private Sub btnOdjeli_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOdjeli.Click

        lblStatus.Text = "Odjeli"
        ' Same order of steps as the Adresar handler: label first, then the delete button and
        ' select-all checkbox are hidden.
        btnBrisanje.Visible = False

        Dim dsODJELI As DataTable

        Try
            chkOznaciSve.Visible = False

            For i As Integer = 0 To (dgv1.Columns.Count - 1)
                If dgv1.Columns(i).Name = "Odabir" Then
                    dgv1.Columns.Remove("Odabir")
                    Exit For
                End If
            Next

            poruka_radim(False, "", "")
            Application.DoEvents()

            ' Two columns, ID and Naziv, so the name column takes the remaining 868 of the 968
            ' total.
            dsODJELI = SelectResult("Select ID, Naziv from Odjeli where LorrarenStatus = 0 order by ID", Nothing, True)

            dgv1.DataSource = dsODJELI

            dgv1.Columns("ID").Width = 100
            dgv1.Columns("Naziv").Width = 868

            dgv1.Columns("ID").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            dgv1.Columns("Naziv").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            dgv1.ClearSelection()

            If dgv1.RowCount > 1 Then
                dgv1.FirstDisplayedScrollingRowIndex = dgv1.RowCount - 1
            End If

            dsODJELI = Nothing

            poruka_radim(True, "", "")
        Catch ex As Exception
            poruka_radim(True, "", "")
            XtraMessageBox.Show(MLString.ml_string(3303, "GREŠKA PRI PRIKAZU !"), MLString.ml_string(5450, "PROMJENE PODATAKA"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Gumb MT - prikazuje mjesta troška
    ''' </summary>
    Private Sub btnMT_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMT.Click

        lblStatus.Text = "MT"
        btnBrisanje.Visible = False

        Dim dsMT As DataTable

        Try
            chkOznaciSve.Visible = False

            For i As Integer = 0 To (dgv1.Columns.Count - 1)
                If dgv1.Columns(i).Name = "Odabir" Then
                    dgv1.Columns.Remove("Odabir")
                    Exit For
                End If
            Next

            poruka_radim(False, "", "")
            Application.DoEvents()

            ' The aliases contain spaces and are quoted. The Columns lookups below use these exact
            ' strings, including the "š".
            dsMT = SelectResult("Select MT as 'Mjesto troška', NazivMT as 'Naziv mjesta troška' from MT where LorrarenStatus = 0 order by MT", Nothing, True)

            dgv1.DataSource = dsMT

            dgv1.Columns("Mjesto troška").Width = 200
            dgv1.Columns("Naziv mjesta troška").Width = 768

            ' The cost-centre code is right-aligned like the numeric ID columns in the other
            ' lists.
            dgv1.Columns("Mjesto troška").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            dgv1.Columns("Naziv mjesta troška").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            dgv1.ClearSelection()

            ' Same scroll guard as in the Adresar list: scroll only when there are at least two
            ' rows.
            If dgv1.RowCount > 1 Then
                dgv1.FirstDisplayedScrollingRowIndex = dgv1.RowCount - 1
            End If

            dsMT = Nothing

            poruka_radim(True, "", "")
        Catch ex As Exception
            ' poruka_radim(True) is called on failure as well as on success.
            poruka_radim(True, "", "")
            XtraMessageBox.Show(MLString.ml_string(3303, "GREŠKA PRI PRIKAZU !"), MLString.ml_string(5450, "PROMJENE PODATAKA"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Gumb brivovik - prikazuje brivovik
    ''' </summary>
    Private Sub btnBrivovik_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBrivovik.Click

        lblStatus.Text = "Brivovik"
        btnBrisanje.Visible = False

        Dim dsBRIVOVIK As DataTable

        Try
            chkOznaciSve.Visible = False

            For i As Integer = 0 To (dgv1.Columns.Count - 1)
                If dgv1.Columns(i).Name = "Odabir" Then
                    dgv1.Columns.Remove("Odabir")
                    Exit For
                End If
            Next

            poruka_radim(False, "", "")
            Application.DoEvents()

            ' Sorting is by MT only, so rows sharing an MT value have no fixed order among
            ' themselves.
            dsBRIVOVIK = SelectResult("Select MT as 'Mjesto troška',BrBrivovik as 'Broj brivovik',NazivBrivovik as 'Naziv brivovik' from Brivovik where LorrarenStatus = 0 order by MT", Nothing, True)

            dgv1.DataSource = dsBRIVOVIK

            ' 120+120+728 = 968, matching the other lists' total width.
            dgv1.Columns("Mjesto troška").Width = 120
            dgv1.Columns("Broj brivovik").Width = 120
            dgv1.Columns("Naziv brivovik").Width = 728

            dgv1.Columns("Mjesto troška").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            dgv1.Columns("Broj brivovik").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            dgv1.Columns("Naziv brivovik").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            dgv1.ClearSelection()

            ' With exactly one Brivovik row, no scroll is attempted.
            If dgv1.RowCount > 1 Then
                dgv1.FirstDisplayedScrollingRowIndex = dgv1.RowCount - 1
            End If

            dsBRIVOVIK = Nothing

            poruka_radim(True, "", "")
        Catch ex As Exception
            ' This mirrors the success path so the final poruka_radim state is the same either
            ' way.
            poruka_radim(True, "", "")
            XtraMessageBox.Show(MLString.ml_string(3303, "GREŠKA PRI PRIKAZU !"), MLString.ml_string(5450, "PROMJENE PODATAKA"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

End Class
