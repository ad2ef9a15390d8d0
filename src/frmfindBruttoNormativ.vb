' Shows a modal dialog that turns an item's netto normative quantity into a brutto one by adding
' the loss percentages the user checks. FindBruttoNormativ puts the netto value in both labels,
' loads every loss type with this item's percentage (0 where none is stored) into the grid, and
' then waits in ShowDialog. Each grid click toggles a check mark and recomputes the brutto label
' from all checked rows. The caller gets the brutto value only if btnOdaberi closes the form;
' otherwise it gets the netto value.
Imports SmartOffice.modSmartOffice

Public Class frmfindBruttoNormativ
    Private mbCancel As Boolean

    Public Function FindBruttoNormativ(ByVal IDArtikla, ByVal NettoNormativ) As Decimal


        Try

            lblNettoNormativ.Text = Format(NettoNormativ, "#,##0.00000")
            lblBruttoNormativ.Text = Format(NettoNormativ, "#,##0.00000")

            dgvBruttoNormativ.DataSource = SelectResult("select Kalo_Vrste.IDKala, Kalo_Vrste.NazivKala,isnull(Art.Postotak,0) Postotak" & _
                                                      " from Kalo_Vrste LEFT JOIN (select Kalo_Artikli.IDArtikla, Kalo_Artikli.IDKala, Kalo_Artikli.Postotak " & _
                                                      "from Kalo_Artikli where KAlo_Artikli.IDArtikla=" & CLng(IDArtikla) & ") Art " & _
                                                      "on kalo_vrste.idKala=Art.IDKala ", , True)

            ' Preset to cancel, so that closing the window any way other than btnOdaberi returns
            ' the netto value.
            mbCancel = True
            Me.ShowDialog()

        Catch ex As Exception
        End Try

        If mbCancel = False Then
            FindBruttoNormativ = CDbl(lblBruttoNormativ.Text)
        Else
            FindBruttoNormativ = CDbl(lblNettoNormativ.Text)
        End If

    End Function

    Private Sub btnOdaberi_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnOdaberi.Click
        mbCancel = False
        Me.Close()
    End Sub

    Private Sub btnOdustani_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnOdustani.Click
        mbCancel = True
        Me.Close()
    End Sub

    Private Sub frmBruttoNormativ_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    Private Sub dgvBruttoNormativ_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvBruttoNormativ.CellContentClick

    End Sub

    Private Sub dgvBruttoNormativ_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvBruttoNormativ.Click
        Dim Rbrut As Single
        ' A click in column 0 flips the Chk cell of the first selected row between 0 and 1.
        If dgvBruttoNormativ.CurrentCellAddress.X = 0 Then
            If dgvBruttoNormativ.SelectedRows(0).Cells("Chk").Value = 0 Then
                dgvBruttoNormativ.SelectedRows(0).Cells("Chk").Value = 1
            Else
                dgvBruttoNormativ.SelectedRows(0).Cells("Chk").Value = 0
            End If
        End If

        Rbrut = 0
        For i As Integer = 0 To dgvBruttoNormativ.RowCount - 1

            If dgvBruttoNormativ.Rows(i).Cells("Chk").Value = 1 Then
                ' Each checked row with percentage p adds N*100/(100-p) - N, always taken on the
                ' netto value alone, so losses do not compound: N = 1 with 20% and 10% gives 0.25
                ' + 0.11111, brutto 1.36111.
                Rbrut = Rbrut + ((CDbl(lblNettoNormativ.Text) * 100) / (100 - dgvBruttoNormativ.Rows(i).Cells("Postotak").Value) - CDbl(lblNettoNormativ.Text))
            End If
        Next
        lblBruttoNormativ.Text = Format(lblNettoNormativ.Text + Rbrut, "#,##0.00000")

    End Sub

    Public Sub New()

        ' This call is required by the  Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.BackColor = postavi_boje(Me)
        DevExpress.XtraEditors.Controls.Localizer.Active = New MsgBoxLocalizer
    End Sub
End Class
