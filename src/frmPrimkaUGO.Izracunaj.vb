Imports DevExpress.XtraEditors
Partial Public Class frmPrimkaUGO
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' The entered price is per pack and is split into units by UdioJMJ; the discount is taken off
    ''' the line amount. For example, 75.00 with 6 units a pack gives 12.50 a unit, and 2 packs at
    ''' 10 % give 12 units and Iznos 135.00. VAT is taken on that discounted amount. IzracunajPoIznosu works the other way, from the amount.
    ''' </summary>
    Private Sub Izracunaj()
        If nudUdioJMJ.Value = Nothing Then
            Poruka(ml_string(4150, "UPIŠITE UDIO U JMJ"))
            nudUdioJMJ.Focus()
            Exit Sub
        Else
            nudCijenaJMJ.Value = nudCijena.Value / nudUdioJMJ.Value
            nudKolicinaJMJ.Value = nudKolicina.Value * nudUdioJMJ.Value
            nudIznos.Value = (nudCijenaJMJ.Value * (nudKolicinaJMJ.Value) * (1 - (nudRabat.Value / 100)))
            nudPDV.Value = (nudKolicinaJMJ.Value * nudPDVP.Value * nudCijenaJMJ.Value * (1 - (nudRabat.Value / 100))) / 100
        End If
    End Sub

End Class
