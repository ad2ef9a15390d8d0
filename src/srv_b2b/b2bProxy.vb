' Defines the line-item data contract exchanged with a remote service and a client that calls five
' of that service's operations. Stavka keeps each value in a private field behind a property that
' the data contract serializer reads and writes, so deserialized values pass through the same
' setters that raise PropertyChanged. IproxyClient keeps no state of its own: each method passes
' its argument to the channel held by its ClientBase base and returns the reply unchanged. The two
' types meet at dohvatiStavke, which returns an array of Stavka.
Imports System.Runtime.Serialization

Namespace srv_b2b
    
    ''' <summary>
    ''' Name and Namespace in the DataContract attribute must match what the service writes, or the
    ''' serializer will not recognise incoming data as this type. Serializable also allows binary
    ''' serialization, which copies the private fields directly and does not go through the
    ''' properties.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="Stavka", [Namespace]:="http://schemas.datacontract.org/2004/07/b2bProxy"),  _
     System.SerializableAttribute()>  _
    Public Class Stavka
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Holds elements received that match no member here, so a reply can be written back out
        ''' without losing them. NonSerialized keeps it out of binary serialization only; the data
        ''' contract serializer still fills it through ExtensionData.
        ''' </summary>
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        ''' <summary>
        ''' OptionalField lets binary deserialization accept a stream that lacks this field and
        ''' leave it at its default. The same holds for every field below, so a missing number reads
        ''' as 0 and a missing string reads as Nothing.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private DokumentiDetIdField As Integer
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private DokumentiglaidField As Integer
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private FakCijenaField As Decimal
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private FaktorArtiklaField As Decimal
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private JMJArtiklaField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private KolicinaField As Decimal
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private NabCijenaField As Decimal
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private NazArtiklaField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private RabatField As Decimal
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private RobaidField As Long
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private SifraRobeField As String
        
        Public Property ExtensionData() As System.Runtime.Serialization.ExtensionDataObject Implements System.Runtime.Serialization.IExtensibleDataObject.ExtensionData
            Get
                Return Me.extensionDataField
            End Get
            Set
                Me.extensionDataField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Value-type setters compare with Equals and skip both the store and the event when the
        ''' value is equal, so assigning the current value raises nothing. A new instance starts at
        ''' 0, so assigning 0 first is also silent.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property DokumentiDetId() As Integer
            Get
                Return Me.DokumentiDetIdField
            End Get
            Set
                If (Me.DokumentiDetIdField.Equals(value) <> true) Then
                    Me.DokumentiDetIdField = value
                    Me.RaisePropertyChanged("DokumentiDetId")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property Dokumentiglaid() As Integer
            Get
                Return Me.DokumentiglaidField
            End Get
            Set
                If (Me.DokumentiglaidField.Equals(value) <> true) Then
                    Me.DokumentiglaidField = value
                    Me.RaisePropertyChanged("Dokumentiglaid")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Decimal.Equals compares numeric value, not scale. With 1.0 stored, assigning 1.00 counts
        ''' as equal, so the field keeps 1.0 and no event fires; every Decimal property here behaves
        ''' the same way.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property FakCijena() As Decimal
            Get
                Return Me.FakCijenaField
            End Get
            Set
                If (Me.FakCijenaField.Equals(value) <> true) Then
                    Me.FakCijenaField = value
                    Me.RaisePropertyChanged("FakCijena")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property FaktorArtikla() As Decimal
            Get
                Return Me.FaktorArtiklaField
            End Get
            Set
                If (Me.FaktorArtiklaField.Equals(value) <> true) Then
                    Me.FaktorArtiklaField = value
                    Me.RaisePropertyChanged("FaktorArtikla")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property JMJArtikla() As String
            Get
                Return Me.JMJArtiklaField
            End Get
            Set
                ' String setters compare references, not contents. A separately built string
                ' holding the same text as the current value still replaces the field and raises
                ' the event, while the same instance, or Nothing over Nothing, does not.
                If (Object.ReferenceEquals(Me.JMJArtiklaField, value) <> true) Then
                    Me.JMJArtiklaField = value
                    Me.RaisePropertyChanged("JMJArtikla")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property Kolicina() As Decimal
            Get
                Return Me.KolicinaField
            End Get
            Set
                If (Me.KolicinaField.Equals(value) <> true) Then
                    Me.KolicinaField = value
                    Me.RaisePropertyChanged("Kolicina")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property NabCijena() As Decimal
            Get
                Return Me.NabCijenaField
            End Get
            Set
                If (Me.NabCijenaField.Equals(value) <> true) Then
                    Me.NabCijenaField = value
                    Me.RaisePropertyChanged("NabCijena")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property NazArtikla() As String
            Get
                Return Me.NazArtiklaField
            End Get
            Set
                If (Object.ReferenceEquals(Me.NazArtiklaField, value) <> true) Then
                    Me.NazArtiklaField = value
                    Me.RaisePropertyChanged("NazArtikla")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property Rabat() As Decimal
            Get
                Return Me.RabatField
            End Get
            Set
                If (Me.RabatField.Equals(value) <> true) Then
                    Me.RabatField = value
                    Me.RaisePropertyChanged("Rabat")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Unlike the two Integer identifiers above, Robaid is a Long, so a value such as
        ''' 3000000000 fits here but would overflow if copied into an Integer property.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property Robaid() As Long
            Get
                Return Me.RobaidField
            End Get
            Set
                If (Me.RobaidField.Equals(value) <> true) Then
                    Me.RobaidField = value
                    Me.RaisePropertyChanged("Robaid")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property SifraRobe() As String
            Get
                Return Me.SifraRobeField
            End Get
            Set
                If (Object.ReferenceEquals(Me.SifraRobeField, value) <> true) Then
                    Me.SifraRobeField = value
                    Me.RaisePropertyChanged("SifraRobe")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Objects produced by deserialization start with no handlers attached, so setter calls
        ''' made during deserialization notify no one; subscribers only see changes made after they
        ''' attach.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' Takes the property name as a literal string from each setter. Every setter assigns its
        ''' field before calling here, so a handler that reads the property sees the new value.
        ''' Renaming a property without changing its literal leaves bindings listening for the old
        ''' name.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class

    ''' <summary>
    ''' Each public method forwards to MyBase.Channel, which ClientBase creates and opens on first
    ''' use. Calls block until the service replies, and communication errors or service faults
    ''' surface as exceptions from the call. After use the client needs to be closed, or aborted if
    ''' its channel has faulted.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Public Class IproxyClient
        Inherits System.ServiceModel.ClientBase(Of SmartOffice.srv_b2b.Iproxy)
        Implements SmartOffice.srv_b2b.Iproxy
        
        ''' <summary>
        ''' Takes the endpoint from application configuration; ClientBase requires exactly one
        ''' client endpoint configured for this contract, and construction fails otherwise.
        ''' </summary>
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' Selects the configuration endpoint with this name, taking its binding and address from
        ''' there.
        ''' </summary>
        Public Sub New(ByVal endpointConfigurationName As String)
            MyBase.New(endpointConfigurationName)
        End Sub
        
        ''' <summary>
        ''' Keeps the named endpoint's binding and behaviours but replaces its address with the
        ''' given URI string.
        ''' </summary>
        Public Sub New(ByVal endpointConfigurationName As String, ByVal remoteAddress As String)
            MyBase.New(endpointConfigurationName, remoteAddress)
        End Sub
        
        Public Sub New(ByVal endpointConfigurationName As String, ByVal remoteAddress As System.ServiceModel.EndpointAddress)
            MyBase.New(endpointConfigurationName, remoteAddress)
        End Sub
        
        ''' <summary>
        ''' Skips configuration entirely; binding and address come from code.
        ''' </summary>
        Public Sub New(ByVal binding As System.ServiceModel.Channels.Binding, ByVal remoteAddress As System.ServiceModel.EndpointAddress)
            MyBase.New(binding, remoteAddress)
        End Sub
        
        ''' <summary>
        ''' Returns the array of Glava built from the service reply; a null array in the reply
        ''' arrives as Nothing rather than as an empty array, so callers need to handle both.
        ''' </summary>
        Public Function dohvatiGlave(ByVal ulaz As SmartOffice.srv_b2b.UlazGlava) As SmartOffice.srv_b2b.Glava() Implements SmartOffice.srv_b2b.Iproxy.dohvatiGlave
            Return MyBase.Channel.dohvatiGlave(ulaz)
        End Function
        
        ''' <summary>
        ''' The oib string is forwarded as given, with no local check of its content or length.
        ''' </summary>
        Public Function provjeriGlave(ByVal oib As String) As Boolean Implements SmartOffice.srv_b2b.Iproxy.provjeriGlave
            Return MyBase.Channel.provjeriGlave(oib)
        End Function
        
        ''' <summary>
        ''' Returns the Integer from the service reply; nothing here interprets it.
        ''' </summary>
        Public Function updateGlave(ByVal ulaz As SmartOffice.srv_b2b.UlazUpdate) As Integer Implements SmartOffice.srv_b2b.Iproxy.updateGlave
            Return MyBase.Channel.updateGlave(ulaz)
        End Function
        
        ''' <summary>
        ''' The returned Stavka objects are new instances built by deserialization, so none has
        ''' PropertyChanged handlers attached yet.
        ''' </summary>
        Public Function dohvatiStavke(ByVal ulaz As SmartOffice.srv_b2b.UlazStavka) As SmartOffice.srv_b2b.Stavka() Implements SmartOffice.srv_b2b.Iproxy.dohvatiStavke
            Return MyBase.Channel.dohvatiStavke(ulaz)
        End Function
        
        ''' <summary>
        ''' A separate operation from provjeriGlave despite the same parameter and return types;
        ''' each goes to its own service operation.
        ''' </summary>
        Public Function Check_B2B(ByVal oib As String) As Boolean Implements SmartOffice.srv_b2b.Iproxy.Check_B2B
            Return MyBase.Channel.Check_B2B(oib)
        End Function
    End Class
End Namespace
