Imports System.ComponentModel
Imports CrystalDecisions.CrystalReports.Engine

''' <summary>
''' Typed wrapper over the embedded rptPregledPoOperaterima.rpt (the layout itself is not in the repository). Sections
''' are reached by their names in the layout.
''' </summary>
Public Class rptPregledPoOperaterima
    Inherits ReportClass

    Public Overrides Property ResourceName() As String
        Get
            Return "rptPregledPoOperaterima.rpt"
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
            Return "SmartOffice.rptPregledPoOperaterima.rpt"
        End Get
        Set
            'Do nothing
        End Set
    End Property
End Class
