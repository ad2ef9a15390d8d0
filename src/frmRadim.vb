''' <summary>
''' The "working" notice: Radim(tekst) shows the text while the caller runs its long job, and the
''' caller closes it with Close().
''' </summary>
Public Class frmRadim

    Public Sub Radim(ByVal Tekst As String)
        lblRadim.Text = Tekst
        Me.Show()
        Application.DoEvents()
    End Sub

End Class
