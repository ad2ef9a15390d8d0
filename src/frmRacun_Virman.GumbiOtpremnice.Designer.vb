Partial Class frmRacun_Virman
    Inherits DevExpress.XtraEditors.XtraForm

    Friend WithEvents btnZakljuci As System.Windows.Forms.Button
    Friend WithEvents btnBriši As System.Windows.Forms.Button
    Friend WithEvents btnSpremi As System.Windows.Forms.Button
    Friend WithEvents btnIspis As System.Windows.Forms.Button
    Friend WithEvents btnOdustani As System.Windows.Forms.Button

    Friend WithEvents nudPDVID As System.Windows.Forms.NumericUpDown

    Friend WithEvents lblStatusDok As System.Windows.Forms.Label

    Friend WithEvents nudGodina As System.Windows.Forms.NumericUpDown

    Friend WithEvents nudIDPartner As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblRabatIznos As System.Windows.Forms.Label
    Friend WithEvents lblFakturna As System.Windows.Forms.Label
    Friend WithEvents nudAmbalaza As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblAmbalaza As System.Windows.Forms.Label
    Friend WithEvents nudOdgoda As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents nudVrstaKupca As System.Windows.Forms.NumericUpDown
    Friend WithEvents gbIzvoz As System.Windows.Forms.GroupBox
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents nudTecaj As System.Windows.Forms.NumericUpDown
    Friend WithEvents chkOtpremnica As System.Windows.Forms.CheckBox
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents pnlUkupno As System.Windows.Forms.Panel
    Friend WithEvents lblOtpremnice As System.Windows.Forms.Label
    Friend WithEvents nudBrojOtpremnice As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblFakturaIzOtpremnice As System.Windows.Forms.Label
    Friend WithEvents nudIDOtpremnice As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblAuto As System.Windows.Forms.Label

    Friend WithEvents nudNC As System.Windows.Forms.NumericUpDown

    Friend WithEvents nudMarzaP As System.Windows.Forms.NumericUpDown

    Friend WithEvents nudMarzaKn As System.Windows.Forms.NumericUpDown

    Friend WithEvents nudMPC As System.Windows.Forms.NumericUpDown

    Friend WithEvents cboValuta As System.Windows.Forms.ComboBox
    Friend WithEvents chkDevizni As System.Windows.Forms.CheckBox
    Friend WithEvents txtNapomena2 As System.Windows.Forms.TextBox
    Friend WithEvents lblZaliha As System.Windows.Forms.Label
    Friend WithEvents lblZalihaTXT As System.Windows.Forms.Label
    Friend WithEvents btnIspisOtpremnice As System.Windows.Forms.Button
    Friend WithEvents chkKonsignacija As System.Windows.Forms.CheckBox
    Friend WithEvents btnOtkljucaj As System.Windows.Forms.Button
    Friend WithEvents dtpDatumZaklj As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label1 As System.Windows.Forms.Label

    Friend WithEvents nudPovNaknada As System.Windows.Forms.NumericUpDown

    Friend WithEvents Label5 As System.Windows.Forms.Label

    Friend WithEvents btnUcitaj As System.Windows.Forms.Button

    Friend WithEvents lblIsporuka As System.Windows.Forms.Label

    Friend WithEvents cboIsporuka As System.Windows.Forms.ComboBox
    Friend WithEvents cboMTDrugeDrzave As System.Windows.Forms.ComboBox
    Friend WithEvents lblMTDrugeDrzave As System.Windows.Forms.Label
    Friend WithEvents cboOslobodjenja As System.Windows.Forms.ComboBox
    Friend WithEvents lblOslobodjenje As System.Windows.Forms.Label
    Friend WithEvents chkTrg As System.Windows.Forms.CheckBox
    Friend WithEvents pnlDodatniPorezi As System.Windows.Forms.Panel
End Class
