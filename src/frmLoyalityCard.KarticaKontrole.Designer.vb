Partial Class frmLoyalityCard
    Inherits DevExpress.XtraEditors.XtraForm

    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents dgLoyalityCard As System.Windows.Forms.DataGridView
    Friend WithEvents txtNapomena As System.Windows.Forms.TextBox
    Friend WithEvents dtpVrijediDo As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpKorisnikOd As System.Windows.Forms.DateTimePicker
    Friend WithEvents txtOIB As System.Windows.Forms.TextBox
    Friend WithEvents txtEmail As System.Windows.Forms.TextBox
    Friend WithEvents txtAdresa As System.Windows.Forms.TextBox
    Friend WithEvents txtKorisnik As System.Windows.Forms.TextBox
    Friend WithEvents txtKartica As System.Windows.Forms.TextBox
    Friend WithEvents lblnapomena As System.Windows.Forms.Label
    Friend WithEvents lblvrijedido As System.Windows.Forms.Label
    Friend WithEvents lblvrijediod As System.Windows.Forms.Label
    Friend WithEvents lbloib As System.Windows.Forms.Label
    Friend WithEvents lblmail As System.Windows.Forms.Label
    Friend WithEvents lbladresa As System.Windows.Forms.Label
    Friend WithEvents lblkorisnik As System.Windows.Forms.Label
    Friend WithEvents lblkartica As System.Windows.Forms.Label
    Friend WithEvents SerialPort1 As System.IO.Ports.SerialPort
    Friend WithEvents txtGrad As System.Windows.Forms.TextBox
    Friend WithEvents lblgrad As System.Windows.Forms.Label
    Friend WithEvents btnOdustani As System.Windows.Forms.Button
    Friend WithEvents btnBrisi As System.Windows.Forms.Button
    Friend WithEvents btnSpremi As System.Windows.Forms.Button
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents lblrazlog As System.Windows.Forms.Label
    Friend WithEvents txtRazlogNeaktivnosti As System.Windows.Forms.TextBox
    Friend WithEvents picAktivan As System.Windows.Forms.PictureBox
    Friend WithEvents picNeaktivan As System.Windows.Forms.PictureBox
    Friend WithEvents rbAktivanNE As System.Windows.Forms.RadioButton
    Friend WithEvents rbAktivanDA As System.Windows.Forms.RadioButton
    Friend WithEvents nudPTT As System.Windows.Forms.NumericUpDown
    Friend WithEvents cboRFIDPort As System.Windows.Forms.ComboBox
    Friend WithEvents btnProcitajRFID As System.Windows.Forms.Button
    Friend WithEvents dgv As System.Windows.Forms.DataGridView
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents cboCijena As System.Windows.Forms.ComboBox
    Friend WithEvents rbCijena As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents rbPopust As System.Windows.Forms.RadioButton
    Friend WithEvents Label1 As System.Windows.Forms.Label
End Class
