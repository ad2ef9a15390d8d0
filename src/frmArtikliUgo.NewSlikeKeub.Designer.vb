Partial Class frmArtikliUgo
    Inherits DevExpress.XtraEditors.XtraForm

    Friend WithEvents nudPrinter As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents chkSlike As System.Windows.Forms.CheckBox
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents btnSlike As System.Windows.Forms.Button
    Friend WithEvents picKasa As System.Windows.Forms.PictureBox
    Friend WithEvents GroupBox12 As System.Windows.Forms.GroupBox
    Friend WithEvents rbOmanNe As System.Windows.Forms.RadioButton
    Friend WithEvents rbOmanDa As System.Windows.Forms.RadioButton
    Friend WithEvents nudRokUpotrebe As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents GroupBox13 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox14 As System.Windows.Forms.GroupBox
    Friend WithEvents cboSortVrstaArtikla As System.Windows.Forms.ComboBox
    Friend WithEvents rbMenuArtikl As System.Windows.Forms.RadioButton
    Public Sub New()
        MyBase.New()

        mAutoGenPlu = GetSetting("Bratenex", "OM", "AutoGenGastroPlu", "0")
        myVrstaArtikla = -1
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        Me.BackColor = postavi_boje(Me)
        DevExpress.XtraEditors.Controls.Localizer.Active = New MsgBoxLocalizer

        ' Add any initialization after the InitializeComponent() call.

    End Sub
    Friend WithEvents rbTrosak As System.Windows.Forms.RadioButton
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents nudIDOdjelaVanjski As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents nudIDArtiklaVanjski As System.Windows.Forms.NumericUpDown
    Friend WithEvents btnSviArtikli As System.Windows.Forms.Button
    Friend WithEvents lblIDArtikla As System.Windows.Forms.Label
    Friend WithEvents TabPage5 As System.Windows.Forms.TabPage
    Friend WithEvents cboGrupaKeub As System.Windows.Forms.ComboBox
    Friend WithEvents chkKeub As System.Windows.Forms.CheckBox
    Friend WithEvents cboPodgrupaKeub As System.Windows.Forms.ComboBox
    Friend WithEvents lblNemaIdentifikatora As System.Windows.Forms.Label
    Friend WithEvents cboIdent5 As System.Windows.Forms.ComboBox
    Friend WithEvents cboIdent4 As System.Windows.Forms.ComboBox
    Friend WithEvents cboIdent3 As System.Windows.Forms.ComboBox
    Friend WithEvents cboIdent2 As System.Windows.Forms.ComboBox
    Friend WithEvents cboIdent1 As System.Windows.Forms.ComboBox
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents lblSlika As System.Windows.Forms.Label
    Friend WithEvents btnBrisiSliku As System.Windows.Forms.Button
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents cboSkladistenje As System.Windows.Forms.ComboBox
    Friend WithEvents chkObvezneOpcije As System.Windows.Forms.CheckBox
    Friend WithEvents cboJMJDodatno As System.Windows.Forms.ComboBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents nudKoefJMJDodatno As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents cboUvoznik As System.Windows.Forms.ComboBox
    Friend WithEvents cboZemljaPodrijetla As System.Windows.Forms.ComboBox
    Friend WithEvents cboProizvodjac As System.Windows.Forms.ComboBox
End Class
