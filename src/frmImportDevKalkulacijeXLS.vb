''' <summary>
''' The foreign-currency calculation from a spreadsheet: frmImportKalkulacijeXLS with the currency,
''' the rate and the invoice amount (KalkulacijeG.DeviznaKalk 1, Valuta, Tecaj, IznosRn, as
''' frmPrimkaKalkulacijaDev writes them); fc is read in the currency and converted at the rate.
''' </summary>
Public Class frmImportDevKalkulacijeXLS
    Inherits frmImportKalkulacijeXLS

    Public Sub New()
        MyBase.New()
        Me.Name = "frmImportDevKalkulacijeXLS"
        Me.Text = "UČITAVANJE DEVIZNE KALKULACIJE IZ EXCELA"
    End Sub

    Protected Overrides ReadOnly Property Devizna As Boolean
        Get
            Return True
        End Get
    End Property

End Class
