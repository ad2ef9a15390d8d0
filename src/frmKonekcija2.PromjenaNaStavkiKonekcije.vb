Partial Public Class frmKonekcija2

    ''' <summary>
    ''' Entering a field of the connection entry (ID, name, password confirmation) means the entry
    ''' may change, so it has to be tested again before going on, as after going back with
    ''' btnPrev1.
    ''' </summary>
    Private Sub PromjenaNaStavkiKonekcije()
        btnTest.Enabled = True
        btnDalje1.Enabled = False
    End Sub

End Class
