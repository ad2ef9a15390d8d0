' Lets the user find articles on the daily offer by name, tick one or more of them in a grid, and
' get their IDs back as one comma-separated string. A caller creates the form and calls FindPLU,
' which fills the grid, shows the form modally and reads the OdabirPLU check cells once it closes.
' Each edit of the search box reruns the query and reapplies the column layout. Keys typed while
' the grid has focus are added to the search box, so the grid filters without moving focus. Every
' close path sets mbCancel first, and FindPLU reads it to tell a confirmed choice from a cancelled
' one.
Imports System
Imports System.Data 
Imports ADODB
Imports System.Data.OracleClient
Imports System.Data.SqlClient

Public Class frmFindPLU2
    ''' <summary>
    ''' True means the dialog was cancelled. The key handlers and buttons set it just before
    ''' closing, and FindPLU reads it after ShowDialog returns.
    ''' </summary>
    Dim mbCancel As Boolean
    Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.BackColor = postavi_boje(Me)

        ' Installs a new MsgBoxLocalizer as the active localizer each time the form is built.
        DevExpress.XtraEditors.Controls.Localizer.Active = New MsgBoxLocalizer()
    End Sub
    Private Sub txtInput_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtInput.GotFocus

    End Sub

    Private Sub txtInput_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtInput.KeyDown
        ' Up and Down move focus into the grid, so the arrow keys move through rows instead of the
        ' caret.
        If e.KeyCode = Keys.Up Or e.KeyCode = Keys.Down Then
            Artikli1DataGridView.Select()
            Exit Sub
        End If
        If e.KeyCode = Keys.Escape Then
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
        Dim MyDB As String
        ' Doubling single quotes keeps a typed apostrophe inside the LIKE literal. Unlike the
        ' first load in FindPLU, this query also requires Aktivan = 1 and sets no sort order.
        MyDB = "Select ID,Naziv from Artikli inner join Artikli_Dodatno on Artikli.ID = Artikli_Dodatno.IDArtikla where (Naziv like '%" & Replace(txtInput.Text, "'", "''") & "%') and Artikli.Aktivan = 1 and Artikli_Dodatno.DnevnaPonuda = 1 "
        Artikli1DataGridView.DataSource = SelectResult(MyDB, Nothing, True)
        Call Grid()
    End Sub

    Private Sub Artikli1DataGridView_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Artikli1DataGridView.Click
        ' HitTest gives RowIndex -1 for a click outside the rows, such as on a header, and then
        ' nothing is toggled. Only the first selected row's check cell flips.
        If Artikli1DataGridView.RowCount > 0 AndAlso Artikli1DataGridView.HitTest(Artikli1DataGridView.PointToClient(Control.MousePosition).X, Artikli1DataGridView.PointToClient(Control.MousePosition).Y).RowIndex >= 0 Then
            If Artikli1DataGridView.SelectedRows(0).Cells("OdabirPLU").Value = True Then
                Artikli1DataGridView.SelectedRows(0).Cells("OdabirPLU").Value = False
            Else
                Artikli1DataGridView.SelectedRows(0).Cells("OdabirPLU").Value = True
            End If

        End If
    End Sub

    Private Sub Artikli1DataGridView_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Artikli1DataGridView.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Suppressing the key stops the grid from moving to the next row before the form
            ' closes.
            e.SuppressKeyPress = True
            mbCancel = False
            Me.Close()
            Exit Sub
        End If
        If e.KeyCode = Keys.Escape Then
            mbCancel = True
            Me.Close()
            Exit Sub
        End If
        If e.KeyCode = Keys.F5 Then
            txtInput.Select()
            Exit Sub
        End If
        ' Navigation, modifier, Tab and F-keys end here so that they are never appended to the
        ' search text.
        If e.KeyCode = Keys.Left Or _
        e.KeyCode = Keys.Up Or _
        e.KeyCode = Keys.Right Or _
        e.KeyCode = Keys.Down Or _
        e.KeyCode = Keys.F10 Or _
        e.KeyCode = Keys.CapsLock Or _
        e.KeyCode = Keys.ShiftKey Or _
        e.KeyCode = Keys.ControlKey Or _
        e.KeyCode = Keys.Home Or _
        e.KeyCode = Keys.End Or _
        e.KeyCode = Keys.F1 Or _
        e.KeyCode = Keys.F2 Or _
        e.KeyCode = Keys.F3 Or _
        e.KeyCode = Keys.F4 Or _
        e.KeyCode = Keys.Tab Then Exit Sub

        If e.KeyCode = Keys.Back Or e.KeyCode = Keys.Delete Then
            ' Len is used as a condition, so an empty search box is left alone. Otherwise the last
            ' character is removed, which reruns the query through TextChanged.
            If Len(txtInput.Text) Then txtInput.Text = Mid$(txtInput.Text, 1, Len(txtInput.Text) - 1)
            Exit Sub
        End If

        ' These punctuation keys add the letters Č, Š, Đ, Ž and Ć to the search text.
        If e.KeyCode = Keys.OemSemicolon Then
            txtInput.Text = txtInput.Text & "Č"
        ElseIf e.KeyCode = Keys.OemOpenBrackets Then
            txtInput.Text = txtInput.Text & "Š"
        ElseIf e.KeyCode = Keys.OemCloseBrackets Then
            txtInput.Text = txtInput.Text & "Đ"
        ElseIf e.KeyCode = Keys.OemPipe Then
            txtInput.Text = txtInput.Text & "Ž"
        ElseIf e.KeyCode = Keys.OemQuotes Then
            txtInput.Text = txtInput.Text & "Ć"
        ElseIf e.KeyCode >= Keys.NumPad0 And e.KeyCode <= Keys.NumPad9 Then
            ' Numpad keys become digits. For example, NumPad7 gives 7 + 48 = 55, which is "7".
            txtInput.Text = txtInput.Text & Chr(CInt(e.KeyCode) - CInt(Keys.NumPad0) + 48)
        Else
            ' Letter key codes equal the uppercase character codes, so pressing a adds "A". Every
            ' append refreshes the grid through TextChanged.
            txtInput.Text = txtInput.Text & Chr(e.KeyCode)
        End If
    End Sub

    Private Sub frmFind_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            mbCancel = True
            Me.Close()
            Exit Sub
        End If
        If e.KeyCode = Keys.F5 Then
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

    Public Function FindPLU() As String
        Dim MyDB, bb As String
        Dim rsko As New DataTable

        bb = "0"

        MyDB = "Select ID, Naziv from Artikli inner join Artikli_Dodatno on Artikli.ID = Artikli_Dodatno.IDArtikla where Artikli_Dodatno.DnevnaPonuda = 1 order by Naziv"
        Artikli1DataGridView.DataSource = SelectResult(MyDB, Nothing, True)
        rsko = Nothing
        ' The queued Down keystroke is delivered once the dialog's message loop runs.
        SendKeys.Send("{DOWN}")
        Call Grid()

        mbCancel = True
        ' If ShowDialog throws, the exception is swallowed and mbCancel stays True, so the result
        ' is "0".
        Try
            Me.ShowDialog()
        Catch ex As Exception

        End Try

        ' mbCancel is set True before the dialog opens and only the confirm paths clear it, so
        ' closing from the title bar counts as cancelling.
        If Not mbCancel Then
            Dim i As Integer

            ' With no rows the result stays "0".
            If Artikli1DataGridView.Rows.Count = 0 Then Return bb
            For i = 0 To Artikli1DataGridView.RowCount - 1
                If Artikli1DataGridView.Rows(i).Cells("OdabirPLU").Value = True Then
                    ' bb starts as "0" and is not empty here, so each checked ID is added after a
                    ' comma. For example, checked IDs 5 and 7 give "0,5,7".
                    If bb = "" Then
                        bb = bb & Artikli1DataGridView.Rows(i).Cells("ID").Value
                    Else
                        bb = bb & "," & Artikli1DataGridView.Rows(i).Cells("ID").Value
                    End If

                End If
            Next i

        Else
            bb = "0"
        End If
        Me.Close()
        FindPLU = bb
    End Function

    ''' <summary>
    ''' Both FindPLU and TextChanged call this after setting DataSource. It hides the grid's second
    ''' column and sets the width of the third.
    ''' </summary>
    Sub Grid()
        'kolone grida prilikom loada
        Artikli1DataGridView.Columns(1).Visible = False
        Artikli1DataGridView.Columns(2).Width = 593
    End Sub

    Private Sub chkOznaciSve_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkOznaciSve.CheckedChanged
        Dim i As Integer
        ' Ticking the box checks every row and changes its caption to the opposite action.
        ' Unticking clears every row. When the grid is empty, neither the rows nor the caption
        ' change.
        If chkOznaciSve.Checked = True Then
            If Artikli1DataGridView.RowCount > 0 Then
                chkOznaciSve.Text = MLString.ml_string(3695, "Odznači sve artikle")
                For i = 0 To Artikli1DataGridView.RowCount - 1
                    Artikli1DataGridView.Rows(i).Cells("OdabirPLU").Value = True
                Next
            End If

        Else
            If Artikli1DataGridView.RowCount > 0 Then
                chkOznaciSve.Text = MLString.ml_string(526, "Označi sve artikle")
                For i = 0 To Artikli1DataGridView.RowCount - 1
                    Artikli1DataGridView.Rows(i).Cells("OdabirPLU").Value = False
                Next
            End If

        End If

    End Sub

    Private Sub Artikli1DataGridView_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles Artikli1DataGridView.CellContentClick

    End Sub

    Private Sub frmFindPLU2_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

End Class
