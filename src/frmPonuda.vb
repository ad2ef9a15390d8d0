' Declares the designer-maintained half of a partial form class built on the DevExpress XtraForm
' base. It holds the component container and the control fields that the other half of the class
' wires up and uses. Dispose releases the container's components before handing off to the base
' form. Every control field is declared WithEvents, so Handles clauses elsewhere in the class can
' attach to its events.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmPonuda
    Inherits DevExpress.XtraEditors.XtraForm

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Try/Finally makes the base form's Dispose run even if disposing the components
        ' throws, so the base form's resources are still released.
        Try
            ' Components are released only on an explicit dispose, because on the finalizer path
            ' (disposing False) other managed objects must not be touched. The field stays Nothing
            ' when the designer created no component that needs a container, hence the check.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Passing disposing through lets the XtraForm base run the matching managed or
            ' unmanaged cleanup.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets the other half of the class bind handlers with Handles clauses, and
    ''' assigning a new control to one of these fields moves those handlers to it.
    ''' </summary>
    Friend WithEvents btnSpremi As System.Windows.Forms.Button
    Friend WithEvents btnIspis As System.Windows.Forms.Button
    Friend WithEvents btnOdustani As System.Windows.Forms.Button
    ''' <summary>
    ''' A NumericUpDown's Value is a Decimal clamped to its Minimum and Maximum, so code reading
    ''' these fields gets a Decimal within the range set on the control.
    ''' </summary>
    Friend WithEvents nudPDVID As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblStatusDok As System.Windows.Forms.Label
    Friend WithEvents nudGodina As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblRabatIznos As System.Windows.Forms.Label
    Friend WithEvents lblFakturna As System.Windows.Forms.Label
    ''' <summary>
    ''' These fields are grid column objects rather than data, and row cells can be indexed by them
    ''' or by their Name.
    ''' </summary>
    Friend WithEvents ID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents BrStavke As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents EAN As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents IDArtikla As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents NazivArtikla As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Kolicina As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents JMJ As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents NC As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents MPC As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents RabatIznos As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Marza As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents MarzaIznos As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PDVID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PDV_P As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PDVIznos As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ambalaza As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents VPC As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Rabat As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Napomena As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents FakturnaCijena As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Iznos As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents nudAmbalaza As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblAmbalaza As System.Windows.Forms.Label
    Friend WithEvents nudOdgoda As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents nudVrstaKupca As System.Windows.Forms.NumericUpDown
    Friend WithEvents gbIzvoz As System.Windows.Forms.GroupBox
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents nudTecaj As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents pnlUkupno As System.Windows.Forms.Panel
    Friend WithEvents nudNC As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudMarzaP As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudMarzaKn As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudMPC As System.Windows.Forms.NumericUpDown
    Friend WithEvents cboValuta As System.Windows.Forms.ComboBox
    Friend WithEvents chkDevizni As System.Windows.Forms.CheckBox
    Friend WithEvents chkBezPoreza As System.Windows.Forms.CheckBox
    Friend WithEvents txtNapomena2 As System.Windows.Forms.TextBox
    Friend WithEvents lblZaliha As System.Windows.Forms.Label
    Friend WithEvents lblZalihaTXT As System.Windows.Forms.Label
    ''' <summary>
    ''' A DateTimePicker's Value is always a DateTime and cannot be empty, so an unset date can only
    ''' be shown through its checkbox if one is enabled.
    ''' </summary>
    Friend WithEvents dtpDatumZaklj As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents nudPovNaknada As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtPartnerID As System.Windows.Forms.TextBox
    Friend WithEvents btnOtkljucaj As System.Windows.Forms.Button
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' Radio buttons that share a parent container are mutually exclusive, so checking one of these
    ''' clears the other when both sit in the same container.
    ''' </summary>
    Friend WithEvents rb_pdv2 As System.Windows.Forms.RadioButton
    Friend WithEvents rb_pdv1 As System.Windows.Forms.RadioButton

End Class
