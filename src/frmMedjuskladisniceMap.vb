''' <summary>
''' Shows, beside a grid of receipts, the outgoing transfer document behind each receipt, one result
''' row per receipt row, and colours each row by whether the two amounts agree. btnPrikazi_Click
''' walks the receipt grid. For each receipt it finds the receipt's record and then its originating
''' issue record in MedjusklG, for the location chosen on frmRekapitulacijaDokumenata. It totals the
''' issue's items from MedjusklS and binds the result to dgvGlavaIzlaz, after which PofarbajGrid
''' compares amounts row by row. The grids are linked only by row index, which the click and scroll
''' handlers keep aligned.
''' </summary>
Public Class frmMedjuskladisniceMap

  Private Sub btnOdustani_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOdustani.Click
    Me.Close()
  End Sub

    Private Sub btnPrikazi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrikazi.Click
        ' These five column names are also read by PofarbajGrid and built again in the load
        ' handler, so a rename here must be made in both places.
        Dim tbReport = New DataTable
        Dim col0 = New DataColumn("IDIzlaz", GetType(Int64))
        Dim col1 = New DataColumn("BrojIzlaz", GetType(Int64))
        Dim col2 = New DataColumn("DatumIzlaz", GetType(DateTime))
        Dim col3 = New DataColumn("NazivIzlaz", GetType(String))
        Dim col4 = New DataColumn("IznosIzlaz", GetType(Decimal))
        tbReport.Columns.Add(col0)
        tbReport.Columns.Add(col1)
        tbReport.Columns.Add(col2)
        tbReport.Columns.Add(col3)
        tbReport.Columns.Add(col4)
        ' Row i of the receipt grid is paired with row i of this table when colouring and
        ' selecting, so one row is added per receipt.
        Try
            ' Only the first row of each lookup is used, and the location comes from
            ' cboMT.SelectedValue on frmRekapitulacijaDokumenata, so that form must be open with a
            ' location selected.
            For i As Int32 = 0 To dgvGlavaUlaz.RowCount - 1
                'tražimo odredišne ispše
                Dim tbIsp As DataTable = SelectResult("Select * from MedjusklG where Dopremno=" & frmRekapitulacijaDokumenata.cboMT.SelectedValue & " and ID=" & dgvGlavaUlaz.Rows(i).Cells("IDUlaz").Value & " and Ulaz=1", Nothing, True)
                ' The receipt's own record (Ulaz=1) supplies IDOrg, which is the ID of the issue
                ' record (Ulaz=0) looked up next.
                If tbIsp.Rows.Count > 0 Then
                    'tražimo odredišnu izdatnicu
                    Dim tbIzd As DataTable = SelectResult("Select * from MedjusklG where Dopremno=" & frmRekapitulacijaDokumenata.cboMT.SelectedValue & " and ID=" & tbIsp.Rows(0).Item("IDOrg") & " and Ulaz=0", Nothing, True)
                    If tbIzd.Rows.Count > 0 Then


                        Dim tbUkupno As DataTable
                        'tražimo pripadajuće stavke
                        If frmRekapitulacijaDokumenata.rbUgostiteljstvo.Checked Then
                            ' Catering mode values the issue at NC, otherwise at MPC; e.g. items 2
                            ' × 5.00 and 1 × 3.50 give Uk = 13.50. With no items SUM yields NULL,
                            ' which is stored as DBNull and read as 0 by PofarbajGrid.
                            tbUkupno = SelectResult("Select sum(kolicina*NC) as Uk from MedjusklS where IDGlave=" & tbIzd.Rows(0).Item("ID"), Nothing, True)
                        Else
                            tbUkupno = SelectResult("Select sum(kolicina*MPC) as Uk from MedjusklS where IDGlave=" & tbIzd.Rows(0).Item("ID"), Nothing, True)
                        End If

                        'u zavisnosti o tome stanju izdatnice ispisujemo joj stanje
                        If tbIzd.Rows(0).Item("Zakljuceno") = False And tbIzd.Rows(0).Item("Storno") = False Then 'Ako u izdatnice nisu zaključene ispisujemo Otvoreno stanje
                            ' An issue that is neither closed nor reversed is labelled with the
                            ' localized OTVORENO prefix, but its item total is still shown.
                            Dim row = tbReport.NewRow()
                            row("IDIzlaz") = tbIzd.Rows(0).Item("ID")
                            row("BrojIzlaz") = tbIzd.Rows(0).Item("RbMedjuskl")
                            row("DatumIzlaz") = tbIzd.Rows(0).Item("Datum")
                            row("NazivIzlaz") = MLString.ml_string(4587, "OTVORENO") & "-" & frmRekapitulacijaDokumenata.cboMT.Text & " ( " & tbIzd.Rows(0).Item("Napomena") & " )"
                            row("IznosIzlaz") = tbUkupno.Rows(0).Item("Uk")
                            tbReport.Rows.Add(row)

                            'ispisujemo izdatnice koje su kalkulirane ali nisu storno
                        ElseIf tbIzd.Rows(0).Item("Zakljuceno") = True And tbIzd.Rows(0).Item("Storno") = False Then
                            ' A closed, non-reversed issue shows the plain location and note with
                            ' its item total.
                            Dim row = tbReport.NewRow()
                            row("IDIzlaz") = tbIzd.Rows(0).Item("ID")
                            row("BrojIzlaz") = tbIzd.Rows(0).Item("RbMedjuskl")
                            row("DatumIzlaz") = tbIzd.Rows(0).Item("Datum")
                            row("NazivIzlaz") = frmRekapitulacijaDokumenata.cboMT.Text & " ( " & tbIzd.Rows(0).Item("Napomena") & " )"
                            row("IznosIzlaz") = tbUkupno.Rows(0).Item("Uk")
                            tbReport.Rows.Add(row)

                            'ukoliko je izdatnica kalkulirana i storno tada je ispis iste, ali sa nepostojanom vrijednosti i prefiksom storno (vrijednosti ustvari su "0")
                        ElseIf tbIzd.Rows(0).Item("Zakljuceno") = True And tbIzd.Rows(0).Item("Storno") = True Then
                            ' A reversed issue keeps its ID, number and date, but its amount is
                            ' forced to 0, so it only matches a receipt of 0.
                            Dim row = tbReport.NewRow()
                            row("IDIzlaz") = tbIzd.Rows(0).Item("ID")
                            row("BrojIzlaz") = tbIzd.Rows(0).Item("RbMedjuskl")
                            row("DatumIzlaz") = tbIzd.Rows(0).Item("Datum")
                            row("NazivIzlaz") = MLString.ml_string(3335, "STORNO") & "-" & frmRekapitulacijaDokumenata.cboMT.Text & " ( " & tbIzd.Rows(0).Item("Napomena") & " )"
                            row("IznosIzlaz") = 0
                            tbReport.Rows.Add(row)


                        End If
                    Else
                        ' Placeholder for a receipt whose IDOrg finds no issue. Its zero number
                        ' and 1900-01-01 date are the markers PofarbajGrid tests for.
                        Dim row = tbReport.NewRow()
                        row("IDIzlaz") = 0
                        row("BrojIzlaz") = 0
                        row("DatumIzlaz") = "1900-01-01"
                        row("NazivIzlaz") = ""
                        row("IznosIzlaz") = 0
                        tbReport.Rows.Add(row)
                    End If
                Else
                    ' The same placeholder is used when the receipt has no record of its own at
                    ' this location.
                    Dim row = tbReport.NewRow()
                    row("IDIzlaz") = 0
                    row("BrojIzlaz") = 0
                    row("DatumIzlaz") = "1900-01-01"
                    row("NazivIzlaz") = ""
                    row("IznosIzlaz") = 0
                    tbReport.Rows.Add(row)
                End If
            Next

            ' Binding replaces any earlier result. Both selections are cleared so that neither
            ' grid shows a default selected row without its partner.
            dgvGlavaIzlaz.DataSource = tbReport
            dgvGlavaUlaz.ClearSelection()
            dgvGlavaIzlaz.ClearSelection()

            ' Colouring must follow the binding, because it writes to the rows the binding has
            ' just created.
            PofarbajGrid()
        Catch ex As Exception
            DevExpress.XtraEditors.XtraMessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Colours each result row against the receipt at the same index: green when the amounts are
    ''' equal, pink when an issue exists but differs, and pale yellow when no issue was found and
    ''' the receipt is non-zero.
    ''' </summary>
    Private Sub PofarbajGrid()
        Dim decICU As Decimal = 0 'ulazne vrijednost
        Dim decICI As Decimal = 0 'Izlazne vrijednost
        Try
            ' Bounded by the shorter grid so that index i exists in both.
            For i As Integer = 0 To Math.Min(dgvGlavaUlaz.RowCount, dgvGlavaIzlaz.RowCount) - 1
                decICU = dgvGlavaUlaz.Rows(i).Cells("IznosUlaz").Value
                ' A DBNull total (an issue with no items) counts as 0 here.
                decICI = If(IsDBNull(dgvGlavaIzlaz.Rows(i).Cells("IznosIzlaz").Value), 0D, dgvGlavaIzlaz.Rows(i).Cells("IznosIzlaz").Value)
                'Ako se ulazna vrijednost jednaka izlaznoj bojimo u zeleno
                If decICU = decICI Then
                    dgvGlavaIzlaz.Rows(i).DefaultCellStyle.BackColor = Color.GreenYellow
                Else
                    'Ako dokument ima odredišnu izdatnicu, a vrijednosti se razlikuju, bojimo ga na crveno
                    If decICU <> decICI And dgvGlavaIzlaz.Rows(i).Cells("BrojIzlaz").Value <> "0" And dgvGlavaIzlaz.Rows(i).Cells("DatumIzlaz").Value <> "01.01.1900" Then
                        dgvGlavaIzlaz.Rows(i).DefaultCellStyle.BackColor = Color.LightPink
                    Else
                        ' For example, a receipt of 120.00 with no issue found, so the placeholder
                        ' amount is 0, gives the pale yellow colour.
                        If dgvGlavaIzlaz.Rows(i).Cells("BrojIzlaz").Value = "0" And dgvGlavaIzlaz.Rows(i).Cells("DatumIzlaz").Value = "01.01.1900" And decICU <> decICI Then
                            dgvGlavaIzlaz.Rows(i).DefaultCellStyle.BackColor = Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
                        End If
                    End If

                End If

            Next
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Mirrors the receipt grid's selection onto the result grid by index, relying on both grids
    ''' having the same row order.
    ''' </summary>
    Private Sub dgvGlavaUlaz_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvGlavaUlaz.Click
        Try
            For i As Integer = 0 To dgvGlavaUlaz.Rows.Count - 1
                If dgvGlavaUlaz.Rows(i).Selected = True And dgvGlavaIzlaz.RowCount > 0 Then
                    dgvGlavaIzlaz.Rows(i).Selected = True
                End If
            Next
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Clamped to the result grid's last index, since the receipt grid may have more rows than the
    ''' result grid.
    ''' </summary>
    Private Sub dgvGlavaUlaz_Scroll(ByVal sender As Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles dgvGlavaUlaz.Scroll
        If dgvGlavaUlaz.RowCount > 1 And dgvGlavaIzlaz.RowCount > 1 Then
            dgvGlavaIzlaz.FirstDisplayedScrollingRowIndex = Math.Min(dgvGlavaUlaz.FirstDisplayedScrollingRowIndex, dgvGlavaIzlaz.RowCount - 1)
        End If
    End Sub

    ''' <summary>
    ''' Copies the index unclamped into the receipt grid. Both handlers require more than one row in
    ''' each grid.
    ''' </summary>
    Private Sub dgvGlavaIzlaz_Scroll(ByVal sender As Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles dgvGlavaIzlaz.Scroll
        If dgvGlavaUlaz.RowCount > 1 And dgvGlavaIzlaz.RowCount > 1 Then
            dgvGlavaUlaz.FirstDisplayedScrollingRowIndex = dgvGlavaIzlaz.FirstDisplayedScrollingRowIndex
        End If
    End Sub

    ''' <summary>
    ''' Binds an empty table with the same columns, so the result grid shows its layout before the
    ''' first search.
    ''' </summary>
    Private Sub frmMedjuskladisniceMap_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Dim tbReport = New DataTable
            Dim col0 = New DataColumn("IDIzlaz", GetType(Int64))
            Dim col1 = New DataColumn("BrojIzlaz", GetType(Int64))
            Dim col2 = New DataColumn("DatumIzlaz", GetType(DateTime))
            Dim col3 = New DataColumn("NazivIzlaz", GetType(String))
            Dim col4 = New DataColumn("IznosIzlaz", GetType(Decimal))
            tbReport.Columns.Add(col0)
            tbReport.Columns.Add(col1)
            tbReport.Columns.Add(col2)
            tbReport.Columns.Add(col3)
            tbReport.Columns.Add(col4)
            dgvGlavaIzlaz.DataSource = tbReport
        Catch ex As Exception

        End Try
    End Sub

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        BackColor = postavi_boje(Me)
        ' Localizer.Active is a shared setting, so this replaces the texts of DevExpress editors
        ' and message boxes across the whole application, not just on this form.
        Dim loc As DevExpress.XtraEditors.Controls.Localizer = New MsgBoxLocalizer()
        DevExpress.XtraEditors.Controls.Localizer.Active = loc

  End Sub

End Class
