''' <summary>
''' A modal picker that lists the identifiers of one group and returns the ID the user chooses.
''' FindIdent fills the grid, shows the form as a dialog and reads the highlighted row after it
''' closes. The buttons and key handlers only set the shared mbCancel flag and close the form. A
''' false flag means the user confirmed, and the selected IdentID is returned; otherwise the result
''' is 0.
''' </summary>
Public Class frmFindIdentArtikli
    Dim mbCancel As Boolean

    Private Sub frmFindIdent_KeyDown _
             (ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) _
             Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then 'izadi iz sifrarnika trenutne tabele
            mbCancel = True
            Me.Close()
        ElseIf ((e.KeyCode = Keys.Up) Or (e.KeyCode = Keys.Down)) Then
            dgvIdent.Select()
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

    Private Sub dgvIdent_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dgvIdent.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Suppressing Enter keeps the grid from moving to the next row before closing, so the
            ' row the user saw highlighted is the one returned.
            e.SuppressKeyPress = True
            mbCancel = False
            Me.Close()
        ElseIf e.KeyCode = Keys.Escape Then 'return parameters (cancel)
            mbCancel = True
            Me.Close()
        End If
    End Sub

    Public Function FindIdent(ByVal mIDGrupe As Long) As Long
        FindIdent = 0
        Dim lTable As New DataTable
        lTable = SelectResult("Select IdentID, NazivIdent " & _
                                "from Identifikatori " & _
                                    "where IDGrupe = " & mIDGrupe & " " & _
                                        "order by IdentID", Nothing, True)
        dgvIdent.DataSource = lTable
        lTable = Nothing
        ' The queued Down keystroke is only processed once the dialog's message loop runs after
        ' ShowDialog.
        SendKeys.Send("{DOWN}")
        Try
            ' The flag starts True, so closing the dialog any way other than the confirm paths
            ' yields 0.
            mbCancel = True
            Me.ShowDialog()
        Catch ex As Exception
        End Try
        If mbCancel = False Then
            ' Confirming an empty grid still returns 0, because the result was set to 0 first.
            If dgvIdent.Rows.Count = 0 Then Exit Function
            FindIdent = CLng(dgvIdent.SelectedRows(0).Cells("IdentID").Value)
        Else
            FindIdent = 0
        End If
        Me.Close()
    End Function

    Private Sub frmFindIdent_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

    End Sub

    Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.BackColor = postavi_boje(Me)

        DevExpress.XtraEditors.Controls.Localizer.Active = New MsgBoxLocalizer
    End Sub

End Class
