''' <summary>
''' The message box the update check and the import and settings screens show: the text, the
''' caption, the buttons and the icon they pass, and the answer back to them.
''' </summary>
Public Class CMessageBox

    Public Shared Function Show(ByVal Tekst As String, ByVal Naslov As String, Optional ByVal Gumbi As MessageBoxButtons = MessageBoxButtons.OK, Optional ByVal Ikona As MessageBoxIcon = MessageBoxIcon.None, Optional ByVal ZadaniGumb As MessageBoxDefaultButton = MessageBoxDefaultButton.Button1) As DialogResult
        Return MessageBox.Show(Tekst, Naslov, Gumbi, Ikona, ZadaniGumb)
    End Function

End Class
