''' <summary>
''' B2B documents from suppliers, through the B2B service (srv_b2b): whether this company (its OIB)
''' takes part, and whether new documents wait. A service that can't be reached answers "no".
''' </summary>
Module mod_b2b

    ''' <summary>
    ''' The database of the B2B proxy that the incoming documents of the external interfaces are
    ''' read from (modVI_Postavke); an interface's own Baza (JUPITER - UVOZ) takes its place.
    ''' </summary>
    Public proxy_database As String = ""

    ''' <summary>True while this company takes part in B2B; the main window polls only then.</summary>
    Public b2b_aktivan As Boolean = False

    ''' <summary>Asks the B2B service whether the company with this OIB takes part in B2B.</summary>
    Public Function check_b2b(ByVal oib As String) As Boolean
        If Len(oib) = 0 Then Return False
        Try
            Dim klijent As New srv_b2b.IproxyClient()
            Return klijent.Check_B2B(oib)
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>Asks the B2B service whether new documents wait for this company.</summary>
    Public Function Provjeri_B2B() As Boolean
        If Len(mOIBKorisnika) = 0 Then Return False
        Try
            Dim klijent As New srv_b2b.IproxyClient()
            Return klijent.provjeriGlave(mOIBKorisnika)
        Catch ex As Exception
            Return False
        End Try
    End Function

End Module
