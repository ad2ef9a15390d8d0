' Designer-generated half of a DevExpress XtraForm that declares its child controls, grid columns
' and context-menu items as WithEvents fields, so event handlers can attach to them with Handles
' clauses. Dispose first releases the components container, then always passes control to the base
' class.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmPrimkaUGO
    Inherits DevExpress.XtraEditors.XtraForm

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes sure MyBase.Dispose still runs even if disposing the container throws,
        ' so the form's own handle and resources are always released.
        Try
            ' Only an explicit Dispose call (disposing = True) touches managed objects, because
            ' during finalization they may already be collected. The container stays Nothing if no
            ' container-owned component was ever created.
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
    ''' Because these fields are WithEvents, assigning a new control to one of them moves any
    ''' Handles-bound handlers from the old instance to the new one.
    ''' </summary>
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents btnOtkljucaj As System.Windows.Forms.Button
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents lblZaliha As System.Windows.Forms.Label
    Friend WithEvents lblZalihaTXT As System.Windows.Forms.Label
    Friend WithEvents btnRabatNaRabat As System.Windows.Forms.Button
    ''' <summary>
    ''' NumericUpDown stores a Decimal value and clamps anything assigned outside its
    ''' Minimum..Maximum range, so totals shown in these boxes are bounded by those settings.
    ''' </summary>
    Friend WithEvents nudGridIndex As System.Windows.Forms.NumericUpDown
    Friend WithEvents btnNoviUnos As System.Windows.Forms.Button
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents nudNettoIznosDokumenta As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents nudZbrojStavki As System.Windows.Forms.NumericUpDown
    ''' <summary>
    ''' The two menu items below belong to this strip. A grid or other control has to reference it
    ''' through its ContextMenuStrip property for it to appear on right-click.
    ''' </summary>
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ZamijeniArtiklToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ObrišiArtiklToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnUlazniPDV As System.Windows.Forms.Button
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents nudBruttoIznosDokumenta As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudCijenaSPDV As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblCijenaSPDV As System.Windows.Forms.Label
    ''' <summary>
    ''' These fields hold DataGridViewTextBoxColumn objects. Each one defines a grid column, not a
    ''' row value, so cell data is read through the rows.
    ''' </summary>
    Friend WithEvents BrStavke As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents IDArtikla As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents NazivArtikla As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Kolicina As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents KolicinaJMJ As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents NC As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents NCJMJ As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Rabat As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents UdioJMJ As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Iznos As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Sifra As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PDVID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PDVStopa As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PDVIznos As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Vrsta As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents btnInfo As System.Windows.Forms.Button
    Friend WithEvents txtRacun As System.Windows.Forms.TextBox
    Friend WithEvents Label23 As System.Windows.Forms.Label
    ''' <summary>
    ''' Radio buttons in the same parent container uncheck each other automatically.
    ''' </summary>
    Friend WithEvents rb_prikazuj_zadnju_primku As System.Windows.Forms.RadioButton
    Friend WithEvents btn_ambalaza As System.Windows.Forms.Button
    Friend WithEvents lbl_dobavljac As System.Windows.Forms.Label
    Friend WithEvents txt_dobavljac As System.Windows.Forms.TextBox

End Class
