' Defines a data contract type that carries identifiers, counters, text values and a date as one
' serializable object. Every value lives in a private field behind a property. The properties
' carry DataMember, so the data contract serializer reads and writes through them, while
' Serializable lets binary serialization copy the fields directly. Each setter stores the value
' and raises PropertyChanged only when it judges the value changed, using Equals for numbers and
' the date and reference identity for strings. There is no constructor logic and no validation, so
' any member left unset is written out with its default.
Imports System.Runtime.Serialization

Namespace srv_lic
    
    ''' <summary>
    ''' The Name and Namespace given here must match the service's contract for the serializer to
    ''' recognise this type. Because Name is fixed to Lic_Podaci_zahtjev, renaming the class alone
    ''' does not change the name used in serialized data.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="Lic_Podaci_zahtjev", [Namespace]:="http://schemas.datacontract.org/2004/07/Smart_Lic_Servis"),  _
     System.SerializableAttribute()>  _
    Public Class Lic_Podaci_zahtjev
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Keeps members that are present in received data but unknown to this type, so they can be
        ''' written back out on the next send. NonSerialized excludes it from binary serialization.
        ''' </summary>
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        ''' <summary>
        ''' OptionalField on each field lets a binary stream that lacks the field still deserialize.
        ''' A missing Integer becomes 0, a missing string becomes Nothing, and a missing datum
        ''' becomes DateTime.MinValue.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private IDlicenceField As Integer
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private MTField As Integer
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private OIBField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private aplikacijaField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private bazaField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private brkaseField As Integer
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private cert_pwdField As String
        
        ''' <summary>
        ''' Date is a value type, so datum is never Nothing; an unset datum holds DateTime.MinValue
        ''' and is serialized with that value.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private datumField As Date
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private fiskaliziranoField As Integer
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private guidField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private hea1Field As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private hea2Field As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private hea3Field As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private hea4Field As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private hea5Field As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private pwdField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private suspdvField As Integer
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private usernameField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private verzija_appField As String
        
        Public Property ExtensionData() As System.Runtime.Serialization.ExtensionDataObject Implements System.Runtime.Serialization.IExtensibleDataObject.ExtensionData
            Get
                Return Me.extensionDataField
            End Get
            Set
                Me.extensionDataField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Integer setters skip the store and the event when Equals reports the same number. On a
        ''' fresh instance, setting IDlicence to 0 is therefore silent, while setting it to 5 raises
        ''' exactly one event.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property IDlicence() As Integer
            Get
                Return Me.IDlicenceField
            End Get
            Set
                If (Me.IDlicenceField.Equals(value) <> true) Then
                    Me.IDlicenceField = value
                    Me.RaisePropertyChanged("IDlicence")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' MT follows the same Equals rule. IDlicence and MT are separate fields, so changing one
        ''' never raises an event for the other.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property MT() As Integer
            Get
                Return Me.MTField
            End Get
            Set
                If (Me.MTField.Equals(value) <> true) Then
                    Me.MTField = value
                    Me.RaisePropertyChanged("MT")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' String setters here use ReferenceEquals, so the text itself is never compared. Assigning
        ''' a separately built copy of the current OIB raises PropertyChanged again, and assigning
        ''' any string over Nothing counts as a change.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property OIB() As String
            Get
                Return Me.OIBField
            End Get
            Set
                If (Object.ReferenceEquals(Me.OIBField, value) <> true) Then
                    Me.OIBField = value
                    Me.RaisePropertyChanged("OIB")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property aplikacija() As String
            Get
                Return Me.aplikacijaField
            End Get
            Set
                If (Object.ReferenceEquals(Me.aplikacijaField, value) <> true) Then
                    Me.aplikacijaField = value
                    Me.RaisePropertyChanged("aplikacija")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property baza() As String
            Get
                Return Me.bazaField
            End Get
            Set
                If (Object.ReferenceEquals(Me.bazaField, value) <> true) Then
                    Me.bazaField = value
                    Me.RaisePropertyChanged("baza")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Any Integer is stored as given, including negative values; no range is enforced here.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property brkase() As Integer
            Get
                Return Me.brkaseField
            End Get
            Set
                If (Me.brkaseField.Equals(value) <> true) Then
                    Me.brkaseField = value
                    Me.RaisePropertyChanged("brkase")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property cert_pwd() As String
            Get
                Return Me.cert_pwdField
            End Get
            Set
                If (Object.ReferenceEquals(Me.cert_pwdField, value) <> true) Then
                    Me.cert_pwdField = value
                    Me.RaisePropertyChanged("cert_pwd")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property datum() As Date
            Get
                Return Me.datumField
            End Get
            Set
                ' DateTime.Equals compares ticks only and ignores Kind. If datum holds a local
                ' time and the same ticks are assigned as UTC, the setter sees no change, so the
                ' stored Kind stays local and no event is raised.
                If (Me.datumField.Equals(value) <> true) Then
                    Me.datumField = value
                    Me.RaisePropertyChanged("datum")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Stored as an Integer, not a Boolean, so values other than 0 and 1 are kept exactly as
        ''' assigned.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property fiskalizirano() As Integer
            Get
                Return Me.fiskaliziranoField
            End Get
            Set
                If (Me.fiskaliziranoField.Equals(value) <> true) Then
                    Me.fiskaliziranoField = value
                    Me.RaisePropertyChanged("fiskalizirano")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Kept as text and never parsed here, so any string is accepted and serialized as it is.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property guid() As String
            Get
                Return Me.guidField
            End Get
            Set
                If (Object.ReferenceEquals(Me.guidField, value) <> true) Then
                    Me.guidField = value
                    Me.RaisePropertyChanged("guid")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' hea1 through hea5 are five independent fields with identical handling. Each setter
        ''' raises only its own name, so a handler gets one event per property changed and never a
        ''' combined one.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property hea1() As String
            Get
                Return Me.hea1Field
            End Get
            Set
                If (Object.ReferenceEquals(Me.hea1Field, value) <> true) Then
                    Me.hea1Field = value
                    Me.RaisePropertyChanged("hea1")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property hea2() As String
            Get
                Return Me.hea2Field
            End Get
            Set
                If (Object.ReferenceEquals(Me.hea2Field, value) <> true) Then
                    Me.hea2Field = value
                    Me.RaisePropertyChanged("hea2")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property hea3() As String
            Get
                Return Me.hea3Field
            End Get
            Set
                If (Object.ReferenceEquals(Me.hea3Field, value) <> true) Then
                    Me.hea3Field = value
                    Me.RaisePropertyChanged("hea3")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property hea4() As String
            Get
                Return Me.hea4Field
            End Get
            Set
                If (Object.ReferenceEquals(Me.hea4Field, value) <> true) Then
                    Me.hea4Field = value
                    Me.RaisePropertyChanged("hea4")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property hea5() As String
            Get
                Return Me.hea5Field
            End Get
            Set
                If (Object.ReferenceEquals(Me.hea5Field, value) <> true) Then
                    Me.hea5Field = value
                    Me.RaisePropertyChanged("hea5")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property pwd() As String
            Get
                Return Me.pwdField
            End Get
            Set
                If (Object.ReferenceEquals(Me.pwdField, value) <> true) Then
                    Me.pwdField = value
                    Me.RaisePropertyChanged("pwd")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property suspdv() As Integer
            Get
                Return Me.suspdvField
            End Get
            Set
                If (Me.suspdvField.Equals(value) <> true) Then
                    Me.suspdvField = value
                    Me.RaisePropertyChanged("suspdv")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property username() As String
            Get
                Return Me.usernameField
            End Get
            Set
                If (Object.ReferenceEquals(Me.usernameField, value) <> true) Then
                    Me.usernameField = value
                    Me.RaisePropertyChanged("username")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' If never set, this value is sent as Nothing. DataMember defaults to EmitDefaultValue
        ''' true, so the serializer writes an explicit nil element for it instead of leaving the
        ''' element out; the same applies to every member here.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property verzija_app() As String
            Get
                Return Me.verzija_appField
            End Get
            Set
                If (Object.ReferenceEquals(Me.verzija_appField, value) <> true) Then
                    Me.verzija_appField = value
                    Me.RaisePropertyChanged("verzija_app")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Handlers attached after construction receive one call per changed property. Objects
        ''' produced by deserialization start with no handlers, so setter calls during
        ''' deserialization notify no one.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' Raises the event with this instance as sender and the literal name passed by the setter.
        ''' RaiseEvent does nothing when no handler is attached, so setters can call this
        ''' unconditionally.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
End Namespace
