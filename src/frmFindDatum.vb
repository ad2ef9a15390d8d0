Imports SmartOffice.modSmartOffice

Public Class frmFindDatum

    Private mbCancel As Boolean

    Private Sub btnOdaberi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOdaberi.Click

        mbCancel = False
        Me.Close()

    End Sub

    Private Sub btnOdustani_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOdustani.Click

        mbCancel = True
        Me.Close()

    End Sub


    Public Function FindDatum(ByVal Datum As Date) As Date
        Try

            dtpDatumOd.Value = Datum
            mbCancel = True
            Me.ShowDialog()

        Catch ex As Exception
            mbCancel = True
        End Try

        ' Cancel, or an error swallowed above, returns 1 January 1900 as a no-date marker; any other
        ' outcome returns the picker value.
        If mbCancel = False Then
            FindDatum = dtpDatumOd.Value
        Else
            FindDatum = DateSerial(1900, 1, 1)
        End If
    End Function

    Private Sub dtpDatumOd_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dtpDatumOd.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Enter acts as Tab, moving focus on rather than confirming.
            SendKeys.Send(Chr(9))
        End If
    End Sub

    Public Sub New()

        ' This call is required by the  Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

        Me.BackColor = postavi_boje(Me)
        DevExpress.XtraEditors.Controls.Localizer.Active = New MsgBoxLocalizer
    End Sub
End Class
