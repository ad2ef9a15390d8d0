' Each handler loads the rows still marked LorrarenStatus = 0 from one table into the shared grid
' dgv1, then sizes and aligns its columns. Every handler follows the same order. It sets
' lblStatus, hides btnBrisanje and chkOznaciSve, and drops any leftover "Odabir" column. It then
' calls poruka_radim(False, ...), runs the query through SelectResult, binds the grid and lays it
' out. It finishes by scrolling to the last row and calling poruka_radim(True, ...). On any
' failure the Catch makes the same True call and shows one fixed error box, so the pair of calls
' is balanced on both paths.
Imports DevExpress.XtraEditors.DXErrorProvider
Imports DevExpress.XtraEditors
Imports DevExpress.Utils.Drawing
Imports DevExpress.Utils.Frames
Imports DevExpress.XtraEditors.DXErrorProvider.ErrorType
Imports DevExpress.XtraEditors.Drawing
Imports System.Data.SqlClient
Partial Public Class frmPristigliPodaciLorraren
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Lists operators. The column widths 100 + 400 + 468 add up to 968, the same total used by
    ''' every other view, so the grid keeps one overall width whichever list is shown.
    ''' </summary>
    Private Sub btnOperateri_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnOperateri.Click
        lblStatus.Text = "Operateri"
        btnBrisanje.Visible = False
        Try
            chkOznaciSve.Visible = False
            ' The For bound is evaluated once, before Remove shrinks the collection. Exit For is
            ' needed: without it the loop would keep indexing up to the old count and run past the
            ' end. Only the first column with this name is removed.
            For i As Integer = 0 To dgv1.Columns.Count - 1
                If dgv1.Columns(i).Name = "Odabir" Then
                    dgv1.Columns.Remove("Odabir")
                    Exit For
                End If
            Next
            poruka_radim(False, "", "")
            ' Pending window messages are processed here so the form can repaint before the query
            ' blocks the UI thread.
            Application.DoEvents()

            ' Rows with LorrarenStatus = 0 are the ones not yet exported. The column lookups below
            ' use these aliases. If one is renamed, the lookup returns Nothing, setting its width
            ' throws, and the Catch shows the error.
            Dim dt As DataTable = SelectResult("Select ID,ImeOperatera as 'Ime i prezime',UserName as 'Korisničko ime' from Operateri where LorrarenStatus = 0 order by ID", Nothing, True)

            dgv1.DataSource = dt
            dgv1.Columns("ID").Width = 100
            dgv1.Columns("Ime i prezime").Width = 400
            dgv1.Columns("Korisničko ime").Width = 468

            dgv1.Columns("ID").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            dgv1.Columns("Ime i prezime").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            dgv1.Columns("Korisničko ime").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft

            dgv1.ClearSelection()

            ' This puts the last row at the top of the visible area, so 50 rows give index 49.
            ' With zero or one row nothing is scrolled.
            If dgv1.RowCount > 1 Then dgv1.FirstDisplayedScrollingRowIndex = dgv1.RowCount - 1

            ' This clears only the local variable. The grid still holds the table through
            ' DataSource.
            dt = Nothing
            poruka_radim(True, "", "")
        Catch ex As Exception
            ' The True call comes before the modal message box so that the form is restored while
            ' the user reads the error.
            poruka_radim(True, "", "")
            ' Every handler shows these same two texts, and ex is not displayed, so the box does
            ' not say which query or column failed.
            XtraMessageBox.Show(ml_string(3303, "GREŠKA PRI PRIKAZU !"), ml_string(5450, "PROMJENE PODATAKA"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    ''' <summary>
    ''' Lists articles with their department and unit names. Widths 100 + 468 + 300 + 100 add up to
    ''' 968.
    ''' </summary>
    Private Sub btnArtikli_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnArtikli.Click
        lblStatus.Text = "Artikli"
        btnBrisanje.Visible = False
        Try
            chkOznaciSve.Visible = False
            For i As Integer = 0 To dgv1.Columns.Count - 1
                If dgv1.Columns(i).Name = "Odabir" Then
                    dgv1.Columns.Remove("Odabir")
                    Exit For
                End If
            Next
            poruka_radim(False, "", "")
            Application.DoEvents()

            ' Both joins are inner joins, so an article whose Odjel has no matching Odjeli.ID, or
            ' whose JMJ has no matching JMJ.IDJMJ, is left out of the list even though its
            ' LorrarenStatus is 0.
            Dim dt As DataTable = SelectResult("Select Artikli.ID,Artikli.Naziv as 'Naziv artikla', Odjeli.Naziv as 'Naziv odjela', JMJ.NazivJMJ as 'Jedinična mjera' from Artikli inner join Odjeli on Artikli.Odjel=Odjeli.ID inner join JMJ on Artikli.JMJ=JMJ.IDJMJ where Artikli.LorrarenStatus = 0 order by Artikli.Naziv", Nothing, True)

            dgv1.DataSource = dt
            dgv1.Columns("ID").Width = 100
            dgv1.Columns("Naziv artikla").Width = 468
            dgv1.Columns("Naziv odjela").Width = 300
            dgv1.Columns("Jedinična mjera").Width = 100

            dgv1.Columns("ID").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            dgv1.Columns("Naziv artikla").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            dgv1.Columns("Naziv odjela").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            ' The short unit names are centred, while the other text columns are left-aligned.
            dgv1.Columns("Jedinična mjera").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

            dgv1.ClearSelection()

            If dgv1.RowCount > 1 Then dgv1.FirstDisplayedScrollingRowIndex = dgv1.RowCount - 1

            dt = Nothing
            poruka_radim(True, "", "")
        Catch ex As Exception
            poruka_radim(True, "", "")
            XtraMessageBox.Show(ml_string(3303, "GREŠKA PRI PRIKAZU !"), ml_string(5450, "PROMJENE PODATAKA"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    ''' <summary>
    ''' Lists price rows by cost centre and till. The visible widths 100 + 100 + 600 + 168 add up to
    ''' 968. IDArtikla gets no width because it is hidden below.
    ''' </summary>
    Private Sub btnCjenik_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCjenik.Click
        lblStatus.Text = "Cjenik"
        btnBrisanje.Visible = False
        Try
            chkOznaciSve.Visible = False
            For i As Integer = 0 To dgv1.Columns.Count - 1
                If dgv1.Columns(i).Name = "Odabir" Then
                    dgv1.Columns.Remove("Odabir")
                    Exit For
                End If
            Next
            poruka_radim(False, "", "")
            Application.DoEvents()

            ' DISTINCT removes only rows equal in all five columns. Two entries for the same
            ' article and till with different MPC1 values both remain. Sorting by MT, then Kasa,
            ' then article name groups the rows by cost centre first and by till within it.
            Dim dt As DataTable = SelectResult("Select distinct CjenikPriprema.MT as 'Mjesto troška', CjenikPriprema.Kasa as 'Blagajna', " & _
                                               "Artikli.Naziv as 'Naziv artikla', CjenikPriprema.IDArtikla, CjenikPriprema.MPC1 from CjenikPriprema " & _
                                               "inner join Artikli on Artikli.ID=CjenikPriprema.IDArtikla " & _
                                               "where CjenikPriprema.LorrarenStatus = 0 order by MT, Kasa, Artikli.Naziv", Nothing, True)

            dgv1.DataSource = dt
            dgv1.Columns("Mjesto troška").Width = 100
            dgv1.Columns("Blagajna").Width = 100
            dgv1.Columns("Naziv artikla").Width = 600
            dgv1.Columns("MPC1").Width = 168

            dgv1.Columns("Mjesto troška").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            dgv1.Columns("Blagajna").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            dgv1.Columns("Naziv artikla").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
            dgv1.Columns("MPC1").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            ' IDArtikla stays in the bound table and is only hidden in the grid.
            dgv1.Columns("IDArtikla").Visible = False

            dgv1.ClearSelection()

            If dgv1.RowCount > 1 Then dgv1.FirstDisplayedScrollingRowIndex = dgv1.RowCount - 1

            dt = Nothing
            poruka_radim(True, "", "")
        Catch ex As Exception
            poruka_radim(True, "", "")
            XtraMessageBox.Show(ml_string(3303, "GREŠKA PRI PRIKAZU !"), ml_string(5450, "PROMJENE PODATAKA"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    ''' <summary>
    ''' Lists payment types. Widths 100 + 868 add up to 968.
    ''' </summary>
    Private Sub btnVrstePlacanja_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnVrstePlacanja.Click
        lblStatus.Text = "VrstePlacanja"
        btnBrisanje.Visible = False
        Try
            chkOznaciSve.Visible = False
            For i As Integer = 0 To dgv1.Columns.Count - 1
                If dgv1.Columns(i).Name = "Odabir" Then
                    dgv1.Columns.Remove("Odabir")
                    Exit For
                End If
            Next
            poruka_radim(False, "", "")
            Application.DoEvents()

            Dim dt As DataTable = SelectResult("Select ID,Naziv as 'Naziv plaćanja' from VrstePlacanja where LorrarenStatus = 0 order by ID", Nothing, True)

            dgv1.DataSource = dt
            dgv1.Columns("ID").Width = 100
            dgv1.Columns("Naziv plaćanja").Width = 868

            dgv1.Columns("ID").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            dgv1.Columns("Naziv plaćanja").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft

            dgv1.ClearSelection()

            ' The scroll step is the same as in the other views, so the newest-ID rows, which the
            ' query sorts last, end up at the top of the view.
            If dgv1.RowCount > 1 Then dgv1.FirstDisplayedScrollingRowIndex = dgv1.RowCount - 1

            dt = Nothing
            poruka_radim(True, "", "")
        Catch ex As Exception
            poruka_radim(True, "", "")
            XtraMessageBox.Show(ml_string(3303, "GREŠKA PRI PRIKAZU !"), ml_string(5450, "PROMJENE PODATAKA"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    ''' <summary>
    ''' Lists units of measure. Widths 100 + 868 add up to 968.
    ''' </summary>
    Private Sub btnJedMjere_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnJedMjere.Click
        lblStatus.Text = "JedMjere"
        btnBrisanje.Visible = False
        Try
            chkOznaciSve.Visible = False
            For i As Integer = 0 To dgv1.Columns.Count - 1
                If dgv1.Columns(i).Name = "Odabir" Then
                    dgv1.Columns.Remove("Odabir")
                    Exit For
                End If
            Next
            poruka_radim(False, "", "")
            Application.DoEvents()

            ' This table's key is IDJMJ rather than ID, the same column the Artikli query joins
            ' on. The lookups that follow use IDJMJ for that reason.
            Dim dt As DataTable = SelectResult("Select IDJMJ, NazivJMJ as 'Naziv jedinične mjere' from JMJ where LorrarenStatus = 0 order by IDJMJ", Nothing, True)

            dgv1.DataSource = dt
            dgv1.Columns("IDJMJ").Width = 100
            dgv1.Columns("Naziv jedinične mjere").Width = 868

            dgv1.Columns("IDJMJ").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            dgv1.Columns("Naziv jedinične mjere").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft

            dgv1.ClearSelection()

            If dgv1.RowCount > 1 Then dgv1.FirstDisplayedScrollingRowIndex = dgv1.RowCount - 1

            dt = Nothing
            poruka_radim(True, "", "")
        Catch ex As Exception
            ' As in the other handlers, the True call is repeated here because the one at the end
            ' of the Try is skipped when an earlier step throws.
            poruka_radim(True, "", "")
            XtraMessageBox.Show(ml_string(3303, "GREŠKA PRI PRIKAZU !"), ml_string(5450, "PROMJENE PODATAKA"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
End Class
