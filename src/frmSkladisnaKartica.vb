' Declares the designer half of a partial DevExpress XtraForm, which holds the form's controls
' while the form's behaviour lives in its other partial part. The controls are inputs
' (nudIDArtikla, txtEAN, cboMT, nudGodina), a DataGridView with eleven text columns, several
' NumericUpDown value fields, a progress bar, a check box and four buttons. Dispose releases the
' designer's component container before the base form disposes itself. Every control is a Friend
' WithEvents field, so handlers in the other partial part can attach to it with Handles clauses.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmSkladisnaKartica
    Inherits DevExpress.XtraEditors.XtraForm

    'XtraForm overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The base dispose sits in Finally so it still runs if disposing the component list
        ' throws.
        Try
            ' Disposing is False when called from the finalizer, and other managed objects must
            ' not be touched then. Components stays Nothing when the designer added nothing that
            ' needs the container.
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
    ''' Assigning a new control to any WithEvents field detaches the Handles-bound handlers from the
    ''' old instance and attaches them to the new one. Replacing a field's control in code therefore
    ''' moves its events, but it does not move the control on the form.
    ''' </summary>
    Friend WithEvents cboMT As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents nudIDArtikla As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblNazivArtikla As System.Windows.Forms.Label
    Friend WithEvents txtEAN As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents btnIspis As System.Windows.Forms.Button
    Friend WithEvents btnPrikazi As System.Windows.Forms.Button
    Friend WithEvents btnOdustani As System.Windows.Forms.Button
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents nudGodina As System.Windows.Forms.NumericUpDown
    ''' <summary>
    ''' The BindingSource and the typed DataSet are components rather than visible controls. Holding
    ''' them as fields lets the form's code reach the same instances the designer configured.
    ''' </summary>
    Friend WithEvents DTSkladisnaKarticaBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents RenveRiaDataSet As SmartOffice.RenveRiaDataSet
    Friend WithEvents lblProgNazivArtikla As System.Windows.Forms.Label
    Friend WithEvents pbAzuriranje As System.Windows.Forms.ProgressBar
    Friend WithEvents lblNapomenaSaldo As System.Windows.Forms.Label
    Friend WithEvents lblStanje As System.Windows.Forms.Label
    Friend WithEvents nudStanje As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblMPC As System.Windows.Forms.Label
    Friend WithEvents nudMPC As System.Windows.Forms.NumericUpDown
    ''' <summary>
    ''' The order of these eleven column fields does not set their on-screen order. That comes from
    ''' each column's DisplayIndex or from the order in which the columns are added to
    ''' DataGridView1.
    ''' </summary>
    Friend WithEvents Datum1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ident As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DatumDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DokumentDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents BrojDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents UlazDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents IzlazDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents NC As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents MPCDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents SaldoDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents NV As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents lblIzlaz As System.Windows.Forms.Label
    Friend WithEvents nudIzlaz As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblUlaz As System.Windows.Forms.Label
    Friend WithEvents nudUlaz As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblStanjeX As System.Windows.Forms.Label
    Friend WithEvents nudStanjex As System.Windows.Forms.NumericUpDown
    Friend WithEvents chkZbirniPrikaz As System.Windows.Forms.CheckBox
    Friend WithEvents btnPS As System.Windows.Forms.Button

End Class
