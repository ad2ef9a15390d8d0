<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmPrimkaUGO_DEV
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

    Friend WithEvents gbStavke As System.Windows.Forms.GroupBox
    Friend WithEvents nudCijenaSPDV As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblCijenaSPDV As System.Windows.Forms.Label
    Friend WithEvents btnRabatNaRabat As System.Windows.Forms.Button
    Friend WithEvents lblZaliha As System.Windows.Forms.Label
    Friend WithEvents lblZalihaTXT As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents nudPDV As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudPDVID As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudPDVP As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblNazivArtikla As System.Windows.Forms.Label
    Friend WithEvents nudIznos As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudCijenaJMJ As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudKolicinaJMJ As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudRB As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudIDArtikla As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents txtEAN As System.Windows.Forms.TextBox
    Friend WithEvents nudRabat As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudUdioJMJ As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudCijena As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudKolicina As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents dgvPrimkaUGO As System.Windows.Forms.DataGridView
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents btnOdustani As System.Windows.Forms.Button
    Friend WithEvents btnIspis As System.Windows.Forms.Button
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents nudIDPrimke As System.Windows.Forms.NumericUpDown
    Friend WithEvents btnUpdateGlave As System.Windows.Forms.Button
    Friend WithEvents dtpDatum As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cboDobavljac As System.Windows.Forms.ComboBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents txtDokument As System.Windows.Forms.TextBox
    Friend WithEvents nudZbrojStavki As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudBruttoIznosDokumenta As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents nudNettoIznosDokumenta As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblStatusDok As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents nudGodina As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents btnUlazniPDV As System.Windows.Forms.Button
    Friend WithEvents btnNoviUnos As System.Windows.Forms.Button
    Friend WithEvents nudGridIndex As System.Windows.Forms.NumericUpDown
    Friend WithEvents btnOtkljucaj As System.Windows.Forms.Button
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents btnZakljuci As System.Windows.Forms.Button
    Friend WithEvents btnBriši As System.Windows.Forms.Button
    Friend WithEvents btnSpremi As System.Windows.Forms.Button
    Friend WithEvents nudBroj As System.Windows.Forms.NumericUpDown
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cboMT As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents nudTecaj As System.Windows.Forms.NumericUpDown
    Friend WithEvents txtValuta As System.Windows.Forms.TextBox
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents nudCijena_Valuta As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ZamijeniArtiklToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ObrišiArtiklToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnInfo As System.Windows.Forms.Button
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
    Friend WithEvents PDVID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PDVStopa As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PDVIznos As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Sifra As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents NCValuta As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents txtRacun As System.Windows.Forms.TextBox
    Friend WithEvents Label24 As System.Windows.Forms.Label

End Class
