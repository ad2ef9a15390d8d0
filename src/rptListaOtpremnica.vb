' Binds the embedded layout rptListaOtpremnica.rpt to a typed report class and exposes five of its
' sections. The name properties return constants and drop any assigned value. Four section
' properties find their section in the live ReportDefinition by name, including three
' report-header sections. The fifth takes the section at position 0, the first in layout order.
Imports System.ComponentModel

' The report class of rptListaOtpremnica.rpt, written as the program's other report classes are; its layout is not in
' the repository (see README).
Public Class rptListaOtpremnica
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass

    Public Overrides Property ResourceName() As String
        Get
            ' Assignments are ignored, so this name cannot be redirected to another layout at run
            ' time.
            Return "rptListaOtpremnica.rpt"
        End Get
        Set(ByVal value As String)
            'Do nothing
        End Set
    End Property

    Public Overrides Property NewGenerator() As Boolean
        Get
            Return True
        End Get
        Set(ByVal value As Boolean)
            'Do nothing
        End Set
    End Property

    Public Overrides Property FullResourceName() As String
        Get
            ' This must equal the embedded resource name, built as "SmartOffice" + "." +
            ' "rptListaOtpremnica.rpt". If it does not match, the layout is not found under this
            ' name.
            Return "SmartOffice.rptListaOtpremnica.rpt"
        End Get
        Set(ByVal value As String)
            'Do nothing
        End Set
    End Property

    ''' <summary>
    ''' Hidden from property grids and from designer serialization, because the value is read from
    ''' the loaded layout on each call. The string must match the layout's own section name.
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
    Public ReadOnly Property ReportHeaderSection1() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            ' The three report-header properties differ only in the name they pass, so each one
            ' depends on a section with exactly that name existing in the layout.
            Return Me.ReportDefinition.Sections("ReportHeaderSection1")
        End Get
    End Property

    <Browsable(False), _
     DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property ReportHeaderSection2() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return Me.ReportDefinition.Sections("ReportHeaderSection2")
        End Get
    End Property

    <Browsable(False), _
     DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property ReportHeaderSection3() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return Me.ReportDefinition.Sections("ReportHeaderSection3")
        End Get
    End Property

    <Browsable(False), _
     DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Section1() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            ' Position 0 is the first section in layout order. If a section is added before it,
            ' this property returns that new section instead.
            Return Me.ReportDefinition.Sections(0)
        End Get
    End Property
End Class
