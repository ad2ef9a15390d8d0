' Declares the controls of a DevExpress XtraForm as one designer-generated part of a partial
' class, together with the disposal of the form's component container. Each control is a Friend
' WithEvents field, so event handlers can attach to it through Handles clauses, and other code in
' the same assembly can reach it directly. Dispose releases the components container first and
' then hands off to the base form.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmPrimkaTrg
    Inherits DevExpress.XtraEditors.XtraForm

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Try/Finally makes the base form's disposal run even if releasing the components
        ' throws.
        Try
            ' disposing is False when the call comes from a finalizer, where managed objects must
            ' not be touched. components is Nothing unless it has been assigned, so the check
            ' avoids a NullReferenceException.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' This call runs last, so the base XtraForm frees its own resources and window handle
            ' after the form's components are released.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Because the controls are declared WithEvents, assigning a new instance to a field moves its
    ''' Handles-bound event handlers to that new control.
    ''' </summary>
    Friend WithEvents chkKalkulacijaOK As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' A NumericUpDown returns its value through Value as a Decimal and keeps it within the
    ''' control's Minimum and Maximum, so amounts read from these controls are bounded by those
    ''' settings.
    ''' </summary>
    Friend WithEvents nudFakturna As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudRabatP As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudRabatKN As System.Windows.Forms.NumericUpDown
    Friend WithEvents btnUcitaj As System.Windows.Forms.Button
    Friend WithEvents lblStatusDok As System.Windows.Forms.Label
    Friend WithEvents btnDeklaracije As System.Windows.Forms.Button
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    ''' <summary>
    ''' The grid columns are held as fields, so code can refer to a column by its field instead of
    ''' by an index or a name string.
    ''' </summary>
    Friend WithEvents IDGlave As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents BrStavke As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents EAN As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents IDArtikla As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Naziv As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Kolicina As System.Windows.Forms.DataGridViewTextBoxColumn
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
    Friend WithEvents Iznos As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents btnOtkljucaj As System.Windows.Forms.Button
    Friend WithEvents lblZaliha As System.Windows.Forms.Label
    Friend WithEvents lblZalihaTXT As System.Windows.Forms.Label
    Friend WithEvents nudGridIndex As System.Windows.Forms.NumericUpDown
    Friend WithEvents btnNoviUnos As System.Windows.Forms.Button
    Friend WithEvents chkKonsignacija As System.Windows.Forms.CheckBox
    Friend WithEvents dtpDatumZaklj As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents btnUlazniPDV As System.Windows.Forms.Button
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents nudBruttoIznosDokumenta As System.Windows.Forms.NumericUpDown
    Friend WithEvents pnlUdio As System.Windows.Forms.Panel
    Friend WithEvents nudUdioJMJ As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents nudUnesenaKolicina As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents btn_ambalaza As System.Windows.Forms.Button

End Class
