''' <summary>
''' Lets the user pick a gastro-item option group in a modal dialog and returns that group's
''' IDGrupe, or 0 if cancelled. OpcijeGastroArtikala fills the group grid from GrupeGastroArtikala,
''' sets mbCancel to True and shows the form modally, then reads the selected row once the form
''' closes. While the form is open, clicking a group loads that group's rows into the options grid.
''' Enter in the group grid or the select button clear mbCancel before closing, while Escape or the
''' cancel button set it.
''' </summary>
Public Class frmOpcijeOdabir

    'we use this variable to remember if the user cancelled or not.
    Private mbCancel As Boolean

    Private Sub dgvGrupe_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dgvGrupe.KeyDown
        If (e.KeyCode = Keys.Enter) Then
            ' Suppressing the key stops the grid from moving the selection down a row, so the row
            ' read back is the one the user saw highlighted.
            e.SuppressKeyPress = True
            mbCancel = False
            Me.Close()
        ElseIf (e.KeyCode = Keys.Escape) Then
            mbCancel = True
            Me.Close()
        End If
    End Sub

    Private Sub frmOpcijeOdabir_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            mbCancel = True
            Me.Close()
        End If
    End Sub

    Private Sub btnOdaberi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOdaberi.Click
        mbCancel = False
        Me.Close()
    End Sub

    Private Sub btnOdustani_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOdustani.Click
        mbCancel = True
        Me.Close()
    End Sub

    Private Sub dgvGrupe_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dgvGrupe.Click
        Try
            ' With no selected row, Item(0) throws and the catch shows the error message instead.
            Dim iIDGrupe As Integer = CInt(dgvGrupe.SelectedRows.Item(0).Cells("IDGrupe").Value)
            ' The ID has already passed through CInt, so only a numeric literal is concatenated
            ' into the query.
            Dim sUpit_Grupe As String = "Select * from OpcijeArtiklaGastro where IDGrupe = " & _
                                            CStr(iIDGrupe) & " order by IDGrupe, IDOpcije "
            Dim dt As DataTable = SelectResult(sUpit_Grupe, Nothing, True)
            dgvOpcije.DataSource = dt

        Catch ex As Exception
            DevExpress.XtraEditors.XtraMessageBox.Show(MLString.ml_string(4714, "Greška pri učitavanju opcija gastro artikala."), _
                                MLString.ml_string(4715, "Odabir opcija gastro artikala"), _
                                MessageBoxButtons.OK, _
                                MessageBoxIcon.Error)
        End Try
    End Sub

    Public Function OpcijeGastroArtikala() As Integer
        Try
            Dim dt As DataTable = SelectResult("Select * from GrupeGastroArtikala order by IDGrupe ", Nothing, True)

            dgvGrupe.DataSource = dt

        Catch ex As Exception
            DevExpress.XtraEditors.XtraMessageBox.Show(MLString.ml_string(4716, "Greška pri učitavanju grupa opcija gastro artikala."), _
                                MLString.ml_string(4715, "Odabir opcija gastro artikala"), _
                                MessageBoxButtons.OK, _
                                MessageBoxIcon.Error)
        End Try

        Try
            ' Blocks until the form closes; only a choice clears mbCancel, any other close keeps it set.
            mbCancel = True
            Me.ShowDialog()

        Catch ex As Exception

        End Try

        If Not mbCancel Then
            If dgvGrupe.Rows.Count <> 0 Then
                ' If the selected row's IDGrupe is 12, the function returns 12.
                OpcijeGastroArtikala = CInt(dgvGrupe.SelectedRows.Item(0).Cells("IDGrupe").Value)
            Else
                ' Leaving here returns the Integer default, 0, the same value as a cancel.
                Exit Function
            End If
        Else
            OpcijeGastroArtikala = 0
        End If

        Me.Close()

    End Function

    Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        Me.BackColor = postavi_boje(Me)
        ' Localizer.Active is shared, so this applies to every DevExpress editor in the
        ' application, not just this form.
        DevExpress.XtraEditors.Controls.Localizer.Active = New MsgBoxLocalizer()
    End Sub
End Class
