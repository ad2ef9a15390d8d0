''' <summary>
''' Asks for the text and quantity printed on an invoice instead of its items. FTekstNaFakturi
''' returns them joined as "text¤quantity", or "" when cancelled.
''' </summary>
Public Class frmTekstNaFakturi

    Private mbCancel As Boolean

    Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        Me.BackColor = mod_style.postavi_boje(Me)
        DevExpress.XtraEditors.Controls.Localizer.Active = New MsgBoxLocalizer
    End Sub

    Public Function FTekstNaFakturi(ByVal Tekst As String, ByVal Kolicina As Integer) As String
        txtTekst.Text = Tekst
        nudKolicina.Value = Math.Max(nudKolicina.Minimum, Math.Min(nudKolicina.Maximum, Kolicina))
        ' Only the save button clears it, so closing the dialog any other way counts as a cancel.
        mbCancel = True
        Try
            Me.ShowDialog()
        Catch ex As Exception
        End Try
        If mbCancel Then Return ""
        ' The callers split on "¤" and read the quantity as a whole number.
        Return txtTekst.Text & "¤" & CInt(nudKolicina.Value)
    End Function

    Private Sub frmTekstNaFakturi_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        txtTekst.Focus()
        txtTekst.SelectAll()
    End Sub

    Private Sub btnSpremi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSpremi.Click
        mbCancel = False
        Me.Close()
    End Sub

    Private Sub btnOdustani_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOdustani.Click
        mbCancel = True
        Me.Close()
    End Sub

    Private Sub frmTekstNaFakturi_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            mbCancel = True
            Me.Close()
        End If
    End Sub

End Class
