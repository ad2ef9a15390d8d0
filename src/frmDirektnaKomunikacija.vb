Public Class frmDirektnaKomunikacija
    Inherits DevExpress.XtraEditors.XtraForm

    Friend WithEvents chkAdresar As New System.Windows.Forms.CheckBox
    Friend WithEvents chkOdjeli As New System.Windows.Forms.CheckBox
    Friend WithEvents chkMT As New System.Windows.Forms.CheckBox
    Friend WithEvents chkBrivovik As New System.Windows.Forms.CheckBox
    Friend WithEvents chkOperateri As New System.Windows.Forms.CheckBox
    Friend WithEvents chkArtikli As New System.Windows.Forms.CheckBox
    Friend WithEvents chkCjenik As New System.Windows.Forms.CheckBox
    Friend WithEvents chkVrstePlacanja As New System.Windows.Forms.CheckBox
    Friend WithEvents chkJMJ As New System.Windows.Forms.CheckBox
    Friend WithEvents chkNormativi As New System.Windows.Forms.CheckBox
    Friend WithEvents chkOdaberiSveBrivovik As New System.Windows.Forms.CheckBox

    Public Function Slanje_JMJ(ByVal conn As SqlClient.SqlConnection, ByVal MT As Integer, ByVal a As Boolean, ByVal b As Boolean) As Boolean
        Return False
    End Function
    Public Function Slanje_Odjeli(ByVal conn As SqlClient.SqlConnection, ByVal MT As Integer, ByVal a As Boolean, ByVal c As Long, ByVal d As Long, ByVal b As Boolean) As Boolean
        Return False
    End Function
    Public Function Slanje_Identifikatora(ByVal conn As SqlClient.SqlConnection, ByVal MT As Integer, ByVal a As Boolean, ByVal b As Boolean) As Boolean
        Return False
    End Function
    Public Function Slanje_POSPrinteri(ByVal conn As SqlClient.SqlConnection, ByVal MT As Integer, ByVal a As Boolean, ByVal b As Boolean) As Boolean
        Return False
    End Function
    Public Function Slanje_Pregledi(ByVal conn As SqlClient.SqlConnection, ByVal MT As Integer, ByVal a As Boolean, ByVal b As Boolean) As Boolean
        Return False
    End Function
    Public Function Slanje_Porezi(ByVal conn As SqlClient.SqlConnection, ByVal MT As Integer, ByVal a As Boolean, ByVal b As Boolean, ByVal drzava As Integer) As Boolean
        Return False
    End Function
    Public Function Slanje_Artikli(ByVal conn As SqlClient.SqlConnection, ByVal MT As Integer, ByVal a As Boolean, ByVal b As Boolean, ByVal drzava As Integer, ByVal c As Long) As Boolean
        Return False
    End Function

End Class
