' Ties this report class to its embedded layout by resource name and exposes four of the layout's
' report footer sections as typed properties. Each section property looks up
' ReportDefinition.Sections by a fixed name string, so these strings must match the section names
' in the embedded layout.
Imports System.ComponentModel

' The report class of rptPregledRealizacijeRobno.rpt, written as the program's other report classes are; its layout is not in
' the repository (see README).
Public Class rptPregledRealizacijeRobno
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass

    ''' <summary>
    ''' The setters of the three overridden properties discard the value, so the resource names
    ''' can't be changed at run time.
    ''' </summary>
    Public Overrides Property ResourceName() As String
        Get
            Return "rptPregledRealizacijeRobno.rpt"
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

    ''' <summary>
    ''' Adds the SmartOffice namespace prefix to the same file name that ResourceName returns, so
    ''' both must change together.
    ''' </summary>
    Public Overrides Property FullResourceName() As String
        Get
            Return "SmartOffice.rptPregledRealizacijeRobno.rpt"
        End Get
        Set(ByVal value As String)
            'Do nothing
        End Set
    End Property

    ''' <summary>
    ''' These attributes keep the section properties out of property grids and out of
    ''' designer-generated code.
    ''' </summary>
    <Browsable(False), _
     DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property ReportFooterSection1() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            ' The section is looked up by its name string, so renaming it in the layout breaks
            ' this property only when it is read.
            Return Me.ReportDefinition.Sections("ReportFooterSection1")
        End Get
    End Property

    <Browsable(False), _
     DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property ReportFooterSection2() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return Me.ReportDefinition.Sections("ReportFooterSection2")
        End Get
    End Property

    <Browsable(False), _
     DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property ReportFooterSection3() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return Me.ReportDefinition.Sections("ReportFooterSection3")
        End Get
    End Property

    <Browsable(False), _
     DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property ReportFooterSection4() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return Me.ReportDefinition.Sections("ReportFooterSection4")
        End Get
    End Property
End Class
