Imports System.ComponentModel

' The report class of rptKnjigaPopisa_SLO.rpt, written as the program's other report classes are; its layout is not in
' the repository (see README).
Public Class rptKnjigaPopisa_SLO
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass

    Public Overrides Property ResourceName() As String
        Get
            Return "rptKnjigaPopisa_SLO.rpt"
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
            Return "SmartOffice.rptKnjigaPopisa_SLO.rpt"
        End Get
        Set(ByVal value As String)
            'Do nothing
        End Set
    End Property
End Class
