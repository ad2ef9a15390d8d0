Partial Class frmPregledRealizacijeRobno
    Inherits DevExpress.XtraEditors.XtraForm

    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents gbDatum As System.Windows.Forms.GroupBox
    Friend WithEvents cboKasa As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cboMT As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents dtpDatumOd As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents dtpDatumDo As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cboOperater As System.Windows.Forms.ComboBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents btnPrikazi As System.Windows.Forms.Button
    Friend WithEvents btnIspis As System.Windows.Forms.Button
    Friend WithEvents btnOdustani As System.Windows.Forms.Button
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents PregledRobnoBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents RenveRiaDataSet As SmartOffice.RenveRiaDataSet
    Friend WithEvents gbRepka As System.Windows.Forms.GroupBox
    Friend WithEvents rbBezRep As System.Windows.Forms.RadioButton
    Friend WithEvents rbSaRep As System.Windows.Forms.RadioButton
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents txtEAN As System.Windows.Forms.TextBox
    Friend WithEvents lblNazivArtikla As System.Windows.Forms.Label
    Friend WithEvents lblMT As System.Windows.Forms.Label
    Friend WithEvents lblPLU As System.Windows.Forms.Label
    Friend WithEvents lblOper As System.Windows.Forms.Label
    Friend WithEvents cboIdentifikatori As System.Windows.Forms.ComboBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents cboOdjeli As System.Windows.Forms.ComboBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents chkMenu As System.Windows.Forms.CheckBox
    Friend WithEvents chkProizvodni As System.Windows.Forms.CheckBox
    Friend WithEvents chkUsluga As System.Windows.Forms.CheckBox
    Friend WithEvents chkProdajni As System.Windows.Forms.CheckBox
    Friend WithEvents chkAmbSTAKLO As System.Windows.Forms.CheckBox
    Friend WithEvents chkAmbALFE As System.Windows.Forms.CheckBox
    Friend WithEvents chkAmbPET As System.Windows.Forms.CheckBox
    Friend WithEvents chkTrgovacki As System.Windows.Forms.CheckBox
    Friend WithEvents chkTrosak As System.Windows.Forms.CheckBox
    Friend WithEvents rbSastojci As System.Windows.Forms.RadioButton
End Class
