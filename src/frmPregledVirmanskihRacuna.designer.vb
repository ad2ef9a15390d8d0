<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPregledVirmanskihRacuna
    Inherits DevExpress.XtraEditors.XtraForm

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents dtpDatumOd As System.Windows.Forms.DateTimePicker
    Friend WithEvents cboKupac As System.Windows.Forms.ComboBox
    Friend WithEvents dtpDatumDo As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cboMT As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents btnPrikazi As System.Windows.Forms.Button
    Friend WithEvents btnOdustani As System.Windows.Forms.Button
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents dgGlava As System.Windows.Forms.DataGridView
    Friend WithEvents gbZbirno As System.Windows.Forms.GroupBox
    Friend WithEvents rbZbirnoNE As System.Windows.Forms.RadioButton
    Friend WithEvents rbZbirnoDA As System.Windows.Forms.RadioButton
    Friend WithEvents btnFaktura As System.Windows.Forms.Button
    Friend WithEvents RenveRiaDataSet As Global.SmartOffice.RenveRiaDataSet
    Friend WithEvents FaktureBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Odabir As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents rbNefakturirano As System.Windows.Forms.RadioButton
    Friend WithEvents rbFakturirano As System.Windows.Forms.RadioButton
    Friend WithEvents btnIspisSvihFakturiranih As System.Windows.Forms.Button
    Friend WithEvents btnPromjenaTeksta As System.Windows.Forms.Button
    Friend WithEvents dtpDatumFakture As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents rbSortPoBroju As System.Windows.Forms.RadioButton
    Friend WithEvents rbSortPoDatumu As System.Windows.Forms.RadioButton
    Friend WithEvents btnOtkljucaj As System.Windows.Forms.Button
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents IspisFakture As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents chkIspisDatuma As System.Windows.Forms.CheckBox
    Friend WithEvents chkOznaciRacune As System.Windows.Forms.CheckBox
    Friend WithEvents btnFakturirajVI As System.Windows.Forms.Button
    Friend WithEvents cb_poBrFakture As System.Windows.Forms.CheckBox
    Friend WithEvents btnRobno As System.Windows.Forms.Button
End Class
