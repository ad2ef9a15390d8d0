' Clears a partly entered item line or closes the form, and maps keys to actions: Escape resets
' the entry fields or closes, F5 unlocks the amount field, and F2 runs the discount-on-discount
' button handler.
Imports System
Imports System.Drawing.Bitmap
Imports DevExpress.XtraEditors
Partial Public Class frmPrimkaUGO_DEV
    Inherits DevExpress.XtraEditors.XtraForm

    Private Sub btnOdustani_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOdustani.Click
        Me.Close()
    End Sub

    Private Sub frmPrimkaUGO_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            ' Escape acts in two steps: with an EAN typed it only resets the entry, and it closes
            ' the form only once the EAN box is empty.
            If txtEAN.Text <> "" Then
                txtEAN.Clear()
                nudKolicina.Value = 0
                nudCijena.Value = 0
                nudKolicinaJMJ.Value = 0
                nudCijenaJMJ.Value = 0
                nudUdioJMJ.Value = 1
                nudRabat.Value = 0
                nudIznos.Value = 0
                nudPDV.Value = 0
                lblNazivArtikla.Text = Nothing
                ' Suggests the next row number, e.g. 3 grid rows gives 4.
                nudRB.Value = dgvPrimkaUGO.RowCount + 1
                nudIDArtikla.Value = 0
                dgvPrimkaUGO.CurrentCell = Nothing
                txtEAN.Select()
            ElseIf txtEAN.Text = "" Then
                Me.Close()
            End If
        ElseIf e.KeyCode = Keys.F5 Then
            nudIznos.Enabled = True
            nudIznos.Focus()
        ElseIf e.KeyCode = Keys.F2 Then
            ' Reuses the button's click handler, passing the key event as its arguments.
            btnRabatNaRabat_Click(sender, e)
        End If
    End Sub

End Class
