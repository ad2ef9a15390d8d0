' Declares the designer-managed half of a DevExpress XtraForm: the form's buttons, labels, text
' boxes, numeric editors, combo boxes, date picker, grid with its columns, binding source and
' typed data set, all as Friend WithEvents fields. It also disposes the designer's component
' container. Any event handlers that use Handles clauses depend on these fields keeping their
' WithEvents declarations. The Imports bring SQL client, Excel interop, interop services and
' raw-printer helper types into scope for every part of this partial class.
Imports System.Data.SqlClient
Imports Excel = Microsoft.Office.Interop.Excel
Imports System.Runtime.InteropServices
Imports RawPrinterHelperClass

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmPovratUGO
    Inherits DevExpress.XtraEditors.XtraForm

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes the base class dispose its window handle and controls even if
        ' disposing the component container throws.
        Try
            ' When disposing is False, the call comes from the finalizer, and managed objects must
            ' not be touched. The container can also be Nothing if no designer component needed
            ' one.
            If disposing AndAlso components IsNot Nothing Then
                ' This releases non-visual components held in the container, such as the binding
                ' source and data set if the designer registered them there.
                components.Dispose()
            End If
        Finally
            ' This runs last on every path so that the base form's own cleanup is never skipped.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents fields let handlers declared with Handles attach automatically. Assigning a new
    ''' control to one of these fields moves those handlers to the new instance and detaches them
    ''' from the old one.
    ''' </summary>
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents btnUcitaj As System.Windows.Forms.Button
    Friend WithEvents btnZakljuci As System.Windows.Forms.Button
    Friend WithEvents btnBrisi As System.Windows.Forms.Button
    Friend WithEvents btnSpremi As System.Windows.Forms.Button
    Friend WithEvents btnIspis As System.Windows.Forms.Button
    Friend WithEvents btnOdustani As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents lblStatusDok As System.Windows.Forms.Label
    Friend WithEvents txtNapomena As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    ''' <summary>
    ''' A NumericUpDown value is a Decimal clamped to the control's Minimum and Maximum, so code
    ''' reading it as an integer key must convert it and cannot see values outside that range.
    ''' </summary>
    Friend WithEvents nudIDPov As System.Windows.Forms.NumericUpDown
    Friend WithEvents btnUpdateGlave As System.Windows.Forms.Button
    Friend WithEvents cboDobavljac As System.Windows.Forms.ComboBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents dtpDatum As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents nudGodina As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents nudBroj As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cboMT As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents nudIDArtikla As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblNazivArtikla As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtEAN As System.Windows.Forms.TextBox
    Friend WithEvents nudRB As System.Windows.Forms.NumericUpDown
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents nudIznos As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudCijenaJMJ As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudKolicinaJMJ As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents nudUdioJMJ As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents nudCijena As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents nudKolicina As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents dgvPovratUGO As System.Windows.Forms.DataGridView
    Friend WithEvents PovratUGOBindingSource As System.Windows.Forms.BindingSource
    ''' <summary>
    ''' The field and its type share the name RenveRiaDataSet. The Global prefix makes the type
    ''' reference resolve from the root namespace instead of to this field.
    ''' </summary>
    Friend WithEvents RenveRiaDataSet As Global.SmartOffice.RenveRiaDataSet
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents nudPDV As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudPDVID As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudPDVP As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents btnOtkljucaj As System.Windows.Forms.Button
    Friend WithEvents nudNesukladno As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label18 As System.Windows.Forms.Label
    ''' <summary>
    ''' These are Friend text-box column fields, so code in the same assembly can reach a column
    ''' directly instead of looking it up by name in the grid's Columns collection.
    ''' </summary>
    Friend WithEvents BrStavke As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents IDArtikla As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents NazivArtikla As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Kolicina As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents KolicinaJMJ As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents KolicinaNesukladno As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents NC As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents NCJMJ As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents UdioJMJ As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Iznos As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Sifra As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PDVID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PDVStopa As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PDVIznos As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>
    ''' This is another Decimal-valued numeric editor, also limited to its configured Minimum and
    ''' Maximum.
    ''' </summary>
    Friend WithEvents nudGridIndex As System.Windows.Forms.NumericUpDown
    Friend WithEvents chkSlobodniUnosCijene As System.Windows.Forms.CheckBox
    Friend WithEvents btnInfo As System.Windows.Forms.Button
    ''' <summary>
    ''' This is the last designer field. New controls added in the designer get their declarations
    ''' here and their setup in InitializeComponent.
    ''' </summary>
    Friend WithEvents btn_ambalaza As System.Windows.Forms.Button

End Class
