' Declares the form's private state (an ADO connection and recordset, a SQL connection string
' builder and status flags) along with its construction and disposal, which releases designer
' components before the base form.
Imports ADODB
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports VB = Microsoft.VisualBasic

Imports Infragistics.Win.UltraWinGrid

Imports SmartOffice.StaticClass
Imports BaseProject


Partial Public Class frmKonekcija2
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer

    Dim cnAcc As New ADODB.Connection
    Dim rs As New ADODB.Recordset

    Private _ConnectionBuilder As New System.Data.SqlClient.SqlConnectionStringBuilder
    Private KonekcijaOK As Boolean = False

    Private mConnString As String = ""

    Private PostojeMT As Boolean = False
    Private PostojeOper As Boolean = False

    Private mUpdateKonekcije As Boolean = False
    Private mPrinteriLoad As Boolean = False

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' Components are released only on explicit disposal; when disposing is False (the
            ' finalizer path), managed objects must not be touched.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Placed in Finally so the base form is disposed even if releasing the components
            ' throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
