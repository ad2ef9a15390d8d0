Partial Class frmArtikliUgo
    Inherits DevExpress.XtraEditors.XtraForm

    Friend WithEvents txtOpcija3 As System.Windows.Forms.TextBox
    Friend WithEvents btnOpcije3 As System.Windows.Forms.Button
    Friend WithEvents nudOpcija3 As System.Windows.Forms.NumericUpDown
    Friend WithEvents txtOpcija2 As System.Windows.Forms.TextBox
    Friend WithEvents btnOpcije2 As System.Windows.Forms.Button
    Friend WithEvents nudOpcija2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents txtOpcija1 As System.Windows.Forms.TextBox
    Friend WithEvents btnOpcije1 As System.Windows.Forms.Button
    Friend WithEvents nudOpcija1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents GroupBox9 As System.Windows.Forms.GroupBox
    Friend WithEvents lblGrupaIdent1 As System.Windows.Forms.Label
    Friend WithEvents lblGrupaIdent5 As System.Windows.Forms.Label
    Friend WithEvents lblGrupaIdent2 As System.Windows.Forms.Label
    Friend WithEvents lblGrupaIdent4 As System.Windows.Forms.Label
    Friend WithEvents lblGrupaIdent3 As System.Windows.Forms.Label
    Friend WithEvents gbPP As System.Windows.Forms.GroupBox
    Friend WithEvents rbPPNe As System.Windows.Forms.RadioButton
    Friend WithEvents rbPPDa As System.Windows.Forms.RadioButton
    Friend WithEvents cboPP As System.Windows.Forms.ComboBox
    Friend WithEvents lblPP As System.Windows.Forms.Label
    Friend WithEvents cboPorez As System.Windows.Forms.ComboBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents cboOdjel As System.Windows.Forms.ComboBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents rbProizSastojak As System.Windows.Forms.RadioButton
    Friend WithEvents rbSastojak As System.Windows.Forms.RadioButton
    Friend WithEvents rbUsluga As System.Windows.Forms.RadioButton
    Friend WithEvents rbProdajni As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox11 As System.Windows.Forms.GroupBox
    Friend WithEvents rbHrana As System.Windows.Forms.RadioButton
    Friend WithEvents rbPice As System.Windows.Forms.RadioButton
    Friend WithEvents chkUskladjenje As System.Windows.Forms.CheckBox
    Friend WithEvents nudKalo As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label13 As System.Windows.Forms.Label
End Class
