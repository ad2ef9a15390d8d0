' Exposes the embedded rptVPRacunDevizni definition as a typed Crystal Reports class. The fixed
' ResourceName and FullResourceName values let the engine locate the .rpt inside the assembly. Six
' read-only properties return sections of the loaded definition for callers to work with. Five of
' them are found by their layout names and one by its position.
Imports System.ComponentModel

' The report class of rptVPRacunDevizni.rpt, written as the program's other report classes are; its layout is not in
' the repository (see README).
Public Class rptVPRacunDevizni
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass

    ''' <summary>
    ''' The bare file name of the report; assignments are silently ignored.
    ''' </summary>
    Public Overrides Property ResourceName() As String
        Get
            Return "rptVPRacunDevizni.rpt"
        End Get
        Set(ByVal value As String)
            'Do nothing
        End Set
    End Property

    ''' <summary>
    ''' Always returns True, and the setter does nothing.
    ''' </summary>
    Public Overrides Property NewGenerator() As Boolean
        Get
            Return True
        End Get
        Set(ByVal value As Boolean)
            'Do nothing
        End Set
    End Property

    ''' <summary>
    ''' Root namespace plus file name; update it together with ResourceName if the .rpt is renamed.
    ''' </summary>
    Public Overrides Property FullResourceName() As String
        Get
            Return "SmartOffice.rptVPRacunDevizni.rpt"
        End Get
        Set(ByVal value As String)
            'Do nothing
        End Set
    End Property

    ''' <summary>
    ''' The section accessors below are hidden from property grids and from designer serialization,
    ''' and each read queries ReportDefinition afresh.
    ''' </summary>
    <Browsable(False), _
     DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property PageFooterSection2() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return Me.ReportDefinition.Sections("PageFooterSection2")
        End Get
    End Property

    <Browsable(False), _
     DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property PageHeaderSection1() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return Me.ReportDefinition.Sections("PageHeaderSection1")
        End Get
    End Property

    <Browsable(False), _
     DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property PageHeaderSection4() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return Me.ReportDefinition.Sections("PageHeaderSection4")
        End Get
    End Property

    <Browsable(False), _
     DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property PageHeaderSection5() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return Me.ReportDefinition.Sections("PageHeaderSection5")
        End Get
    End Property

    <Browsable(False), _
     DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property ReportFooterSection1() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return Me.ReportDefinition.Sections("ReportFooterSection1")
        End Get
    End Property

    <Browsable(False), _
     DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Section2() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            ' The second section by zero-based position; unlike the named accessors above, it
            ' depends on the order of sections in the layout.
            Return Me.ReportDefinition.Sections(1)
        End Get
    End Property
End Class
