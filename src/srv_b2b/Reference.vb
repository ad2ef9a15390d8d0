' Declares four data-contract types that DataContractSerializer reads and writes by property name.
' Three small types each pair oib with two of VrstaDok, glavaId and preuzeto, while Glava is a
' wider record of numbers, dates, ids and strings. Every type repeats one pattern: OptionalField
' backing fields, DataMember properties whose setters store a changed value and then call
' RaisePropertyChanged, and an ExtensionData slot that holds members the type does not declare.
' Because the property names form the XML contract, renaming a property changes what is sent and
' accepted. No state is shared between instances or types, and no call order is required.
Option Strict On
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Runtime.Serialization


Namespace srv_b2b
    
    ''' <summary>
    ''' Serialized as UlazGlava in the b2bProxy contract namespace. SerializableAttribute also lets
    ''' field-based formatters copy it, and DebuggerStepThrough makes the debugger step over its
    ''' members.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="UlazGlava", [Namespace]:="http://schemas.datacontract.org/2004/07/b2bProxy"),  _
     System.SerializableAttribute()>  _
    Public Class UlazGlava
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' NonSerialized keeps this out of field-based serialization, so unknown members captured
        ''' here survive only a data-contract round trip, not a binary copy.
        ''' </summary>
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        ''' <summary>
        ''' OptionalField lets a field-based stream that lacks this field deserialize without error,
        ''' and the field then stays Nothing.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private VrstaDokField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private oibField As String
        
        ''' <summary>
        ''' Stays 0 when the value is absent from incoming data, so a 0 cannot be told apart from a
        ''' missing member.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private preuzetoField As Integer
        
        ''' <summary>
        ''' On read, DataContractSerializer puts elements it cannot map to a DataMember here and
        ''' writes them back on output. This means members added by a newer peer are kept when an
        ''' instance is read and sent again. Browsable(False) hides the property from property
        ''' grids.
        ''' </summary>
        <Global.System.ComponentModel.BrowsableAttribute(false)>  _
        Public Property ExtensionData() As System.Runtime.Serialization.ExtensionDataObject Implements System.Runtime.Serialization.IExtensibleDataObject.ExtensionData
            Get
                Return Me.extensionDataField
            End Get
            Set
                Me.extensionDataField = value
            End Set
        End Property
        
        ''' <summary>
        ''' DataMember without a Name uses the property name, case included, as the element name.
        ''' With no Order set, elements follow ordinal name order, so VrstaDok is written before oib
        ''' and preuzeto because uppercase letters sort first.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property VrstaDok() As String
            Get
                Return Me.VrstaDokField
            End Get
            Set
                ' ReferenceEquals tests identity, not text. Assigning a different String instance
                ' that holds the same characters still counts as a change and raises
                ' PropertyChanged. Assigning the same instance, or Nothing over Nothing, raises
                ' nothing.
                If (Object.ReferenceEquals(Me.VrstaDokField, value) <> true) Then
                    Me.VrstaDokField = value
                    Me.RaisePropertyChanged("VrstaDok")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property oib() As String
            Get
                Return Me.oibField
            End Get
            Set
                ' Follows the same identity rule as VrstaDok, and the event name passed is the
                ' lowercase oib to match this property's own spelling.
                If (Object.ReferenceEquals(Me.oibField, value) <> true) Then
                    Me.oibField = value
                    Me.RaisePropertyChanged("oib")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property preuzeto() As Integer
            Get
                Return Me.preuzetoField
            End Get
            Set
                ' Integer.Equals compares values, so setting 5 when the field already holds 5
                ' skips both the store and the event.
                If (Me.preuzetoField.Equals(value) <> true) Then
                    Me.preuzetoField = value
                    Me.RaisePropertyChanged("preuzeto")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Declaring the event makes VB create a hidden PropertyChangedEvent delegate field, which
        ''' RaisePropertyChanged reads directly.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' Copies the delegate into a local before the Nothing test, so a handler removed on
        ''' another thread between the test and the call cannot leave Nothing to invoke. The name
        ''' passed must match the property's spelling exactly, or bound listeners miss the change.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            Dim handler As System.ComponentModel.PropertyChangedEventHandler = Me.PropertyChangedEvent
            If (Not (handler) Is Nothing) Then
                handler(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
            End If
        End Sub
    End Class
    
    
    ''' <summary>
    ''' Thirteen DataMember properties are serialized as Glava. With no Order given, they appear in
    ''' ordinal name order, from BrojDok first to Vrstadok last, which is also the order of the
    ''' field declarations.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="Glava", [Namespace]:="http://schemas.datacontract.org/2004/07/b2bProxy"),  _
     System.SerializableAttribute()>  _
    Public Class Glava
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private BrojDokField As String
        
        ''' <summary>
        ''' Date fields start at Date.MinValue, which is what a Glava read without DatumDok or
        ''' DatumVrijeme will hold.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private DatumDokField As Date
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private DatumVrijemeField As Date
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private DokumentiGlaIdField As Integer
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private MaloprodajaglaidField As Integer
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private OIBField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private OriginalniBrojField As String
        
        ''' <summary>
        ''' Partneriid is a 64-bit Long, while DokumentiGlaId and Maloprodajaglaid are 32-bit
        ''' Integer. An incoming DokumentiGlaId above 2,147,483,647 cannot be stored and fails the
        ''' read, whereas Partneriid accepts it.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private PartneriidField As Long
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private PreuzetoField As Integer
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private SkladisteField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private TargetIDField As Integer
        
        ''' <summary>
        ''' TargetMT is Long but TargetID is Integer, so these two members accept different numeric
        ''' ranges.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private TargetMTField As Long
        
        ''' <summary>
        ''' Spelled Vrstadok with a lowercase d, unlike VrstaDok in UlazGlava and UlazStavka. The
        ''' element names therefore differ, and the two cannot be matched by name.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private VrstadokField As String
        
        <Global.System.ComponentModel.BrowsableAttribute(false)>  _
        Public Property ExtensionData() As System.Runtime.Serialization.ExtensionDataObject Implements System.Runtime.Serialization.IExtensibleDataObject.ExtensionData
            Get
                Return Me.extensionDataField
            End Get
            Set
                Me.extensionDataField = value
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property BrojDok() As String
            Get
                Return Me.BrojDokField
            End Get
            Set
                If (Object.ReferenceEquals(Me.BrojDokField, value) <> true) Then
                    Me.BrojDokField = value
                    Me.RaisePropertyChanged("BrojDok")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property DatumDok() As Date
            Get
                Return Me.DatumDokField
            End Get
            Set
                ' Date.Equals compares ticks only and ignores Kind. Assigning the same clock time
                ' marked Utc when the field holds it marked Local raises no event and keeps the
                ' old Kind.
                If (Me.DatumDokField.Equals(value) <> true) Then
                    Me.DatumDokField = value
                    Me.RaisePropertyChanged("DatumDok")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property DatumVrijeme() As Date
            Get
                Return Me.DatumVrijemeField
            End Get
            Set
                ' Follows the same tick-only rule as DatumDok, so a value that differs only in
                ' Kind leaves the field untouched.
                If (Me.DatumVrijemeField.Equals(value) <> true) Then
                    Me.DatumVrijemeField = value
                    Me.RaisePropertyChanged("DatumVrijeme")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property DokumentiGlaId() As Integer
            Get
                Return Me.DokumentiGlaIdField
            End Get
            Set
                If (Me.DokumentiGlaIdField.Equals(value) <> true) Then
                    Me.DokumentiGlaIdField = value
                    Me.RaisePropertyChanged("DokumentiGlaId")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property Maloprodajaglaid() As Integer
            Get
                Return Me.MaloprodajaglaidField
            End Get
            Set
                If (Me.MaloprodajaglaidField.Equals(value) <> true) Then
                    Me.MaloprodajaglaidField = value
                    Me.RaisePropertyChanged("Maloprodajaglaid")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Uppercase OIB here, while UlazGlava, UlazUpdate and UlazStavka use oib, so the element
        ''' names differ by case between Glava and those types.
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
        Public Property OriginalniBroj() As String
            Get
                Return Me.OriginalniBrojField
            End Get
            Set
                If (Object.ReferenceEquals(Me.OriginalniBrojField, value) <> true) Then
                    Me.OriginalniBrojField = value
                    Me.RaisePropertyChanged("OriginalniBroj")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property Partneriid() As Long
            Get
                Return Me.PartneriidField
            End Get
            Set
                If (Me.PartneriidField.Equals(value) <> true) Then
                    Me.PartneriidField = value
                    Me.RaisePropertyChanged("Partneriid")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Preuzeto is capitalized here but is preuzeto in UlazGlava and UlazUpdate. That gives
        ''' differently named elements for members of the same Integer type.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property Preuzeto() As Integer
            Get
                Return Me.PreuzetoField
            End Get
            Set
                If (Me.PreuzetoField.Equals(value) <> true) Then
                    Me.PreuzetoField = value
                    Me.RaisePropertyChanged("Preuzeto")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property Skladiste() As String
            Get
                Return Me.SkladisteField
            End Get
            Set
                If (Object.ReferenceEquals(Me.SkladisteField, value) <> true) Then
                    Me.SkladisteField = value
                    Me.RaisePropertyChanged("Skladiste")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property TargetID() As Integer
            Get
                Return Me.TargetIDField
            End Get
            Set
                If (Me.TargetIDField.Equals(value) <> true) Then
                    Me.TargetIDField = value
                    Me.RaisePropertyChanged("TargetID")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property TargetMT() As Long
            Get
                Return Me.TargetMTField
            End Get
            Set
                If (Me.TargetMTField.Equals(value) <> true) Then
                    Me.TargetMTField = value
                    Me.RaisePropertyChanged("TargetMT")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property Vrstadok() As String
            Get
                Return Me.VrstadokField
            End Get
            Set
                If (Object.ReferenceEquals(Me.VrstadokField, value) <> true) Then
                    Me.VrstadokField = value
                    Me.RaisePropertyChanged("Vrstadok")
                End If
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' Works like the UlazGlava version: it takes a local copy of PropertyChangedEvent and
        ''' invokes it only when a handler is attached.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            Dim handler As System.ComponentModel.PropertyChangedEventHandler = Me.PropertyChangedEvent
            If (Not (handler) Is Nothing) Then
                handler(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
            End If
        End Sub
    End Class
    
    
    ''' <summary>
    ''' Serialized as UlazUpdate in the b2bProxy namespace. Its members glavaId, oib and preuzeto
    ''' are written in that ordinal order.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="UlazUpdate", [Namespace]:="http://schemas.datacontract.org/2004/07/b2bProxy"),  _
     System.SerializableAttribute()>  _
    Public Class UlazUpdate
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        ''' <summary>
        ''' Stays 0 when glavaId is missing from the incoming data.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private glavaIdField As Integer
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private oibField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private preuzetoField As Integer
        
        <Global.System.ComponentModel.BrowsableAttribute(false)>  _
        Public Property ExtensionData() As System.Runtime.Serialization.ExtensionDataObject Implements System.Runtime.Serialization.IExtensibleDataObject.ExtensionData
            Get
                Return Me.extensionDataField
            End Get
            Set
                Me.extensionDataField = value
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property glavaId() As Integer
            Get
                Return Me.glavaIdField
            End Get
            Set
                ' Compared by value, so assigning an identical glavaId raises no event.
                If (Me.glavaIdField.Equals(value) <> true) Then
                    Me.glavaIdField = value
                    Me.RaisePropertyChanged("glavaId")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property oib() As String
            Get
                Return Me.oibField
            End Get
            Set
                If (Object.ReferenceEquals(Me.oibField, value) <> true) Then
                    Me.oibField = value
                    Me.RaisePropertyChanged("oib")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property preuzeto() As Integer
            Get
                Return Me.preuzetoField
            End Get
            Set
                If (Me.preuzetoField.Equals(value) <> true) Then
                    Me.preuzetoField = value
                    Me.RaisePropertyChanged("preuzeto")
                End If
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            Dim handler As System.ComponentModel.PropertyChangedEventHandler = Me.PropertyChangedEvent
            If (Not (handler) Is Nothing) Then
                handler(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
            End If
        End Sub
    End Class
    
    
    ''' <summary>
    ''' Unlike the other three types, the contract namespace is empty, so UlazStavka and its
    ''' elements are read and written unqualified. The peer must use the same unqualified names for
    ''' any member to match.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="UlazStavka", [Namespace]:=""),  _
     System.SerializableAttribute()>  _
    Public Class UlazStavka
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private VrstaDokField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private glavaIdField As Integer
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private oibField As String
        
        <Global.System.ComponentModel.BrowsableAttribute(false)>  _
        Public Property ExtensionData() As System.Runtime.Serialization.ExtensionDataObject Implements System.Runtime.Serialization.IExtensibleDataObject.ExtensionData
            Get
                Return Me.extensionDataField
            End Get
            Set
                Me.extensionDataField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Ordinal order puts VrstaDok first, then glavaId and oib.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property VrstaDok() As String
            Get
                Return Me.VrstaDokField
            End Get
            Set
                If (Object.ReferenceEquals(Me.VrstaDokField, value) <> true) Then
                    Me.VrstaDokField = value
                    Me.RaisePropertyChanged("VrstaDok")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property glavaId() As Integer
            Get
                Return Me.glavaIdField
            End Get
            Set
                If (Me.glavaIdField.Equals(value) <> true) Then
                    Me.glavaIdField = value
                    Me.RaisePropertyChanged("glavaId")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property oib() As String
            Get
                Return Me.oibField
            End Get
            Set
                ' Uses identity comparison as in the other String setters, so a new but equal oib
                ' string still notifies listeners.
                If (Object.ReferenceEquals(Me.oibField, value) <> true) Then
                    Me.oibField = value
                    Me.RaisePropertyChanged("oib")
                End If
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' Same notification pattern as the other three types. Each class declares its own copy
        ''' because none of them shares a base beyond Object.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            Dim handler As System.ComponentModel.PropertyChangedEventHandler = Me.PropertyChangedEvent
            If (Not (handler) Is Nothing) Then
                handler(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
            End If
        End Sub
    End Class
    
End Namespace
