''' <summary>
''' Dialog that lists packaging articles so the user can enter incoming and outgoing quantities,
''' then returns only the rows with a nonzero quantity. odabir_ambalaze fills the grid from a query
''' that joins articles flagged as packaging with any inventory quantities already stored for one
''' document. It then shows the form modally and reads the grid back once the form closes. The OK
''' and cancel buttons only set _cancel and close the form, and the function checks that flag after
''' ShowDialog returns to choose between building a table and returning Nothing.
''' </summary>
Public Class frm_odabir_ambalaze
    ''' <summary>
    ''' Set to True before the dialog is shown and to False only by the OK button, so closing the
    ''' window any other way counts as cancel.
    ''' </summary>
    Private _cancel As Boolean

    Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        Me.BackColor = postavi_boje(Me)
        ' Localizer.Active is a shared setting, so this assignment changes the localizer for
        ' DevExpress editors across the application, not only on this form.
        DevExpress.XtraEditors.Controls.Localizer.Active = New MsgBoxLocalizer
    End Sub

    ''' <summary>
    ''' The left join lists every packaging article even when it has no inventory row for this
    ''' document; isnull turns the missing quantities into 0. With the -1 defaults, only inventory
    ''' rows stored under -1 would match.
    ''' </summary>
    Public Function odabir_ambalaze(Optional vrsta_dokumenta As Integer = -1, Optional vrsta_artikla As Integer = -1, Optional id_dokumenta As Long = -1) As DataTable
        ' Clearing the grid first lets the same form instance be reused without piling up rows
        ' from earlier calls.
        dg.Rows.Clear()
        Dim amb As DataTable = SelectResult("	select art.id, art.naziv, isnull(ulaz,0) ulaz, isnull(izlaz,0) izlaz, art.pdv_id, art.pdv_stopa from " & _
                                            "(select artikli.id, artikli.naziv, porez pdv_id, stopa pdv_stopa from artikli inner join porezipdv on artikli.porez=porezipdv.id " & _
                                            "inner join Artikli_Dodatno on artikli.id=Artikli_Dodatno.IDArtikla where Artikli_Dodatno.Ambalaza =1) art Left Join " & _
                                            "(select id_artikla, ulaz, izlaz from ambalaza_inventar where vrsta_dokumenta = " & vrsta_dokumenta & " and id_dokumenta = " & id_dokumenta & ") amb on art.ID = amb.id_artikla order by Naziv", Nothing, True)
        ' The array order must follow the grid's column order: id, naziv, ulaz, izlaz, pdv_id,
        ' pdv_stopa. The same array is refilled for each row before it is added.
        Dim nov_red(6) As Object
        For i As Integer = 0 To amb.Rows.Count - 1
            nov_red(0) = amb.Rows(i)("id")
            nov_red(1) = amb.Rows(i)("naziv")
            nov_red(2) = amb.Rows(i)("ulaz")
            nov_red(3) = amb.Rows(i)("izlaz")
            nov_red(4) = amb.Rows(i)("pdv_id")
            nov_red(5) = amb.Rows(i)("pdv_stopa")
            dg.Rows.Add(nov_red)
        Next
        ' N0 shows quantities with no decimals and with group separators.
        dg.Columns("ulaz").DefaultCellStyle.Format = "N0"
        dg.Columns("izlaz").DefaultCellStyle.Format = "N0"
        dg.Columns("ulaz").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dg.Columns("izlaz").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        dg.ClearSelection()
        _cancel = True
        ' ShowDialog blocks until the form closes, so the code below sees the user's edits.
        Me.ShowDialog()
        ' The result table has the same column names as the query, with fixed types. Grid values
        ' are converted to these types when they are assigned.
        Dim odabrano_dt As New DataTable, columnID As New DataColumn("id", GetType(Long)), columnNaziv As New DataColumn("naziv", GetType(String)), _
              columnUlaz As New DataColumn("ulaz", GetType(Decimal)), columnIzlaz As New DataColumn("izlaz", GetType(Decimal)), _
              columnPDVID As New DataColumn("pdv_id", GetType(Integer)), columnPDV As New DataColumn("pdv_stopa", GetType(Decimal)), novired As DataRow
        odabrano_dt.Columns.Add(columnID)
        odabrano_dt.Columns.Add(columnNaziv)
        odabrano_dt.Columns.Add(columnUlaz)
        odabrano_dt.Columns.Add(columnIzlaz)
        odabrano_dt.Columns.Add(columnPDVID)
        odabrano_dt.Columns.Add(columnPDV)
        If Not _cancel Then
            Try
                For i As Integer = 0 To dg.RowCount - 1
                    ' Empty quantity cells are written back as 0, so the comparison below never
                    ' meets DBNull.
                    If IsDBNull(dg.Rows(i).Cells("ulaz").Value) Then dg.Rows(i).Cells("ulaz").Value = 0
                    If IsDBNull(dg.Rows(i).Cells("izlaz").Value) Then dg.Rows(i).Cells("izlaz").Value = 0
                    ' A row is kept when either quantity is nonzero. For example, ulaz 0 with
                    ' izlaz 5 is returned, while 0 with 0 is dropped.
                    If dg.Rows(i).Cells("ulaz").Value <> 0 Or dg.Rows(i).Cells("izlaz").Value <> 0 Then
                        novired = odabrano_dt.NewRow()
                        novired("id") = dg.Rows(i).Cells("id").Value
                        novired("naziv") = dg.Rows(i).Cells("naziv").Value
                        novired("ulaz") = dg.Rows(i).Cells("ulaz").Value
                        novired("izlaz") = dg.Rows(i).Cells("izlaz").Value
                        novired("pdv_id") = dg.Rows(i).Cells("pdv_id").Value
                        novired("pdv_stopa") = dg.Rows(i).Cells("pdv_stopa").Value
                        odabrano_dt.Rows.Add(novired)
                    End If
                Next
                Return odabrano_dt
            Catch ex As Exception
                moj_msgbox(ml_string(3435, "Greška !!!") & vbCrLf & ex.Message, "UUUps", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
                Return Nothing
            End Try
        Else
            Return Nothing
        End If
    End Function

    Private Sub frm_odabir_ambalaze_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
    End Sub

    Private Sub btnOdustani_Click(sender As System.Object, e As System.EventArgs) Handles btnOdustani.Click
        _cancel = True
        Me.Close()
    End Sub

    Private Sub btnOK_Click(sender As System.Object, e As System.EventArgs) Handles btnOK.Click
        _cancel = False
        Me.Close()
    End Sub

    Private Sub dg_CellContentClick(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dg.CellContentClick

    End Sub

    Private Sub dg_CellEndEdit(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dg.CellEndEdit
        ' The whole column of the edited cell is right-aligned, not just that one cell.
        dg.Columns(e.ColumnIndex).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
    End Sub
End Class
