''' <summary>
''' Picks the closed quotes (PonudaG) of a partner to copy into an invoice. FindPonuda returns the
''' ticked quote IDs joined by commas, for example "12,15", or "" when cancelled or nothing is
''' ticked.
''' </summary>
Public Class frm_find_ponuda

    Private mbCancel As Boolean

    Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        Me.BackColor = mod_style.postavi_boje(Me)
        DevExpress.XtraEditors.Controls.Localizer.Active = New MsgBoxLocalizer
    End Sub

    Public Function FindPonuda(ByVal IDPartner As Long) As String
        Dim cmd As New SqlClient.SqlCommand("Select PonudaG.ID, CONVERT(varchar, PonudaG.Broj) + '/' + CONVERT(varchar, PonudaG.Godina) as Broj, PonudaG.Datum, MT.NazivMT, PonudaG.Napomena " &
                                            "from PonudaG left join MT on PonudaG.MT=MT.MT " &
                                            "where PonudaG.PartnerID=@IDPartner and PonudaG.Zakljuceno=1 and PonudaG.Storno=0 order by PonudaG.Datum DESC", myConnection)
        cmd.Parameters.AddWithValue("@IDPartner", IDPartner)
        Dim dt As New DataTable
        dt.Load(cmd.ExecuteReader())
        dgv.DataSource = dt
        dgv.ClearSelection()

        ' Only the choose buttons clear it, so closing the dialog any other way counts as a cancel.
        mbCancel = True
        Try
            Me.ShowDialog()
        Catch ex As Exception
        End Try
        If mbCancel Then Return ""

        Dim rst As String = ""
        For i As Integer = 0 To dgv.RowCount - 1
            If dgv.Rows(i).Cells("Odabir").Value = True Then
                rst = rst & "," & dgv.Rows(i).Cells("ID").Value
            End If
        Next
        ' Mid drops the leading comma, so ",12,15" becomes "12,15".
        Return Mid(rst, 2)
    End Function

    Private Sub dgv_DataBindingComplete(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewBindingCompleteEventArgs) Handles dgv.DataBindingComplete
        If dgv.Columns.Contains("ID") Then dgv.Columns("ID").Visible = False
        If dgv.Columns.Contains("Datum") Then dgv.Columns("Datum").DefaultCellStyle.Format = "dd.MM.yyyy"
        If dgv.Columns.Contains("Napomena") Then dgv.Columns("Napomena").AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
    End Sub

    Private Sub dgv_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgv.Click
        ' The grid is read-only, so a click toggles the tick of the selected row.
        If dgv.RowCount > 0 AndAlso dgv.SelectedRows.Count > 0 Then
            dgv.SelectedRows(0).Cells("Odabir").Value = Not (dgv.SelectedRows(0).Cells("Odabir").Value = True)
        End If
    End Sub

    Private Sub dgv_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dgv.KeyDown
        If e.KeyCode = Keys.Enter Then
            e.SuppressKeyPress = True
            mbCancel = False
            Me.Close()
        End If
    End Sub

    Private Sub frm_find_ponuda_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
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

End Class
