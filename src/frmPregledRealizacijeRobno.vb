' Declares the designer-held part of a DevExpress form: its disposal logic and the control fields
' that event handlers elsewhere in the class attach to. Dispose releases the designer's component
' container before the base form cleans itself up.
Imports Infragistics.Win.UltraWinGrid

Imports Infragistics.Win
Imports System.ComponentModel

Imports clsReports

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmPregledRealizacijeRobno
    Inherits DevExpress.XtraEditors.XtraForm

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Try/Finally makes the base form's Dispose run even if disposing the components
        ' throws.
        Try
            ' Components are released only on an explicit dispose, not from the finalizer, and
            ' only if the designer created a container.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets Handles clauses in the class bind to these controls' events, and Friend
    ''' exposes them to the rest of the assembly.
    ''' </summary>
    Friend WithEvents PopustUK2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Odjel2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents IDArtikla2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents chkPDV2 As System.Windows.Forms.CheckBox
    Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
    Friend WithEvents dgvOtpremnica As System.Windows.Forms.DataGridView
    Friend WithEvents lblUkupnoOtp As System.Windows.Forms.Label
    Friend WithEvents nudUkupnoOtp As System.Windows.Forms.NumericUpDown
    Friend WithEvents NazivArtikla3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents NC3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents MPC3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Kolicina3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ProsProdaja3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ProsNabava3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PopustUK3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Odjel3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents IDArtikla3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cboPDV As System.Windows.Forms.ComboBox
    Friend WithEvents lblPDV As System.Windows.Forms.Label
    ''' <summary>
    ''' This button is a DevExpress control, unlike the WinForms controls above, but its events are
    ''' wired the same way.
    ''' </summary>
    Friend WithEvents btnExcel As DevExpress.XtraEditors.SimpleButton

End Class
