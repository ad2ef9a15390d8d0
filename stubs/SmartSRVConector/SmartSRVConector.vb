' Stand-in for SmartSRVConector, the connector to the maker's fiscalisation and loyalty server
' (SmartLoySRV). That server can't be had here, so every call answers as an unreachable server
' would: it fails with a communication error, which the program's callers catch and report.
' Written from the program's calls; only the members it uses are here.
Imports System.ServiceModel

Namespace Global.SmartSRVConector

    ''' <summary>The answer of the loyalty server to data sent to it.</summary>
    Public Class SmartSRVResp
        Public Property status As String = ""
        Public Property Opis As String = ""
    End Class

    ''' <summary>A loyalty card's limits; a negative limit is one that is not defined.</summary>
    Public Class SmartLoyInfoResp
        Public Property status As String = ""
        Public Property NazivKorisnika As String = ""
        Public Property DnevniLimitIznosa As Decimal = -1
        Public Property DnevniLimitPopusta As Decimal = -1
        Public Property MjesecniLimitIznosa As Decimal = -1
        Public Property MjesecniLimitPopusta As Decimal = -1
    End Class

    ''' <summary>A client of the loyalty service and the data service, each at its address with its own user.</summary>
    Public Class Clients

        Private ReadOnly _loyaltyAddress As String
        Private ReadOnly _dataAddress As String

        Public Sub New(ByVal loyaltyServiceAddress As String, ByVal dataServiceAddress As String, ByVal loyaltyUser As String, ByVal loyaltyPassword As String, ByVal dataUser As String, ByVal dataPassword As String)
            _loyaltyAddress = loyaltyServiceAddress
            _dataAddress = dataServiceAddress
        End Sub

        Public Function PosaljiLoyCardPodatke(ByVal loyCardXml As String) As SmartSRVResp
            Throw Unreachable(_loyaltyAddress)
        End Function

        Public Function DajLoyCardLimitInfo(ByVal oib As String, ByVal kartica As String, ByVal datum As Date) As SmartLoyInfoResp
            Throw Unreachable(_loyaltyAddress)
        End Function

        Private Shared Function Unreachable(ByVal address As String) As Exception
            Return New EndpointNotFoundException("There was no endpoint listening at " & address & " that could accept the message.")
        End Function

    End Class

End Namespace
