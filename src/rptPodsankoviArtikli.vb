''' <summary>
''' Exposes one Crystal Reports layout as a typed class: it names the embedded .rpt resource and
''' gives named, read-only access to that layout's sections and parameter fields. The two
''' resource-name properties tell the base ReportClass which layout to use, and the section and
''' parameter properties only have meaning against that layout. Each section or parameter property
''' is a fixed positional lookup into ReportDefinition.Sections or DataDefinition.ParameterFields,
''' so what it returns depends on the order of objects inside the .rpt. The class holds no fields of
''' its own, and each section or parameter property reads through to the engine objects held by the
''' base class.
''' </summary>
Public Class rptPodsankoviArtikli
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass

    ''' <summary>
    ''' Adds nothing to the base constructor, so all report-specific behaviour comes from the
    ''' overridden properties below.
    ''' </summary>
    Public Sub New()
        MyBase.New()
    End Sub

    ''' <summary>
    ''' Returns the bare resource file name. The setter discards any assigned value, so this
    ''' property cannot point the report at a different layout.
    ''' </summary>
    Public Overrides Property ResourceName() As String
        Get
            Return "rptPodsankoviArtikli.rpt"
        End Get
        Set(ByVal value As String)
            ' Do nothing
        End Set
    End Property

    ''' <summary>
    ''' Fixed to True. The setter ignores assignments, so callers cannot switch this flag off for
    ''' this report.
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
    ''' Namespace-qualified form of the same .rpt name. The prefix before the file name must match
    ''' the namespace under which the resource is embedded for the layout to be found, and it has to
    ''' change together with ResourceName.
    ''' </summary>
    Public Overrides Property FullResourceName() As String
        Get
            Return "SmartOffice.rptPodsankoviArtikli.rpt"
        End Get
        Set(ByVal value As String)
            ' Do nothing
        End Set
    End Property


    ''' <summary>
    ''' The seven section properties map names to positions 0 through 6 of ReportDefinition.Sections
    ''' in layout order, and both attributes keep them out of the property grid and out of
    ''' designer-written code. If a section is added to or removed from the .rpt, every later index
    ''' points at a different section. For example, inserting one section before the group header
    ''' would make GroupHeaderSection1, at index 2, return the inserted section instead.
    ''' </summary>
    <Global.System.ComponentModel.Browsable(False), _
    Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Section1() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return Me.ReportDefinition.Sections(0)
        End Get
    End Property

    <Global.System.ComponentModel.Browsable(False), _
    Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Section2() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return Me.ReportDefinition.Sections(1)
        End Get
    End Property

    ''' <summary>
    ''' Index 2 falls between Section2 and Section3, so the group header follows the first two
    ''' sections and GroupFooterSection1 at index 4 comes after Section3.
    ''' </summary>
    <Global.System.ComponentModel.Browsable(False), _
    Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property GroupHeaderSection1() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return Me.ReportDefinition.Sections(2)
        End Get
    End Property

    <Global.System.ComponentModel.Browsable(False), _
    Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Section3() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return Me.ReportDefinition.Sections(3)
        End Get
    End Property

    <Global.System.ComponentModel.Browsable(False), _
    Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property GroupFooterSection1() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return Me.ReportDefinition.Sections(4)
        End Get
    End Property

    <Global.System.ComponentModel.Browsable(False), _
    Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Section4() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            ' Sections 4 and 5 take the last two positions, 5 and 6, after the group footer, and
            ' nothing here reaches any section beyond index 6.
            Return Me.ReportDefinition.Sections(5)
        End Get
    End Property

    <Global.System.ComponentModel.Browsable(False), _
    Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Section5() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return Me.ReportDefinition.Sections(6)
        End Get
    End Property

    ''' <summary>
    ''' The parameter properties index DataDefinition.ParameterFields by position 0 through 13, not
    ''' by name, so the parameter order in the .rpt must match. Renaming a parameter in the layout
    ''' leaves these lookups working, but reordering the parameters makes each property return a
    ''' neighbouring field.
    ''' </summary>
    <Global.System.ComponentModel.Browsable(False), _
    Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_NazivKorisnika() As CrystalDecisions.Shared.IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(0)
        End Get
    End Property

    <Global.System.ComponentModel.Browsable(False), _
    Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_AdresaKorisnika() As CrystalDecisions.Shared.IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(1)
        End Get
    End Property

    ''' <summary>
    ''' Parameter_rptInfo sits at index 2, between the first two name-derived parameters and
    ''' Parameter_Tel. Code that fills parameters in a loop by index must follow that position
    ''' rather than any grouping suggested by the names.
    ''' </summary>
    <Global.System.ComponentModel.Browsable(False), _
    Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_rptInfo() As CrystalDecisions.Shared.IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(2)
        End Get
    End Property

    <Global.System.ComponentModel.Browsable(False), _
    Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_Tel() As CrystalDecisions.Shared.IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(3)
        End Get
    End Property

    <Global.System.ComponentModel.Browsable(False), _
    Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_Fax() As CrystalDecisions.Shared.IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(4)
        End Get
    End Property

    <Global.System.ComponentModel.Browsable(False), _
    Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_Ziro() As CrystalDecisions.Shared.IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(5)
        End Get
    End Property

    <Global.System.ComponentModel.Browsable(False), _
    Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_MB() As CrystalDecisions.Shared.IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(6)
        End Get
    End Property

    ''' <summary>
    ''' Indices 7 to 10 and 12 hold the m-prefixed fields, while Parameter_MT takes 11, so the
    ''' m-series is not one contiguous block. Keep that interleaving when assigning values by index.
    ''' </summary>
    <Global.System.ComponentModel.Browsable(False), _
    Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_mTel() As CrystalDecisions.Shared.IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(7)
        End Get
    End Property

    <Global.System.ComponentModel.Browsable(False), _
    Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_mFax() As CrystalDecisions.Shared.IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(8)
        End Get
    End Property

    <Global.System.ComponentModel.Browsable(False), _
    Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_mZiro() As CrystalDecisions.Shared.IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(9)
        End Get
    End Property

    <Global.System.ComponentModel.Browsable(False), _
    Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_mMB() As CrystalDecisions.Shared.IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(10)
        End Get
    End Property

    <Global.System.ComponentModel.Browsable(False), _
    Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_MT() As CrystalDecisions.Shared.IParameterField
        Get
            ' Parameter_MT at 11 pairs by name with Parameter_mMT at 12, in the same way
            ' Parameter_Tel at 3 pairs with Parameter_mTel at 7. The offsets between such pairs
            ' are not uniform, so one index cannot be derived from the other by adding a constant.
            Return Me.DataDefinition.ParameterFields(11)
        End Get
    End Property

    <Global.System.ComponentModel.Browsable(False), _
    Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_mMT() As CrystalDecisions.Shared.IParameterField
        Get
            Return Me.DataDefinition.ParameterFields(12)
        End Get
    End Property

    <Global.System.ComponentModel.Browsable(False), _
    Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Parameter_NaslovDokumenta() As CrystalDecisions.Shared.IParameterField
        Get
            ' This is the last mapped parameter, at index 13, so the class names 14 parameter
            ' fields in total. Any further parameters added to the layout are reachable only
            ' through DataDefinition.ParameterFields directly.
            Return Me.DataDefinition.ParameterFields(13)
        End Get
    End Property

End Class
