' Designer half of a DevExpress XtraForm partial class. It holds the form's numeric entry boxes,
' labels, check box and button as fields, and releases the designer's component container when the
' form is disposed.
#Region "IMPORTI"

Imports SmartOffice.FormMain
Imports SmartKnjizenje.COMMON
Imports System.Data.Odbc
Imports System.Data.SqlClient
Imports System.Drawing
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports System.ComponentModel
Imports DevExpress.XtraReports.UI
Imports DevExpress.XtraEditors

#End Region

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmPreradaUGO
    Inherits DevExpress.XtraEditors.XtraForm

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' Components are freed only on an explicit dispose, not from a finalizer, and only if
            ' the container was ever created.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' This sits in Finally so the base form still releases its own resources even if
            ' disposing the container throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets methods elsewhere in this partial class attach to these controls' events
    ''' through Handles clauses.
    ''' </summary>
    Friend WithEvents nudMPC As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents nudVPC As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudVPCInterna As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudTrosak As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudPodgrupaKeub As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudGrupaKeub As System.Windows.Forms.NumericUpDown
    Friend WithEvents chkKeub As System.Windows.Forms.CheckBox
    Friend WithEvents btnOtkljucaj As System.Windows.Forms.Button

#Region "VARIJABLE"

#End Region

End Class
