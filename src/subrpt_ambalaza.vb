' Binds the subrpt_ambalaza.rpt definition to a ReportClass. The name properties tell the Crystal
' engine which embedded resource to load, and five properties give typed access to the report's
' sections by position.
Option Strict Off
Option Explicit On

Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.ReportSource
Imports CrystalDecisions.Shared
Imports System
Imports System.ComponentModel

Public Class subrpt_ambalaza
    Inherits ReportClass


    Public Sub New()
        MyBase.New()
    End Sub

    ''' <summary>
    ''' Returns a fixed file name, and assignments are ignored, so the resource cannot be redirected
    ''' at run time.
    ''' </summary>
    Public Overrides Property ResourceName() As String
        Get
            Return "subrpt_ambalaza.rpt"
        End Get
        Set(ByVal value As String)
            ' Do nothing
        End Set
    End Property

    ''' <summary>
    ''' Always True, and the setter discards the value.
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
    ''' The embedded resource must be stored under exactly this namespace-qualified name for the
    ''' report definition to be found.
    ''' </summary>
    Public Overrides Property FullResourceName() As String
        Get
            Return "SmartOffice.subrpt_ambalaza.rpt"
        End Get
        Set(ByVal value As String)
            ' Do nothing
        End Set
    End Property

    ''' <summary>
    ''' Sections are zero-based, so Section1 maps to index 0 and Section5 to index 4. A definition
    ''' with fewer sections has no entry at the higher indexes. Browsable(False) and Hidden
    ''' visibility keep these properties out of the designer and out of the code it saves.
    ''' </summary>
    <Browsable(False), _
     DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Section1() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return Me.ReportDefinition.Sections(0)
        End Get
    End Property

    <Browsable(False), _
     DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Section2() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return Me.ReportDefinition.Sections(1)
        End Get
    End Property

    <Browsable(False), _
     DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Section3() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return Me.ReportDefinition.Sections(2)
        End Get
    End Property

    <Browsable(False), _
     DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Section4() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return Me.ReportDefinition.Sections(3)
        End Get
    End Property

    <Browsable(False), _
     DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)> _
    Public ReadOnly Property Section5() As CrystalDecisions.CrystalReports.Engine.Section
        Get
            Return Me.ReportDefinition.Sections(4)
        End Get
    End Property

End Class
