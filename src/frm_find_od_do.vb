''' <summary>
''' Asks for a date range. find_od_do returns a one-row table with the columns od and do, or
''' Nothing when the dialog is cancelled.
''' </summary>
Public Class frm_find_od_do

    Private mbCancel As Boolean

    Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        Me.BackColor = mod_style.postavi_boje(Me)
        DevExpress.XtraEditors.Controls.Localizer.Active = New MsgBoxLocalizer
    End Sub

    Public Function find_od_do(ByVal od As Date, ByVal [do] As Date) As DataTable
        dtpDatumOd.Value = od
        dtpDatumDo.Value = [do]
        ' Only the buttons clear it, so closing the dialog any other way counts as a cancel.
        mbCancel = True
        Try
            Me.ShowDialog()
        Catch ex As Exception
        End Try
        If mbCancel Then Return Nothing

        Dim dt As New DataTable("od_do")
        dt.Columns.Add("od", GetType(Date))
        dt.Columns.Add("do", GetType(Date))
        dt.Rows.Add(dtpDatumOd.Value.Date, dtpDatumDo.Value.Date)
        Return dt
    End Function

    Private Sub btnOdaberi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOdaberi.Click
        mbCancel = False
        Me.Close()
    End Sub

    Private Sub btnOdustani_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOdustani.Click
        mbCancel = True
        Me.Close()
    End Sub

    Private Sub frm_find_od_do_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            mbCancel = True
            Me.Close()
        End If
    End Sub

    Private Sub dtpDatum_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dtpDatumOd.KeyDown, dtpDatumDo.KeyDown
        ' Enter moves focus to the next control, as Tab does.
        If e.KeyCode = Keys.Enter Then SendKeys.Send(vbTab)
    End Sub

End Class
