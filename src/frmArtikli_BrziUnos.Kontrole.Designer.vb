Partial Class frmArtikli_BrziUnos
  Inherits DevExpress.XtraEditors.XtraForm

  Friend WithEvents dgvArtikli As System.Windows.Forms.DataGridView
  Friend WithEvents btnBrisi As System.Windows.Forms.Button
  Friend WithEvents GroupBox14 As System.Windows.Forms.GroupBox
  Friend WithEvents btnNoviUnos As System.Windows.Forms.Button
  Friend WithEvents cboPorez2 As System.Windows.Forms.ComboBox
  Friend WithEvents lblPorez2 As System.Windows.Forms.Label
  Friend WithEvents GroupBox11 As System.Windows.Forms.GroupBox
  Friend WithEvents rbHrana As System.Windows.Forms.RadioButton
  Friend WithEvents rbPice As System.Windows.Forms.RadioButton
  Friend WithEvents nudPrinter As System.Windows.Forms.NumericUpDown
  Friend WithEvents Label25 As System.Windows.Forms.Label
  Friend WithEvents cboPP As System.Windows.Forms.ComboBox
  Friend WithEvents lblPP As System.Windows.Forms.Label
  Friend WithEvents cboPorez As System.Windows.Forms.ComboBox
  Friend WithEvents Label10 As System.Windows.Forms.Label
  Friend WithEvents cboOdjel As System.Windows.Forms.ComboBox
  Friend WithEvents Label11 As System.Windows.Forms.Label
  Friend WithEvents Label1 As System.Windows.Forms.Label
  Friend WithEvents txtStraniNaziv As System.Windows.Forms.TextBox
  Friend WithEvents Label14 As System.Windows.Forms.Label
  Friend WithEvents cboJMJ As System.Windows.Forms.ComboBox
  Friend WithEvents nudIDArtikla As System.Windows.Forms.NumericUpDown
  Friend WithEvents Label4 As System.Windows.Forms.Label
  Friend WithEvents txtNazivKasa As System.Windows.Forms.TextBox
  Friend WithEvents Label3 As System.Windows.Forms.Label
  Friend WithEvents Label2 As System.Windows.Forms.Label
  Friend WithEvents txtNazivArtikla As System.Windows.Forms.TextBox
  Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
  Friend WithEvents picAktivan As System.Windows.Forms.PictureBox
  Friend WithEvents picNeaktivan As System.Windows.Forms.PictureBox
  Friend WithEvents rbAktivanNE As System.Windows.Forms.RadioButton
  Friend WithEvents rbAktivanDA As System.Windows.Forms.RadioButton
  Friend WithEvents GroupBox12 As System.Windows.Forms.GroupBox
  Friend WithEvents rbOmanNe As System.Windows.Forms.RadioButton
  Friend WithEvents rbOmanDa As System.Windows.Forms.RadioButton
  Friend WithEvents chkDozvoljenPopust As System.Windows.Forms.CheckBox
  Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
  Friend WithEvents dgvNormativ As System.Windows.Forms.DataGridView
  Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
  Friend WithEvents dgvCijene As System.Windows.Forms.DataGridView

End Class
