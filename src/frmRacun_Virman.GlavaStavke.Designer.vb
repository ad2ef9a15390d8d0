Partial Class frmRacun_Virman
    Inherits DevExpress.XtraEditors.XtraForm

    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents dtpDospijece As System.Windows.Forms.DateTimePicker
    Friend WithEvents lblDospijece As System.Windows.Forms.Label
    Friend WithEvents nudBroj As System.Windows.Forms.NumericUpDown
    Friend WithEvents btnUpdateGlave As System.Windows.Forms.Button
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents nudID As System.Windows.Forms.NumericUpDown
    Friend WithEvents txtNapomena As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents lblKupac As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents cboMT As System.Windows.Forms.ComboBox
    Friend WithEvents dtpDatum As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents nudSumaBrutto As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents nudSumaNettoIznos As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudSumaPopust As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudSumaNetto As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label

    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents txtJMJ As System.Windows.Forms.TextBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents dgvRacuni As System.Windows.Forms.DataGridView
    Friend WithEvents nudRB As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudFakturna As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudIznosPDV As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblIznosPDV As System.Windows.Forms.Label
    Friend WithEvents nudRabatIznos As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudStopa As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblStopa As System.Windows.Forms.Label
    Friend WithEvents nudRabatPosto As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblRabatPosto As System.Windows.Forms.Label
    Friend WithEvents nudVPC As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblVPC As System.Windows.Forms.Label
    Friend WithEvents nudKolicina As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblKolicina As System.Windows.Forms.Label
    Friend WithEvents txtOpis As System.Windows.Forms.TextBox
    Friend WithEvents txtNazivArtikla As System.Windows.Forms.TextBox
    Friend WithEvents txtEAN As System.Windows.Forms.TextBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents nudIDArtikla As System.Windows.Forms.NumericUpDown
End Class
