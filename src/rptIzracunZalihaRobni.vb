' Binds the embedded layout rptIzracunZalihaRobni.rpt to a typed report class with fixed resource
' names and an ignored setter on each name property. It exposes two sections purely by their
' position in the layout.
Imports System.ComponentModel

' The report class of rptIzracunZalihaRobni.rpt, written as the program's other report classes are; its layout is not in
' the repository (see README).
Public Class rptIzracunZalihaRobni
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass

    Public Overrides Property ResourceName() As String
        Get
            Return "rptIzracunZalihaRobni.rpt"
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
            ' This must match the embedded resource name: "SmartOffice" + "." +
            ' "rptIzracunZalihaRobni.rpt".
            Return "SmartOffice.rptIzracunZalihaRobni.rpt"
        End Get
        Set(ByVal value As String)
            'Do nothing
        End Set
    End Property

    <Browsable(False), _
     DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Section2() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            ' Position 1 is the second section, counting from 0. Adding or reordering sections in
            ' the layout changes which section this returns.
            Return Me.ReportDefinition.Sections(1)
        End Get
    End Property

    <Browsable(False), _
     DesignerSerializationVisibilityAttribute(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Section3() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            ' Position 2 is the third section, so this property and Section2 both shift if a
            ' section is inserted earlier in the layout.
            Return Me.ReportDefinition.Sections(2)
        End Get
    End Property
End Class
