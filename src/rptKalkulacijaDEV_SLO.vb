' A strongly typed Crystal Reports class that binds to one embedded report layout and exposes its
' sections and parameter fields by position. The engine finds the layout through the resource name
' properties, whose setters throw away any assigned value so the embedded names cannot be changed.
' Each section or parameter accessor reads a fixed zero-based index from ReportDefinition or
' DataDefinition, so the order of sections and parameters inside the .rpt file must match these
' indices. Callers use the parameter accessors to supply values before the report is rendered or
' exported.
Option Explicit On

Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.ReportSource
Imports CrystalDecisions.Shared
Imports System
Imports System.ComponentModel

''' <summary>
''' Inheriting ReportClass supplies the loading, data binding and export machinery; this class only
''' adds the resource names and the typed accessors.
''' </summary>
Public Class rptKalkulacijaDEV_SLO
    Inherits ReportClass

    ''' <summary>
    ''' Only the base constructor runs, so no parameter has a value yet; callers fill them in
    ''' through the accessors below.
    ''' </summary>
    Public Sub New()
        MyBase.New()
    End Sub

    ''' <summary>
    ''' Short file name of the embedded layout; the empty setter makes assignments silently do
    ''' nothing, so the getter always returns this literal.
    ''' </summary>
    Public Overrides Property ResourceName() As String
        Get
            Return "rptKalkulacijaDEV_SLO.rpt"
        End Get
        Set(ByVal value As String)
            ' Do nothing
        End Set
    End Property

    ''' <summary>
    ''' Fixed at True, and the empty setter ignores writes, matching the other overridden resource
    ''' properties.
    ''' </summary>
    Public Overrides Property NewGenerator() As Boolean
        Get
            Return True
        End Get
        Set(ByVal value As Boolean)
            ' Do nothing
        End Set
    End Property

    ''' <summary>
    ''' Namespace-qualified manifest name of the layout, including the root namespace; the embedded
    ''' resource must carry exactly this name for the engine to find it inside the assembly.
    ''' </summary>
    Public Overrides Property FullResourceName() As String
        Get
            Return "SmartOffice.rptKalkulacijaDEV_SLO.rpt"
        End Get
        Set(ByVal value As String)
            ' Do nothing
        End Set
    End Property

    ''' <summary>
    ''' These attributes hide the accessor from the property grid and keep the designer from
    ''' serializing it into code, because its value always comes from the loaded report.
    ''' </summary>
    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Section1() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            ' Lookup is by position, not by name, so Section1 through Section5 map to indices 0
            ' through 4 in the order the sections appear in the layout.
            Return Me.ReportDefinition.Sections(0)
        End Get
    End Property
    
    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Section2() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return Me.ReportDefinition.Sections(1)
        End Get
    End Property
    
    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Section3() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return Me.ReportDefinition.Sections(2)
        End Get
    End Property
    
    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Section4() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return Me.ReportDefinition.Sections(3)
        End Get
    End Property
    
    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Section5() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return Me.ReportDefinition.Sections(4)
        End Get
    End Property
    
    ''' <summary>
    ''' From here on each parameter property takes the next consecutive index, 0 through 21, giving
    ''' 22 accessors in total.
    ''' </summary>
    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_Napomena() As CrystalDecisions.Shared.IParameterField
        Get
            ' Because the lookup is positional, renaming this parameter in the layout leaves the
            ' accessor working, but inserting or reordering parameters shifts every accessor onto
            ' a different field.
            Return Me.DataDefinition.ParameterFields(0)
        End Get
    End Property
    
    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_DatumKalk() As CrystalDecisions.Shared.IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(1)
        End Get
    End Property
    
    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_Broj() As CrystalDecisions.Shared.IParameterField
        Get
            ' Index 2, the third parameter field; all the parameter accessors keep the shared
            ' return type IParameterField, so callers set values through that interface.
            Return Me.DataDefinition.ParameterFields(2)
        End Get
    End Property
    
    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_Dobavljac() As CrystalDecisions.Shared.IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(3)
        End Get
    End Property
    
    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_VrijediOd() As CrystalDecisions.Shared.IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(4)
        End Get
    End Property
    
    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_NazivKorisnika() As CrystalDecisions.Shared.IParameterField
        Get
            ' Index 5; from here the customer and company detail parameters follow in a block
            ' running through index 17.
            Return Me.DataDefinition.ParameterFields(5)
        End Get
    End Property
    
    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_AdresaKorisnika() As CrystalDecisions.Shared.IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(6)
        End Get
    End Property
    
    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_MT() As CrystalDecisions.Shared.IParameterField
        Get
            ' Index 7, the eighth field; a caller who needs a particular parameter must use this
            ' property name, since no name lookup happens in this class.
            Return Me.DataDefinition.ParameterFields(7)
        End Get
    End Property
    
    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_Tel() As CrystalDecisions.Shared.IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(8)
        End Get
    End Property
    
    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_Fax() As CrystalDecisions.Shared.IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(9)
        End Get
    End Property
    
    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_Ziro() As CrystalDecisions.Shared.IParameterField
        Get
            ' Index 10; together with the neighbouring properties, a given position always returns
            ' the same field for the lifetime of the loaded layout.
            Return Me.DataDefinition.ParameterFields(10)
        End Get
    End Property
    
    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_MB() As CrystalDecisions.Shared.IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(11)
        End Get
    End Property
    
    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_mTel() As CrystalDecisions.Shared.IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(12)
        End Get
    End Property
    
    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_mFax() As CrystalDecisions.Shared.IParameterField
        Get
            ' Index 13; the accessors with the m prefix occupy indices 12 through 16, placed
            ' between Parameter_MB at 11 and Parameter_OIB at 17.
            Return Me.DataDefinition.ParameterFields(13)
        End Get
    End Property
    
    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_mZiro() As CrystalDecisions.Shared.IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(14)
        End Get
    End Property
    
    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_mMB() As CrystalDecisions.Shared.IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(15)
        End Get
    End Property
    
    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_mOIB() As CrystalDecisions.Shared.IParameterField
        Get
            ' Index 16 comes before Parameter_OIB at 17, so the order of these properties follows
            ' the layout rather than pairing related names.
            Return Me.DataDefinition.ParameterFields(16)
        End Get
    End Property
    
    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_OIB() As CrystalDecisions.Shared.IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(17)
        End Get
    End Property
    
    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_rptInfo() As CrystalDecisions.Shared.IParameterField
        Get
            ' Index 18; like every other accessor, it returns the live field object from
            ' DataDefinition, not a copy taken when the report was constructed.
            Return Me.DataDefinition.ParameterFields(18)
        End Get
    End Property
    
    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_Zakljuceno() As CrystalDecisions.Shared.IParameterField
        Get
            ' Index 19, the twentieth field in the layout's parameter order.
            Return Me.DataDefinition.ParameterFields(19)
        End Get
    End Property
    
    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_Valuta() As CrystalDecisions.Shared.IParameterField
        Get
            ' Index 20; this property and Parameter_Tecaj are the last two entries in the
            ' positional sequence.
            Return Me.DataDefinition.ParameterFields(20)
        End Get
    End Property
    
    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_Tecaj() As CrystalDecisions.Shared.IParameterField
        Get
            ' Last accessor, index 21; for example, counting from Parameter_Napomena at 0, this is
            ' the 22nd property, so the layout must define at least 22 parameter fields for every
            ' accessor to resolve.
            Return Me.DataDefinition.ParameterFields(21)
        End Get
    End Property
    
End Class
