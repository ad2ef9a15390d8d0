' Grid form for incoming data: pressing F3 passes the selected row's Naziv, ID and VrstaSkladista
' cells to PrikazDokumenta, F2 calls AktivirajDokumente, and the cancel button closes the form.
Partial Public Class frmPristigliPodaci
    Inherits DevExpress.XtraEditors.XtraForm

    Public Sub New()
        InitializeComponent()
        Me.BackColor = mod_style.postavi_boje(Me)
        ' Localizer.Active is shared, so this replaces the localizer for every DevExpress editor,
        ' not only this form.
        DevExpress.XtraEditors.Controls.Localizer.Active = New MsgBoxLocalizer()
    End Sub

    Private Sub btnOdustani_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOdustani.Click
        Me.Close()
    End Sub

    Private Sub dgvPristigliPodaci_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dgvPristigliPodaci.KeyDown
        ' With an empty grid, neither F3 nor F2 does anything.
        If dgvPristigliPodaci.RowCount = 0 Then Exit Sub
        If e.KeyCode = Windows.Forms.Keys.F3 Then
            Try
                ' The empty Catch ignores any error from reading the row, converting the cells or
                ' showing the document.
                PrikazDokumenta(CStr(dgvPristigliPodaci.SelectedRows(0).Cells("Naziv").Value), CLng(dgvPristigliPodaci.SelectedRows(0).Cells("ID").Value), CStr(dgvPristigliPodaci.SelectedRows(0).Cells("VrstaSkladista").Value))
            Catch ex As Exception
            End Try
        End If
        If e.KeyCode = Keys.F2 Then
            AktivirajDokumente()
        End If
    End Sub

End Class
