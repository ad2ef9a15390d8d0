''' <summary>
''' A modal picker that lets the user tick entries from cboFunk's list and returns their 1-based
''' positions as a comma-separated string. FunkTipke loads cboFunk's items into a DataTable, leaving
''' out four fixed names, binds it to dgv and shows the form as a dialog. DataBindingComplete then
''' pre-ticks the rows whose ID appears in the string passed in. Buttons, Enter, double-click and
''' Escape all close the form, and mbCancel decides whether the ticked IDs are read back or an empty
''' string is returned.
''' </summary>
Public Class frmFindFunkTipke

    ''' <summary>
    ''' Set before each close and read by FunkTipke after ShowDialog returns; it starts False, so a
    ''' close that sets nothing counts as a selection.
    ''' </summary>
    Private mbCancel As Boolean
    ''' <summary>
    ''' Holds the incoming ID list for DataBindingComplete, which runs when DataSource is assigned,
    ''' so it must be set before dgv is bound.
    ''' </summary>
    Private myFunkcijskeTipke As String = ""

    Private Sub btnOdustani_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOdustani.Click
        mbCancel = True
        Me.Close()
    End Sub

    Private Sub frmFindOper_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            mbCancel = True
            Me.Close()
        End If
    End Sub

    Private Sub btnOdaberi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOdaberi.Click
        mbCancel = False
        Me.Close()

    End Sub

    Public Function FunkTipke(ByVal mFunkcije As String) As String

        Dim dt As New DataTable
        Dim col0 As New DataColumn("ID", GetType(Integer))
        Dim col1 As New DataColumn("Funk", GetType(String))
        dt.Columns.Add(col0)
        dt.Columns.Add(col1)

        For i As Integer = 0 To cboFunk.Items.Count - 1
            If cboFunk.Items(i) <> "POLA/POLA" And cboFunk.Items(i) <> "PARKING" And cboFunk.Items(i) <> "REKLAMACIJA" And cboFunk.Items(i) <> "BEZ FUNKCIJE" Then
                Dim r As DataRow = dt.NewRow()
                ' The ID is the item's position in cboFunk plus one, so skipped names leave gaps;
                ' if the item at index 2 is skipped, the IDs run 1, 2, 4. IndexOf finds the first
                ' match, so duplicate names share an ID.
                r("ID") = cboFunk.Items.IndexOf(cboFunk.Items(i)) + 1
                r("Funk") = cboFunk.Items(i)
                dt.Rows.Add(r)
            End If
        Next

        myFunkcijskeTipke = mFunkcije
        dgv.DataSource = dt

        ' An exception from ShowDialog is swallowed, and the grid is still read afterwards.
        Try
            Me.ShowDialog()
        Catch ex As Exception
        End Try

        If Not mbCancel Then
            If dgv.Rows.Count = 0 Then
                Return ""
            Else
                Dim myVal As String = ""

                For i As Integer = 0 To dgv.RowCount - 1
                    If dgv.Rows(i).Cells("Odabir").Value = True Then
                        ' Ticked IDs 3 and 5 build ",3,5"; Mid from position 2 drops the leading
                        ' comma, giving "3,5", and with nothing ticked it gives "".
                        myVal = myVal & "," & dgv.Rows(i).Cells("ID").Value
                    End If

                Next i

                Return Mid(myVal, 2)

            End If
        Else
            Return ""
        End If

    End Function

    Private Sub dgv_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgv.Click
        ' Each click flips the Odabir tick on the selected row.
        If dgv.RowCount > 0 AndAlso dgv.SelectedRows.Count > 0 Then
            If dgv.SelectedRows(0).Cells("Odabir").Value = True Then
                dgv.SelectedRows(0).Cells("Odabir").Value = False
            Else
                dgv.SelectedRows(0).Cells("Odabir").Value = True
            End If
        End If
    End Sub

    Private Sub dgv_DataBindingComplete(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewBindingCompleteEventArgs) Handles dgv.DataBindingComplete

        If myFunkcijskeTipke <> "" Then

            Dim myId() As String = Split(myFunkcijskeTipke, ",")

            If dgv.Rows.Count > 0 Then

                For i As Integer = 0 To dgv.Rows.Count - 1

                    For m As Integer = 0 To myId.Length - 1
                        ' The integer ID cell is compared with each string entry, so "3" matches
                        ' ID 3; the first match ticks the row and stops the inner loop.
                        If dgv.Rows(i).Cells("ID").Value = myId(m) Then
                            dgv.Rows(i).Cells("Odabir").Value = True
                            Exit For
                        End If
                    Next

                Next i

            End If

        End If

        ' Clears the selection so no row starts out selected for the click toggle.
        dgv.ClearSelection()

    End Sub

    Private Sub dgv_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgv.DoubleClick

        mbCancel = False
        Me.Close()

    End Sub

    Private Sub dgv_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dgv.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Suppressing the key press keeps Enter from moving the grid to the next row before
            ' the form closes.
            e.SuppressKeyPress = True
            mbCancel = False
            Me.Close()
        End If
    End Sub

    Private Sub btnUp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUp.Click
        If dgv.RowCount = 0 Then Exit Sub
        ' Pages up by 15 rows: from row 10 it goes to 0, and from row 40 to 25.
        If dgv.FirstDisplayedScrollingRowIndex <= 15 Then
            dgv.FirstDisplayedScrollingRowIndex = 0
        Else
            dgv.FirstDisplayedScrollingRowIndex = dgv.FirstDisplayedScrollingRowIndex - 15
        End If
    End Sub

    Private Sub btnDown_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDown.Click
        If dgv.RowCount = 0 Then Exit Sub
        ' Pages down only if the jump stays inside the grid: with 20 rows and row 5 at the top, 5
        ' + 15 = 20 is not less than 20, so nothing moves.
        If dgv.FirstDisplayedScrollingRowIndex + 15 >= dgv.Rows.Count Then Exit Sub
        dgv.FirstDisplayedScrollingRowIndex = dgv.FirstDisplayedScrollingRowIndex + 15
    End Sub

    Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.BackColor = mod_style.postavi_boje(Me)
        ' Assigns the shared DevExpress localizer; each new instance of this form assigns it
        ' again.
        DevExpress.XtraEditors.Controls.Localizer.Active = New MsgBoxLocalizer
    End Sub
End Class
