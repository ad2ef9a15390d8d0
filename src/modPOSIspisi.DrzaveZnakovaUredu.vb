Partial Module modPOSIspisi

    ''' <summary>
    ''' The country IDs of the Drzave table (modUpdateBaze: 0 Hrvatska, 1 BiH, 2 Slovenija, 3
    ''' Srbija, 4 US), compared with mDrzava.
    ''' </summary>
    Friend Enum Drzave
        Slovenija = 2
    End Enum

    ''' <summary>
    ''' The characters per row of the active receipt printer, read by the Windows-printer parts
    ''' under this short name.
    ''' </summary>
    Private ReadOnly Property ZnakovaUredu As Integer
        Get
            Return myPrinter.ZnakovaUredu
        End Get
    End Property

End Module
