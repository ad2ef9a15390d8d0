' Designer-generated half of a DevExpress XtraForm that declares the form's buttons, inputs,
' labels and grid-column fields and frees the designer's component container when the form is
' disposed. All fields are Friend WithEvents, so the other part of this partial class can bind
' handlers to them with Handles clauses.
Imports DevExpress.XtraBars
Imports SmartOffice.Util
Imports System.Data.OracleClient
Imports DevExpress.XtraEditors
Imports System.ComponentModel
Imports System.Data.SqlClient
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmPovratnicaTrg
    Inherits DevExpress.XtraEditors.XtraForm

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes sure the base XtraForm cleanup still runs even when disposing the
        ' component container throws.
        Try
            ' Managed components are released only on an explicit Dispose (disposing True); during
            ' finalization disposing is False and the container must not be touched, and the
            ' Nothing check covers a form that never created it.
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
    ''' With WithEvents, assigning a new object to one of these fields unhooks every Handles-bound
    ''' handler from the old object and hooks it to the new one.
    ''' </summary>
    Friend WithEvents btnOtkljucaj As System.Windows.Forms.Button
    Friend WithEvents nudNesukladno As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label15 As System.Windows.Forms.Label
    ''' <summary>
    ''' These DataGridViewTextBoxColumn fields are the grid's column objects; renaming one changes
    ''' the member name other code in the class uses to reach it.
    ''' </summary>
    Friend WithEvents IDGlave As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents BrStavke As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents EAN As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents IDArtikla As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Naziv As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Kolicina As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents KolicinaNesukladno As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents NC As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents FakturnaCijena As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Rabat As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents RabatIznos As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Marza As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents MarzaIznos As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PDVID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PDVStopa As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PDVIznos As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ambalaza As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents MPC As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents nudGridIndex As System.Windows.Forms.NumericUpDown
    Friend WithEvents chkKonsignacija As System.Windows.Forms.CheckBox
    Friend WithEvents chkSlobodniUnosCijene As System.Windows.Forms.CheckBox
    Friend WithEvents lblZaliha As System.Windows.Forms.Label
    Friend WithEvents lblZalihaTXT As System.Windows.Forms.Label
    Friend WithEvents dtpDatumZaklj As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents btnInfo As System.Windows.Forms.Button
    Friend WithEvents btn_ambalaza As System.Windows.Forms.Button

End Class
