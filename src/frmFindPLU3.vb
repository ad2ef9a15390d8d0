''' <summary>
''' A modal picker for articles belonging to one partner. FindPLU stores the partner id, fills the
''' grid with Artikli rows mapped to that partner in Artikli_DobavljaciMAP whose Naziv contains the
''' search text, then shows the form as a dialog. Every text change re-runs the same query. Each
''' key, button or double-click that closes the form sets mbCancel first. After the dialog closes,
''' FindPLU returns the selected row as "ID,id_artikladob", or "0" when cancelled or when no row is
''' selected.
''' </summary>
Public Class frmFindPLU3
    ''' <summary>
    ''' Partner filter for both queries. It is set only in FindPLU, so any text change before that
    ''' call queries with 0.
    ''' </summary>
    Private mPartnerID As Long = 0
    Dim mbCancel As Boolean

    
    Private Sub txtInput_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtInput.GotFocus

    End Sub

    Private Sub txtInput_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtInput.KeyDown

        ' Up or Down moves focus to the grid, so results can be browsed without reaching for the
        ' mouse.
        If e.KeyCode = Keys.Up Or e.KeyCode = Keys.Down Then
            Artikli1DataGridView.Select()
        ElseIf e.KeyCode = Keys.Escape Then
            mbCancel = True
            Me.Close()
        ElseIf e.KeyCode = Keys.Enter Then
            mbCancel = False
            Me.Close()
        End If
    End Sub

    Private Sub txtInput_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtInput.LostFocus

    End Sub

    Private Sub txtInput_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtInput.TextChanged
        Dim dtb As DataTable = Nothing
        ' Doubling quotes keeps the pattern inside its string literal. For example, typing o'b
        ' produces like '%o''b%'.
        dtb = SelectResult(" Select art.ID,artm.id_artikladob,art.Naziv,artm.naziv_artikladob " & _
                                     "from Artikli art inner join Artikli_DobavljaciMAP artm on " & _
                                     "artm.idartikla=art.ID where artm.iddobavljac = " & mPartnerID & _
                                     " and (art.Naziv like '%" & txtInput.Text.Replace("'", "''") & "%') order by art.Naziv", Nothing, True)
        Artikli1DataGridView.DataSource = dtb
    End Sub
    
    Private Sub Artikli1DataGridView_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Artikli1DataGridView.DoubleClick
        mbCancel = False
        Me.Close()
    End Sub

    Private Sub Artikli1DataGridView_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Artikli1DataGridView.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Suppressing the key stops the grid's own Enter handling from moving to the next row,
            ' so the row the user chose is the one returned.
            e.SuppressKeyPress = True
            mbCancel = False
            Me.Close()
        ElseIf e.KeyCode = Keys.Escape Then
            mbCancel = True
            Me.Close()
        ElseIf e.KeyCode = Keys.F5 Then
            txtInput.Select()
        End If
    End Sub

    Private Sub frmFind_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            mbCancel = True
            Me.Close()
        ElseIf e.KeyCode = Keys.F5 Then
            txtInput.Select()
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

    
    Public Function FindPLU(ByVal PartnerID As Long) As String
        mPartnerID = PartnerID
        Dim dtb As DataTable

        dtb = Nothing
        dtb = SelectResult(" Select art.ID,artm.id_artikladob,art.Naziv,artm.naziv_artikladob " & _
                                     "from Artikli art inner join Artikli_DobavljaciMAP artm on " & _
                                     "artm.idartikla=art.ID where artm.iddobavljac = " & mPartnerID & _
                                     " and (art.Naziv like '%" & txtInput.Text.Replace("'", "''") & "%') order by art.Naziv", Nothing, True)
        Artikli1DataGridView.DataSource = dtb


        ' Default to cancelled, so closing the window by any path that does not set the flag still
        ' returns "0".
        mbCancel = True
        Try
            Me.ShowDialog()
        Catch ex As Exception

        End Try

        ' Both conditions are needed: an empty result leaves no selected row even after Enter.
        If Not mbCancel AndAlso Artikli1DataGridView.SelectedRows.Count > 0 Then
            ' For example, ID 12 and id_artikladob A7 give "12,A7".
            FindPLU = Artikli1DataGridView.SelectedRows(0).Cells("ID").Value & "," & Artikli1DataGridView.SelectedRows(0).Cells("id_artikladob").Value
        Else
            FindPLU = "0"
        End If

        Me.Close()
    End Function
    Public Sub New()
        InitializeComponent()

        Me.BackColor = postavi_boje(Me)
        DevExpress.XtraEditors.Controls.Localizer.Active = New MsgBoxLocalizer
    End Sub

End Class
