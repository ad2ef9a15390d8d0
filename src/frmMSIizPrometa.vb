Public Class frmMSIizPrometa

    Public Sub New()
        InitializeComponent()
    End Sub

    Public _IDdok As Long
    Public _Godina As Integer
    Public _Datum_do As Date
    Public _MT As Integer
    Public _MT_izlaz As Integer
    Public _MTNaziv As String = ""

End Class
