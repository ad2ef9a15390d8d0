' Shows a checkbox grid of MT rows loaded from the database and returns the ticked MT values as
' one comma-separated string. FindMT picks the query, binds its result to dgvMT and shows the form
' modally. While the form is open, its handlers only toggle OdabirMT cells and set mbCancel before
' closing. After ShowDialog returns, FindMT reads mbCancel and the ticked rows.
Imports DevExpress.Utils.Localization
Imports DevExpress.XtraEditors.Controls

Public Class frmFindMT

    ''' <summary>
    ''' True means the dialog ends with no result. FindMT sets it True before showing the form, so
    ''' only Enter in the grid or btnOdaberi produce a selection.
    ''' </summary>
    Private mbCancel As Boolean
    Private Sub dgvMT_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvMT.Click
        If dgvMT.RowCount > 0 Then
            ' Each click anywhere in the grid flips the OdabirMT tick of the selected row.
            If dgvMT.SelectedRows.Item(0).Cells("OdabirMT").Value = True Then
                dgvMT.SelectedRows.Item(0).Cells("OdabirMT").Value = Not True
            Else
                dgvMT.SelectedRows.Item(0).Cells("OdabirMT").Value = True
            End If
        End If
    End Sub
    Private Sub frmFindMT_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            mbCancel = True
            Me.Close()
        End If
    End Sub
    Private Sub frmFindMT_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try

            For i As Integer = 0 To dgvMT.RowCount - 1
                If dgvMT.Rows.Item(i).Cells("Odabir").Value = 1 Then
                    dgvMT.Rows.Item(i).Cells("OdabirMT").Value = True
                End If
            Next

        Catch ex As Exception

        End Try
    End Sub
    Private Sub MTDataGridView_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dgvMT.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Stops the grid's own Enter handling, which would move to the next row, before the
            ' form accepts and closes.
            e.SuppressKeyPress = True
            mbCancel = False
            Me.Close()
        ElseIf e.KeyCode = Keys.Escape Then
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

    Public Function FindMT(Optional ByVal VrstaMT As Integer = 999, Optional ByVal mMtVP As Long = 0) As String
        Dim sMT As String = ""
        Dim sSQL As String = ""
        Dim dtMT As New DataTable

        ' 999 lists active MT rows. 4 lists every MT whose Vrsta is not 4, with OdabirMT 1 where
        ' MtVPMtMP links it to mMtVP, so existing links arrive pre-ticked. Any other VrstaMT
        ' leaves sSQL empty.
        If VrstaMT = 999 Then
            sSQL = "Select MT, NazivMT from MT where Aktivan=1 order by MT"
        ElseIf VrstaMT = 4 Then
            sSQL = "Select case when isnull(x.Mtmp,0)=0 then 0 else 1  end as OdabirMT, MT.MT, MT.NazivMT from MT " & _
                            " Left Join (Select MTMP from MtVPMtMP where MtVP=" & mMtVP & ") x on MT.MT=x.MTMP" & _
                           " where MT.Vrsta <> 4 "
        End If



        dtMT = SelectResult(sSQL, Nothing, True)
        dgvMT.DataSource = dtMT
        dtMT = Nothing
        ' The queued keystroke is handled once the modal dialog runs, moving the grid's current
        ' row down.
        SendKeys.Send("{DOWN}")
        Try
            ' Defaults to cancel, so closing through the window's close box also returns an empty
            ' string.
            mbCancel = True
            Me.ShowDialog()
        Catch ex As Exception

        End Try

        If mbCancel = False Then
            ' An empty grid returns an empty string. Otherwise the MT values of ticked rows are
            ' joined in grid order: ticked rows with MT 3 and 7 give "3,7".
            If dgvMT.Rows.Count = 0 Then Return sMT
            For k As Integer = 0 To dgvMT.RowCount - 1
                If dgvMT.Rows.Item(k).Cells("OdabirMT").Value = True Then
                    If sMT = "" Then
                        sMT = sMT & dgvMT.Rows.Item(k).Cells("MT").Value
                    Else
                        sMT = sMT & "," & dgvMT.Rows.Item(k).Cells("MT").Value
                    End If

                End If
            Next

        Else
            sMT = ""
        End If
        Me.Close()
        Return sMT
    End Function

    Private Sub MTDataGridView_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvMT.CellContentClick

    End Sub

    Private Sub chkOznaciSve_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkOznaciSve.CheckedChanged
        ' Ticks or unticks every row and swaps the caption between uncheck-all and check-all. On
        ' an empty grid, neither the rows nor the caption change.
        If chkOznaciSve.Checked = True Then
            If dgvMT.RowCount > 0 Then
                chkOznaciSve.Text = "Odznači sve"
                For k As Integer = 0 To dgvMT.RowCount - 1
                    dgvMT.Rows.Item(k).Cells("OdabirMT").Value = True

                Next
            End If
        Else
            If dgvMT.RowCount > 0 Then
                chkOznaciSve.Text = "Označi sve"
                For k As Integer = 0 To dgvMT.RowCount - 1
                    dgvMT.Rows.Item(k).Cells("OdabirMT").Value = False

                Next
            End If
        End If

    End Sub

    Private Sub GroupBox1_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GroupBox1.Enter

    End Sub

#Region " Sub New "

    Public Sub New()
        InitializeComponent()
        Me.BackColor = postavi_boje(Me)
        ' Set localizer
        DevExpress.XtraEditors.Controls.Localizer.Active = New SmartOffice.MsgBoxLocalizer()
    End Sub

#End Region


End Class
