''' <summary>
''' The short notice behind Poruka(tekst): lblPoruka holds the text, OK closes it.
''' </summary>
Public Class frmPoruka

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Me.Close()
    End Sub

End Class
