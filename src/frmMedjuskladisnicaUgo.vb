' Designer half of a partial form class built on a DevExpress XtraForm. It owns the component
' container and a Dispose override that releases that container before the base form. It also
' declares WithEvents fields for labels, numeric up-down inputs, grid text box columns and
' buttons.
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports System.Data.SqlClient

Imports DevExpressLocalization


<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmMedjuskladisnicaUgo
    Inherits DevExpress.XtraEditors.XtraForm

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes the base XtraForm dispose run even if releasing the component
        ' container throws.
        Try
            ' Components are released only on an explicit Dispose(True) and only when a container
            ' was created, so a finalizer call or an empty form skips this step.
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
    ''' WithEvents lets Handles clauses in the class attach to these controls' events.
    ''' </summary>
    Friend WithEvents Label20 As System.Windows.Forms.Label
    ''' <summary>
    ''' nudVPCInterna, nudMarzaP and nudMarzaKn share their names, minus the prefix, with the grid
    ''' columns VPCInterna, MarzaP and MarzaKn declared below.
    ''' </summary>
    Friend WithEvents nudVPCInterna As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents nudMarzaP As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudMarzaKn As System.Windows.Forms.NumericUpDown
    ''' <summary>
    ''' Each item row is built from these text box columns, with PDVID, PDVStopa and PDVIznos kept
    ''' beside Iznos.
    ''' </summary>
    Friend WithEvents BrStavke As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents IDArtikla As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents NazivArtikla As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Kolicina As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents KolicinaJMJ As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents NC As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents NcJmj As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents UdioJMJ As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Iznos As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Sifra As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PDVID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PDVStopa As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PDVIznos As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents VPCInterna As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents MarzaP As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents MarzaKn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents btnInfo As System.Windows.Forms.Button
    Friend WithEvents btnProdArtikli As System.Windows.Forms.Button
    Friend WithEvents btn_izprometa As System.Windows.Forms.Button
    Friend WithEvents btn_ambalaza As System.Windows.Forms.Button

End Class
