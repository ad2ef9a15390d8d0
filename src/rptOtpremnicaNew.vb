' Binds the embedded layout rptOtpremnicaNew.rpt to a typed report class with fixed resource
' names. It exposes five sections, each found by name in the live ReportDefinition. Because every
' lookup here is by name, reordering sections in the layout does not change what these properties
' return. Renaming a section in the layout does break the matching property.
Imports System.ComponentModel
Imports CrystalDecisions.CrystalReports.Engine

''' <summary>
''' Typed wrapper over the embedded rptOtpremnicaNew.rpt (the layout itself is not in the repository). Sections
''' are reached by their names in the layout.
''' </summary>
Public Class rptOtpremnicaNew
    Inherits ReportClass

    ''' <summary>
    ''' Set without a parameter list still receives the implicit value argument, and this setter
    ''' discards it, just as the other setters in the class do.
    ''' </summary>
    Public Overrides Property ResourceName() As String
        Get
            Return "rptOtpremnicaNew.rpt"
        End Get
        Set
            'Do nothing
        End Set
    End Property

    Public Overrides Property NewGenerator() As Boolean
        Get
            Return True
        End Get
        Set
            'Do nothing
        End Set
    End Property

    Public Overrides Property FullResourceName() As String
        Get
            ' This must equal "SmartOffice" + "." + "rptOtpremnicaNew.rpt", the
            ' namespace-qualified name of the embedded file.
            Return "SmartOffice.rptOtpremnicaNew.rpt"
        End Get
        Set
            'Do nothing
        End Set
    End Property

    ''' <summary>
    ''' The short attribute name DesignerSerializationVisibility resolves to the same attribute
    ''' class that the other files spell out in full. Together with Browsable(False), it keeps the
    ''' property out of property grids and designer code.
    ''' </summary>
    <Browsable(False), _
     DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property PageHeaderSection4() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return Me.ReportDefinition.Sections("PageHeaderSection4")
        End Get
    End Property

    <Browsable(False), _
     DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property PageHeaderSection5() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return Me.ReportDefinition.Sections("PageHeaderSection5")
        End Get
    End Property

    <Browsable(False), _
     DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Section2() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            ' rptOtpremnica reaches its Section2 as Sections(1), but this class looks the section
            ' up by name, so this one needs a section named exactly "Section2" in the layout.
            Return Me.ReportDefinition.Sections("Section2")
        End Get
    End Property

    <Browsable(False), _
     DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Section3() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            ' The same rule applies here: the lookup depends on the section's name rather than its
            ' position.
            Return Me.ReportDefinition.Sections("Section3")
        End Get
    End Property

    <Browsable(False), _
     DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property PageFooterSection2() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return Me.ReportDefinition.Sections("PageFooterSection2")
        End Get
    End Property
End Class
