Imports System.Runtime.Serialization

' The answer types of ISmartLicService and its client, which the service reference leaves out.
' Each answer holds the members the program reads (check_lic: the licence's ID and OIB) and keeps
' what the licensing service sends beyond them (ExtensionData). There is no licensing service
' here: a client with no configured endpoint can't be made, so every licence request is refused.
Namespace srv_lic

    ''' <summary>
    ''' The licensing service's answer to GetLicData. The contract name and namespace match
    ''' Lic_Podaci_zahtjev's service.
    ''' </summary>
    <System.Runtime.Serialization.DataContractAttribute(Name:="Lic_Podaci_rezultat", [Namespace]:="http://schemas.datacontract.org/2004/07/Smart_Lic_Servis"),  _
     System.SerializableAttribute()>  _
    Public Class Lic_Podaci_rezultat
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject

        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject

        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private IDlicenceField As Integer

        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private OIBField As String

        Public Property ExtensionData() As System.Runtime.Serialization.ExtensionDataObject Implements System.Runtime.Serialization.IExtensibleDataObject.ExtensionData
            Get
                Return Me.extensionDataField
            End Get
            Set
                Me.extensionDataField = value
            End Set
        End Property

        ''' <summary>The confirmed licence's ID; 0 when the service confirms none.</summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property IDlicence() As Integer
            Get
                Return Me.IDlicenceField
            End Get
            Set
                Me.IDlicenceField = value
            End Set
        End Property

        ''' <summary>OIB of the licensed company.</summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property OIB() As String
            Get
                Return Me.OIBField
            End Get
            Set
                Me.OIBField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' The licensing service's answer to GetUpdData, about the versions of an application.
    ''' </summary>
    <System.Runtime.Serialization.DataContractAttribute(Name:="Upd_Podaci_rezultati", [Namespace]:="http://schemas.datacontract.org/2004/07/Smart_Lic_Servis"),  _
     System.SerializableAttribute()>  _
    Public Class Upd_Podaci_rezultati
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject

        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject

        Public Property ExtensionData() As System.Runtime.Serialization.ExtensionDataObject Implements System.Runtime.Serialization.IExtensibleDataObject.ExtensionData
            Get
                Return Me.extensionDataField
            End Get
            Set
                Me.extensionDataField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Client of ISmartLicService. The parameterless form uses the endpoint configured for
    ''' srv_lic.ISmartLicService and throws InvalidOperationException when there is none.
    ''' </summary>
    Public Class SmartLicServiceClient
        Inherits System.ServiceModel.ClientBase(Of SmartOffice.srv_lic.ISmartLicService)
        Implements SmartOffice.srv_lic.ISmartLicService

        Public Sub New()
            MyBase.New
        End Sub

        Public Sub New(ByVal endpointConfigurationName As String)
            MyBase.New(endpointConfigurationName)
        End Sub

        Public Sub New(ByVal binding As System.ServiceModel.Channels.Binding, ByVal remoteAddress As System.ServiceModel.EndpointAddress)
            MyBase.New(binding, remoteAddress)
        End Sub

        Public Function GetLicData(ByVal zahtjev As SmartOffice.srv_lic.Lic_Podaci_zahtjev) As SmartOffice.srv_lic.Lic_Podaci_rezultat Implements SmartOffice.srv_lic.ISmartLicService.GetLicData
            Return MyBase.Channel.GetLicData(zahtjev)
        End Function

        Public Function GetUpdData(ByVal Aplikacija As String, ByVal Verzija As String) As SmartOffice.srv_lic.Upd_Podaci_rezultati Implements SmartOffice.srv_lic.ISmartLicService.GetUpdData
            Return MyBase.Channel.GetUpdData(Aplikacija, Verzija)
        End Function

        Public Function Check_Limit(ByVal iznos_konzumacije As Decimal, ByVal broj_dana_provjere As Integer, ByVal limit As Decimal, ByVal oib As String, ByVal card_id As String, ByVal fisk_date As Date, ByVal operator_id As Integer, ByVal samo_provjera As Integer) As String Implements SmartOffice.srv_lic.ISmartLicService.Check_Limit
            Return MyBase.Channel.Check_Limit(iznos_konzumacije, broj_dana_provjere, limit, oib, card_id, fisk_date, operator_id, samo_provjera)
        End Function
    End Class

End Namespace
