''' <summary>
''' A modal picker that lists header records having at least one item row and returns the IDs the
''' user ticks in the Odabir column as a comma-separated string. FindHH fills the grid, shows the
''' form with ShowDialog, and reads the ticks after the dialog returns. The buttons and the key
''' handlers only set mbCancel and close the form, so which handler closed it decides whether the
''' ticks are read. Ticking happens through the grid click and the select-all checkbox.
''' </summary>
Public Class frmFindHH
    ''' <summary>
    ''' True means the form closed without a confirmed choice; FindHH reads it after ShowDialog
    ''' returns.
    ''' </summary>
    Dim mbCancel As Boolean

    Public Sub New()
        InitializeComponent()
        Me.BackColor = mod_style.postavi_boje(Me)
        DevExpress.XtraEditors.Controls.Localizer.Active = New MsgBoxLocalizer()
    End Sub

    Private Sub dgvHH_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvHH.Click
        If dgvHH.RowCount > 0 Then
            ' Any click in the grid toggles the first selected row's tick, whichever cell was
            ' clicked.
            If dgvHH.SelectedRows(0).Cells("Odabir").Value = True Then
                dgvHH.SelectedRows(0).Cells("Odabir").Value = False
            Else
                dgvHH.SelectedRows(0).Cells("Odabir").Value = True
            End If
        End If
    End Sub
    Private Sub chkOznaciSve_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkOznaciSve.CheckedChanged
        Dim mRowCounter As Integer


        ' The label switches to the opposite action, but on an empty grid neither the label nor
        ' any tick changes.
        If chkOznaciSve.Checked = True Then
            If dgvHH.RowCount > 0 Then
                chkOznaciSve.Text = MLString.ml_string(440, "Odznači sve")
                For mRowCounter = 0 To dgvHH.RowCount - 1
                    dgvHH.Rows(mRowCounter).Cells("Odabir").Value = True
                Next
            End If
        Else
            If dgvHH.RowCount > 0 Then
                chkOznaciSve.Text = MLString.ml_string(441, "Označi sve")
                For mRowCounter = 0 To dgvHH.RowCount - 1
                    dgvHH.Rows(mRowCounter).Cells("Odabir").Value = False
                Next
            End If
        End If
    End Sub

    Private Sub btnOdustani_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOdustani.Click
        mbCancel = True
        Me.Close()
    End Sub


    Private Sub btnOdaberi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOdaberi.Click
        mbCancel = False
        Me.Close()
    End Sub


    Private Sub frmFindHH_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            mbCancel = True
            Me.Close()
        End If
    End Sub

    Private Sub frmFindHH_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    Private Sub dgvHH_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dgvHH.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Suppressing the key press stops the grid from also handling Enter, and the current
            ' ticks are accepted.
            e.SuppressKeyPress = True
            mbCancel = False
            Me.Close()
        ElseIf e.KeyCode = Keys.Escape Then
            mbCancel = True
            Me.Close()
        End If
    End Sub
    Public Function FindHH() As String
        Dim sID As String = ""
        Dim InTable As DataTable
        Dim sSql As String = ""
        InTable = New DataTable
        '** ne smiju se prikazati vrste koje ne mogu imati Stavke (tj za koje ne postoje stavke)
        sSql = " select HHGlava.ID,HHGlava.Naziv,case when HHGlava.vrsta=0 then 'CIJENA' ELSE 'CIJENA POPUST' END AS Vrsta, " & _
            " HHGlava.Postotak, HHGlava.VrstaCijene from HHGlava " & _
            " inner join HHStavke on HHGlava.ID=HHStavke.ID " & _
         " group by HHGlava.ID,HHGlava.Naziv,HHGlava.vrsta,HHGlava.Postotak, HHGlava.VrstaCijene " & _
         " order by HHGlava.ID "
        ' Grouping collapses the duplicate rows the join makes for headers with several items,
        ' giving one row per header; vrsta 0 shows as CIJENA and any other value as CIJENA POPUST.
        InTable = SelectResult(sSql, Nothing, True)
        dgvHH.DataSource = InTable
        InTable = Nothing
        ' The Down keystroke is queued before ShowDialog, so it is handled only once the dialog is
        ' processing messages.
        SendKeys.Send("{DOWN}")

        ' An exception from ShowDialog is swallowed with mbCancel still True, so the function
        ' returns "".
        Try
            mbCancel = True
            Me.ShowDialog()
        Catch ex As Exception

        End Try


        ' mbCancel is set before the dialog opens and only a choice clears it, so any other close
        ' returns "".
        If Not mbCancel Then
            If dgvHH.Rows.Count = 0 Then Return sID
            Dim i As Integer
            ' Rows are scanned in grid order, so ticks on IDs 3 and 7 give "3,7"; the first match
            ' is added without a leading comma.
            For i = 0 To dgvHH.RowCount - 1
                If dgvHH.Rows(i).Cells("Odabir").Value = True Then
                    If sID = "" Then
                        sID = sID & dgvHH.Rows(i).Cells("ID").Value
                    Else
                        sID = sID & "," & dgvHH.Rows(i).Cells("ID").Value
                    End If
                End If
            Next ' End of For statement.
        Else
            sID = ""
        End If
        Me.Close()
        Return sID
    End Function

End Class
