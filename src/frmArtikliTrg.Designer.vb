Partial Class frmArtikliTrg
    Inherits DevExpress.XtraEditors.XtraForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle23 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmArtikliTrg))
        Dim DataGridViewCellStyle29 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle31 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle26 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle33 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle34 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle35 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle36 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle37 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle38 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle32 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle20 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle21 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle22 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.dgArtikli = New System.Windows.Forms.DataGridView()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.txtPretragaPoSifri = New System.Windows.Forms.TextBox()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.cboOdjeliSort = New System.Windows.Forms.ComboBox()
        Me.btnSviArtikli = New System.Windows.Forms.Button()
        Me.txtTraziSifraBarcode = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.txtPretraga = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.cboTemplate = New System.Windows.Forms.ComboBox()
        Me.lbltemplate = New System.Windows.Forms.Label()
        Me.txtSifra = New System.Windows.Forms.TextBox()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.nudPrinter = New System.Windows.Forms.NumericUpDown()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.txtStraniNaziv = New System.Windows.Forms.TextBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.nudDirTipka = New System.Windows.Forms.NumericUpDown()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.nudSifraNaVagi = New System.Windows.Forms.NumericUpDown()
        Me.GroupBox8 = New System.Windows.Forms.GroupBox()
        Me.rbNaVaguNE = New System.Windows.Forms.RadioButton()
        Me.rbNaVaguDA = New System.Windows.Forms.RadioButton()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.txtSifraBarcode = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.cboJMJ = New System.Windows.Forms.ComboBox()
        Me.nudIDArtikla = New System.Windows.Forms.NumericUpDown()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtNazivKasa = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtNazivArtikla = New System.Windows.Forms.TextBox()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.cboPorez2 = New System.Windows.Forms.ComboBox()
        Me.lblPorez2 = New System.Windows.Forms.Label()
        Me.cboUvoznik = New System.Windows.Forms.ComboBox()
        Me.cboZemljaPodrijetla = New System.Windows.Forms.ComboBox()
        Me.cboProizvodjac = New System.Windows.Forms.ComboBox()
        Me.cboPorez = New System.Windows.Forms.ComboBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.nudAmbalaza = New System.Windows.Forms.NumericUpDown()
        Me.cboOdjel = New System.Windows.Forms.ComboBox()
        Me.nudKalo = New System.Windows.Forms.NumericUpDown()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.rbProizvodniTrg = New System.Windows.Forms.RadioButton()
        Me.rbKonsignacija = New System.Windows.Forms.RadioButton()
        Me.rbAmbALFE = New System.Windows.Forms.RadioButton()
        Me.rbAmbSTAKLO = New System.Windows.Forms.RadioButton()
        Me.rbAmbPET = New System.Windows.Forms.RadioButton()
        Me.rbUsluga = New System.Windows.Forms.RadioButton()
        Me.rbRoba = New System.Windows.Forms.RadioButton()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.picAktivan = New System.Windows.Forms.PictureBox()
        Me.picNeaktivan = New System.Windows.Forms.PictureBox()
        Me.rbAktivanNE = New System.Windows.Forms.RadioButton()
        Me.rbAktivanDA = New System.Windows.Forms.RadioButton()
        Me.btnOdustani = New System.Windows.Forms.Button()
        Me.btnBrisi = New System.Windows.Forms.Button()
        Me.btnSpremi = New System.Windows.Forms.Button()
        Me.btnNoviUnos = New System.Windows.Forms.Button()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.lblIDArtikla = New System.Windows.Forms.Label()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.cboFinTroskovi = New System.Windows.Forms.ComboBox()
        Me.chkPOVRAT = New System.Windows.Forms.CheckBox()
        Me.chkBON = New System.Windows.Forms.CheckBox()
        Me.chkPrepaid = New System.Windows.Forms.CheckBox()
        Me.chkMiniBar = New System.Windows.Forms.CheckBox()
        Me.txtVanjskiID = New System.Windows.Forms.TextBox()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.chkObavezanKupac = New System.Windows.Forms.CheckBox()
        Me.txtRadarPCode = New System.Windows.Forms.TextBox()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.rbOmanNe = New System.Windows.Forms.RadioButton()
        Me.rbOmanDa = New System.Windows.Forms.RadioButton()
        Me.chkOtvoreniOpis = New System.Windows.Forms.CheckBox()
        Me.chkLozUlje = New System.Windows.Forms.CheckBox()
        Me.cbOpasnaTvar = New System.Windows.Forms.CheckBox()
        Me.chkPlaviDizel = New System.Windows.Forms.CheckBox()
        Me.cboSastav = New System.Windows.Forms.ComboBox()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.txtNapomenaPlacanje2 = New System.Windows.Forms.TextBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.txtNapomenaPlacanje = New System.Windows.Forms.TextBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.chkDozvoljenUnosCijeneUsluga = New System.Windows.Forms.CheckBox()
        Me.chkDozvoljenHAKPopust = New System.Windows.Forms.CheckBox()
        Me.chkHotel = New System.Windows.Forms.CheckBox()
        Me.chkUskladjenje = New System.Windows.Forms.CheckBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.nudIDOdjelaVanjski = New System.Windows.Forms.NumericUpDown()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.nudIDArtiklaVanjski = New System.Windows.Forms.NumericUpDown()
        Me.txtSifra_Barcode1 = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.txtNaziv1 = New System.Windows.Forms.TextBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.btnGlavniEan = New System.Windows.Forms.Button()
        Me.dgEAN = New System.Windows.Forms.DataGridView()
        Me.GlavniEAN = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.EAN = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.IDArtikla1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.EANBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.RenveRiaDataSet = New SmartOffice.RenveRiaDataSet()
        Me.txtEAN = New System.Windows.Forms.TextBox()
        Me.btnDodajEAN = New System.Windows.Forms.Button()
        Me.btnBrisiEAN = New System.Windows.Forms.Button()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.GroupBox7 = New System.Windows.Forms.GroupBox()
        Me.dgvIdent = New System.Windows.Forms.DataGridView()
        Me.IDGrupe = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.NazivGrupe = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.IdentID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.NazivIdent = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Odabir = New System.Windows.Forms.DataGridViewImageColumn()
        Me.Brisanje = New System.Windows.Forms.DataGridViewImageColumn()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.GroupBox16 = New System.Windows.Forms.GroupBox()
        Me.btnBrisiSliku2ndDisplay = New System.Windows.Forms.Button()
        Me.lblSlika2ndDisplay = New System.Windows.Forms.Label()
        Me.btnPostaviSliku2ndDisplay = New System.Windows.Forms.Button()
        Me.pic2ndDisplay = New System.Windows.Forms.PictureBox()
        Me.GroupBox13 = New System.Windows.Forms.GroupBox()
        Me.btnBrisiSliku = New System.Windows.Forms.Button()
        Me.lblSlika = New System.Windows.Forms.Label()
        Me.btnSlike = New System.Windows.Forms.Button()
        Me.chkSlike = New System.Windows.Forms.CheckBox()
        Me.picKasa = New System.Windows.Forms.PictureBox()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.TabPage5 = New System.Windows.Forms.TabPage()
        Me.btnSpremi2 = New System.Windows.Forms.Button()
        Me.dgvArtikliDrzave = New System.Windows.Forms.DataGridView()
        Me.IDDrzave = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Drzava = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Naziv = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.NazivKasa = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.txtVanjskiID2 = New System.Windows.Forms.TextBox()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.txtNazivKasa2 = New System.Windows.Forms.TextBox()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.txtNaziv2 = New System.Windows.Forms.TextBox()
        Me.cboPDV2 = New System.Windows.Forms.ComboBox()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.cboDrzavaPovezivanja = New System.Windows.Forms.ComboBox()
        Me.Label49 = New System.Windows.Forms.Label()
        Me.TabPage7 = New System.Windows.Forms.TabPage()
        Me.nudIdMapiranja = New System.Windows.Forms.NumericUpDown()
        Me.nudUdioJMJ = New System.Windows.Forms.NumericUpDown()
        Me.Label51 = New System.Windows.Forms.Label()
        Me.cboPartner = New System.Windows.Forms.ComboBox()
        Me.txtJMJPartner = New System.Windows.Forms.TextBox()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.txtNazivpartner = New System.Windows.Forms.TextBox()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.txtIDpartner = New System.Windows.Forms.TextBox()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.btn_brisi_mapiranje = New System.Windows.Forms.Button()
        Me.btn_spremi_mapiranje = New System.Windows.Forms.Button()
        Me.btn_novo_mapiranje = New System.Windows.Forms.Button()
        Me.grd_mapiranja = New System.Windows.Forms.DataGridView()
        Me.id_artikla_mapiranje = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.id_artikla = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.iddobavljac = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.NazivTvrtke = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.id_artikladob = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.naziv_artikladob = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.udio_jmj = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.jmj_artikla_dob = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.chkAmbalaza = New System.Windows.Forms.CheckBox()
        CType(Me.dgArtikli, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.nudPrinter, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudDirTipka, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudSifraNaVagi, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox8.SuspendLayout()
        CType(Me.nudIDArtikla, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox4.SuspendLayout()
        CType(Me.nudAmbalaza, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudKalo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        CType(Me.picAktivan, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picNeaktivan, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        CType(Me.nudIDOdjelaVanjski, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudIDArtiklaVanjski, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox3.SuspendLayout()
        CType(Me.dgEAN, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EANBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RenveRiaDataSet, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage3.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        CType(Me.dgvIdent, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage4.SuspendLayout()
        Me.GroupBox16.SuspendLayout()
        CType(Me.pic2ndDisplay, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox13.SuspendLayout()
        CType(Me.picKasa, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage5.SuspendLayout()
        CType(Me.dgvArtikliDrzave, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage7.SuspendLayout()
        CType(Me.nudIdMapiranja, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudUdioJMJ, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grd_mapiranja, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'dgArtikli
        '
        Me.dgArtikli.AllowUserToAddRows = False
        Me.dgArtikli.AllowUserToDeleteRows = False
        Me.dgArtikli.AllowUserToResizeColumns = False
        Me.dgArtikli.AllowUserToResizeRows = False
        Me.dgArtikli.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.dgArtikli.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgArtikli.Cursor = System.Windows.Forms.Cursors.Hand
        DataGridViewCellStyle23.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle23.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle23.Font = New System.Drawing.Font("Tahoma", 8.25!)
        DataGridViewCellStyle23.ForeColor = System.Drawing.Color.FromArgb(CType(CType(32, Byte), Integer), CType(CType(31, Byte), Integer), CType(CType(53, Byte), Integer))
        DataGridViewCellStyle23.SelectionBackColor = System.Drawing.Color.MidnightBlue
        DataGridViewCellStyle23.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle23.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgArtikli.DefaultCellStyle = DataGridViewCellStyle23
        Me.dgArtikli.GridColor = System.Drawing.Color.LightSteelBlue
        resources.ApplyResources(Me.dgArtikli, "dgArtikli")
        Me.dgArtikli.MultiSelect = False
        Me.dgArtikli.Name = "dgArtikli"
        Me.dgArtikli.ReadOnly = True
        Me.dgArtikli.RowHeadersVisible = False
        DataGridViewCellStyle29.ForeColor = System.Drawing.Color.MidnightBlue
        Me.dgArtikli.RowsDefaultCellStyle = DataGridViewCellStyle29
        Me.dgArtikli.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgArtikli.TabStop = False
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox1.Controls.Add(Me.txtPretragaPoSifri)
        Me.GroupBox1.Controls.Add(Me.Label28)
        Me.GroupBox1.Controls.Add(Me.Label23)
        Me.GroupBox1.Controls.Add(Me.cboOdjeliSort)
        Me.GroupBox1.Controls.Add(Me.btnSviArtikli)
        Me.GroupBox1.Controls.Add(Me.txtTraziSifraBarcode)
        Me.GroupBox1.Controls.Add(Me.Label12)
        Me.GroupBox1.Controls.Add(Me.txtPretraga)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.dgArtikli)
        resources.ApplyResources(Me.GroupBox1, "GroupBox1")
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabStop = False
        '
        'txtPretragaPoSifri
        '
        resources.ApplyResources(Me.txtPretragaPoSifri, "txtPretragaPoSifri")
        Me.txtPretragaPoSifri.Name = "txtPretragaPoSifri"
        Me.txtPretragaPoSifri.TabStop = False
        '
        'Label28
        '
        resources.ApplyResources(Me.Label28, "Label28")
        Me.Label28.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label28.Name = "Label28"
        '
        'Label23
        '
        resources.ApplyResources(Me.Label23, "Label23")
        Me.Label23.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label23.Name = "Label23"
        '
        'cboOdjeliSort
        '
        Me.cboOdjeliSort.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cboOdjeliSort, "cboOdjeliSort")
        Me.cboOdjeliSort.FormattingEnabled = True
        Me.cboOdjeliSort.Name = "cboOdjeliSort"
        '
        'btnSviArtikli
        '
        Me.btnSviArtikli.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnSviArtikli.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.btnSviArtikli, "btnSviArtikli")
        Me.btnSviArtikli.ForeColor = System.Drawing.Color.MidnightBlue
        Me.btnSviArtikli.Name = "btnSviArtikli"
        Me.btnSviArtikli.TabStop = False
        Me.btnSviArtikli.UseVisualStyleBackColor = True
        '
        'txtTraziSifraBarcode
        '
        resources.ApplyResources(Me.txtTraziSifraBarcode, "txtTraziSifraBarcode")
        Me.txtTraziSifraBarcode.Name = "txtTraziSifraBarcode"
        Me.txtTraziSifraBarcode.TabStop = False
        '
        'Label12
        '
        resources.ApplyResources(Me.Label12, "Label12")
        Me.Label12.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label12.Name = "Label12"
        '
        'txtPretraga
        '
        resources.ApplyResources(Me.txtPretraga, "txtPretraga")
        Me.txtPretraga.Name = "txtPretraga"
        Me.txtPretraga.TabStop = False
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Name = "Label1"
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox2.Controls.Add(Me.cboTemplate)
        Me.GroupBox2.Controls.Add(Me.lbltemplate)
        Me.GroupBox2.Controls.Add(Me.txtSifra)
        Me.GroupBox2.Controls.Add(Me.Label27)
        Me.GroupBox2.Controls.Add(Me.nudPrinter)
        Me.GroupBox2.Controls.Add(Me.Label25)
        Me.GroupBox2.Controls.Add(Me.Label22)
        Me.GroupBox2.Controls.Add(Me.txtStraniNaziv)
        Me.GroupBox2.Controls.Add(Me.Label20)
        Me.GroupBox2.Controls.Add(Me.nudDirTipka)
        Me.GroupBox2.Controls.Add(Me.Label19)
        Me.GroupBox2.Controls.Add(Me.nudSifraNaVagi)
        Me.GroupBox2.Controls.Add(Me.GroupBox8)
        Me.GroupBox2.Controls.Add(Me.Label18)
        Me.GroupBox2.Controls.Add(Me.txtSifraBarcode)
        Me.GroupBox2.Controls.Add(Me.Label15)
        Me.GroupBox2.Controls.Add(Me.Label14)
        Me.GroupBox2.Controls.Add(Me.cboJMJ)
        Me.GroupBox2.Controls.Add(Me.nudIDArtikla)
        Me.GroupBox2.Controls.Add(Me.Label4)
        Me.GroupBox2.Controls.Add(Me.txtNazivKasa)
        Me.GroupBox2.Controls.Add(Me.Label3)
        Me.GroupBox2.Controls.Add(Me.Label2)
        Me.GroupBox2.Controls.Add(Me.txtNazivArtikla)
        resources.ApplyResources(Me.GroupBox2, "GroupBox2")
        Me.GroupBox2.ForeColor = System.Drawing.Color.White
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.TabStop = False
        '
        'cboTemplate
        '
        Me.cboTemplate.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cboTemplate.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cboTemplate, "cboTemplate")
        Me.cboTemplate.FormattingEnabled = True
        Me.cboTemplate.Name = "cboTemplate"
        '
        'lbltemplate
        '
        resources.ApplyResources(Me.lbltemplate, "lbltemplate")
        Me.lbltemplate.ForeColor = System.Drawing.Color.White
        Me.lbltemplate.Name = "lbltemplate"
        '
        'txtSifra
        '
        Me.txtSifra.BackColor = System.Drawing.SystemColors.Window
        resources.ApplyResources(Me.txtSifra, "txtSifra")
        Me.txtSifra.Name = "txtSifra"
        '
        'Label27
        '
        resources.ApplyResources(Me.Label27, "Label27")
        Me.Label27.ForeColor = System.Drawing.Color.White
        Me.Label27.Name = "Label27"
        '
        'nudPrinter
        '
        resources.ApplyResources(Me.nudPrinter, "nudPrinter")
        Me.nudPrinter.Name = "nudPrinter"
        '
        'Label25
        '
        resources.ApplyResources(Me.Label25, "Label25")
        Me.Label25.ForeColor = System.Drawing.Color.White
        Me.Label25.Name = "Label25"
        '
        'Label22
        '
        resources.ApplyResources(Me.Label22, "Label22")
        Me.Label22.ForeColor = System.Drawing.Color.White
        Me.Label22.Name = "Label22"
        '
        'txtStraniNaziv
        '
        resources.ApplyResources(Me.txtStraniNaziv, "txtStraniNaziv")
        Me.txtStraniNaziv.Name = "txtStraniNaziv"
        '
        'Label20
        '
        resources.ApplyResources(Me.Label20, "Label20")
        Me.Label20.ForeColor = System.Drawing.Color.White
        Me.Label20.Name = "Label20"
        '
        'nudDirTipka
        '
        resources.ApplyResources(Me.nudDirTipka, "nudDirTipka")
        Me.nudDirTipka.Maximum = New Decimal(New Integer() {999, 0, 0, 0})
        Me.nudDirTipka.Name = "nudDirTipka"
        '
        'Label19
        '
        resources.ApplyResources(Me.Label19, "Label19")
        Me.Label19.ForeColor = System.Drawing.Color.White
        Me.Label19.Name = "Label19"
        '
        'nudSifraNaVagi
        '
        resources.ApplyResources(Me.nudSifraNaVagi, "nudSifraNaVagi")
        Me.nudSifraNaVagi.Maximum = New Decimal(New Integer() {999, 0, 0, 0})
        Me.nudSifraNaVagi.Name = "nudSifraNaVagi"
        '
        'GroupBox8
        '
        Me.GroupBox8.Controls.Add(Me.rbNaVaguNE)
        Me.GroupBox8.Controls.Add(Me.rbNaVaguDA)
        resources.ApplyResources(Me.GroupBox8, "GroupBox8")
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.TabStop = False
        '
        'rbNaVaguNE
        '
        resources.ApplyResources(Me.rbNaVaguNE, "rbNaVaguNE")
        Me.rbNaVaguNE.Checked = True
        Me.rbNaVaguNE.Cursor = System.Windows.Forms.Cursors.Hand
        Me.rbNaVaguNE.ForeColor = System.Drawing.Color.White
        Me.rbNaVaguNE.Name = "rbNaVaguNE"
        Me.rbNaVaguNE.TabStop = True
        Me.rbNaVaguNE.UseVisualStyleBackColor = True
        '
        'rbNaVaguDA
        '
        resources.ApplyResources(Me.rbNaVaguDA, "rbNaVaguDA")
        Me.rbNaVaguDA.Cursor = System.Windows.Forms.Cursors.Hand
        Me.rbNaVaguDA.ForeColor = System.Drawing.Color.White
        Me.rbNaVaguDA.Name = "rbNaVaguDA"
        Me.rbNaVaguDA.UseVisualStyleBackColor = True
        '
        'Label18
        '
        resources.ApplyResources(Me.Label18, "Label18")
        Me.Label18.ForeColor = System.Drawing.Color.White
        Me.Label18.Name = "Label18"
        '
        'txtSifraBarcode
        '
        Me.txtSifraBarcode.BackColor = System.Drawing.SystemColors.Window
        resources.ApplyResources(Me.txtSifraBarcode, "txtSifraBarcode")
        Me.txtSifraBarcode.Name = "txtSifraBarcode"
        '
        'Label15
        '
        resources.ApplyResources(Me.Label15, "Label15")
        Me.Label15.ForeColor = System.Drawing.Color.White
        Me.Label15.Name = "Label15"
        '
        'Label14
        '
        resources.ApplyResources(Me.Label14, "Label14")
        Me.Label14.ForeColor = System.Drawing.Color.White
        Me.Label14.Name = "Label14"
        '
        'cboJMJ
        '
        Me.cboJMJ.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cboJMJ, "cboJMJ")
        Me.cboJMJ.FormattingEnabled = True
        Me.cboJMJ.Name = "cboJMJ"
        '
        'nudIDArtikla
        '
        resources.ApplyResources(Me.nudIDArtikla, "nudIDArtikla")
        Me.nudIDArtikla.Maximum = New Decimal(New Integer() {1410065407, 2, 0, 0})
        Me.nudIDArtikla.Name = "nudIDArtikla"
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.ForeColor = System.Drawing.Color.White
        Me.Label4.Name = "Label4"
        '
        'txtNazivKasa
        '
        resources.ApplyResources(Me.txtNazivKasa, "txtNazivKasa")
        Me.txtNazivKasa.Name = "txtNazivKasa"
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.ForeColor = System.Drawing.Color.White
        Me.Label3.Name = "Label3"
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.ForeColor = System.Drawing.Color.White
        Me.Label2.Name = "Label2"
        '
        'txtNazivArtikla
        '
        resources.ApplyResources(Me.txtNazivArtikla, "txtNazivArtikla")
        Me.txtNazivArtikla.Name = "txtNazivArtikla"
        '
        'GroupBox4
        '
        Me.GroupBox4.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox4.Controls.Add(Me.cboPorez2)
        Me.GroupBox4.Controls.Add(Me.lblPorez2)
        Me.GroupBox4.Controls.Add(Me.cboUvoznik)
        Me.GroupBox4.Controls.Add(Me.cboZemljaPodrijetla)
        Me.GroupBox4.Controls.Add(Me.cboProizvodjac)
        Me.GroupBox4.Controls.Add(Me.cboPorez)
        Me.GroupBox4.Controls.Add(Me.Label13)
        Me.GroupBox4.Controls.Add(Me.nudAmbalaza)
        Me.GroupBox4.Controls.Add(Me.cboOdjel)
        Me.GroupBox4.Controls.Add(Me.nudKalo)
        Me.GroupBox4.Controls.Add(Me.Label11)
        Me.GroupBox4.Controls.Add(Me.Label10)
        Me.GroupBox4.Controls.Add(Me.Label9)
        Me.GroupBox4.Controls.Add(Me.Label8)
        Me.GroupBox4.Controls.Add(Me.Label7)
        Me.GroupBox4.Controls.Add(Me.Label6)
        resources.ApplyResources(Me.GroupBox4, "GroupBox4")
        Me.GroupBox4.ForeColor = System.Drawing.Color.White
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.TabStop = False
        '
        'cboPorez2
        '
        Me.cboPorez2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cboPorez2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cboPorez2, "cboPorez2")
        Me.cboPorez2.FormattingEnabled = True
        Me.cboPorez2.Name = "cboPorez2"
        '
        'lblPorez2
        '
        resources.ApplyResources(Me.lblPorez2, "lblPorez2")
        Me.lblPorez2.ForeColor = System.Drawing.Color.White
        Me.lblPorez2.Name = "lblPorez2"
        '
        'cboUvoznik
        '
        Me.cboUvoznik.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cboUvoznik.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cboUvoznik, "cboUvoznik")
        Me.cboUvoznik.FormattingEnabled = True
        Me.cboUvoznik.Name = "cboUvoznik"
        '
        'cboZemljaPodrijetla
        '
        Me.cboZemljaPodrijetla.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cboZemljaPodrijetla.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cboZemljaPodrijetla, "cboZemljaPodrijetla")
        Me.cboZemljaPodrijetla.FormattingEnabled = True
        Me.cboZemljaPodrijetla.Name = "cboZemljaPodrijetla"
        '
        'cboProizvodjac
        '
        Me.cboProizvodjac.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cboProizvodjac.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cboProizvodjac, "cboProizvodjac")
        Me.cboProizvodjac.FormattingEnabled = True
        Me.cboProizvodjac.Name = "cboProizvodjac"
        '
        'cboPorez
        '
        Me.cboPorez.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cboPorez.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cboPorez, "cboPorez")
        Me.cboPorez.FormattingEnabled = True
        Me.cboPorez.Name = "cboPorez"
        '
        'Label13
        '
        resources.ApplyResources(Me.Label13, "Label13")
        Me.Label13.ForeColor = System.Drawing.Color.White
        Me.Label13.Name = "Label13"
        '
        'nudAmbalaza
        '
        Me.nudAmbalaza.DecimalPlaces = 2
        resources.ApplyResources(Me.nudAmbalaza, "nudAmbalaza")
        Me.nudAmbalaza.Maximum = New Decimal(New Integer() {9999, 0, 0, 0})
        Me.nudAmbalaza.Name = "nudAmbalaza"
        '
        'cboOdjel
        '
        Me.cboOdjel.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cboOdjel.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cboOdjel, "cboOdjel")
        Me.cboOdjel.FormattingEnabled = True
        Me.cboOdjel.Name = "cboOdjel"
        '
        'nudKalo
        '
        Me.nudKalo.DecimalPlaces = 2
        resources.ApplyResources(Me.nudKalo, "nudKalo")
        Me.nudKalo.Name = "nudKalo"
        '
        'Label11
        '
        resources.ApplyResources(Me.Label11, "Label11")
        Me.Label11.ForeColor = System.Drawing.Color.White
        Me.Label11.Name = "Label11"
        '
        'Label10
        '
        resources.ApplyResources(Me.Label10, "Label10")
        Me.Label10.ForeColor = System.Drawing.Color.White
        Me.Label10.Name = "Label10"
        '
        'Label9
        '
        resources.ApplyResources(Me.Label9, "Label9")
        Me.Label9.ForeColor = System.Drawing.Color.White
        Me.Label9.Name = "Label9"
        '
        'Label8
        '
        resources.ApplyResources(Me.Label8, "Label8")
        Me.Label8.ForeColor = System.Drawing.Color.White
        Me.Label8.Name = "Label8"
        '
        'Label7
        '
        resources.ApplyResources(Me.Label7, "Label7")
        Me.Label7.ForeColor = System.Drawing.Color.White
        Me.Label7.Name = "Label7"
        '
        'Label6
        '
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.ForeColor = System.Drawing.Color.White
        Me.Label6.Name = "Label6"
        '
        'GroupBox5
        '
        Me.GroupBox5.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox5.Controls.Add(Me.rbProizvodniTrg)
        Me.GroupBox5.Controls.Add(Me.rbKonsignacija)
        Me.GroupBox5.Controls.Add(Me.rbAmbALFE)
        Me.GroupBox5.Controls.Add(Me.rbAmbSTAKLO)
        Me.GroupBox5.Controls.Add(Me.rbAmbPET)
        Me.GroupBox5.Controls.Add(Me.rbUsluga)
        Me.GroupBox5.Controls.Add(Me.rbRoba)
        resources.ApplyResources(Me.GroupBox5, "GroupBox5")
        Me.GroupBox5.ForeColor = System.Drawing.Color.White
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.TabStop = False
        '
        'rbProizvodniTrg
        '
        resources.ApplyResources(Me.rbProizvodniTrg, "rbProizvodniTrg")
        Me.rbProizvodniTrg.Checked = True
        Me.rbProizvodniTrg.Cursor = System.Windows.Forms.Cursors.Hand
        Me.rbProizvodniTrg.ForeColor = System.Drawing.Color.White
        Me.rbProizvodniTrg.Name = "rbProizvodniTrg"
        Me.rbProizvodniTrg.TabStop = True
        Me.rbProizvodniTrg.UseVisualStyleBackColor = True
        '
        'rbKonsignacija
        '
        resources.ApplyResources(Me.rbKonsignacija, "rbKonsignacija")
        Me.rbKonsignacija.Cursor = System.Windows.Forms.Cursors.Hand
        Me.rbKonsignacija.ForeColor = System.Drawing.Color.White
        Me.rbKonsignacija.Name = "rbKonsignacija"
        Me.rbKonsignacija.UseVisualStyleBackColor = True
        '
        'rbAmbALFE
        '
        resources.ApplyResources(Me.rbAmbALFE, "rbAmbALFE")
        Me.rbAmbALFE.Cursor = System.Windows.Forms.Cursors.Hand
        Me.rbAmbALFE.ForeColor = System.Drawing.Color.White
        Me.rbAmbALFE.Name = "rbAmbALFE"
        Me.rbAmbALFE.UseVisualStyleBackColor = True
        '
        'rbAmbSTAKLO
        '
        resources.ApplyResources(Me.rbAmbSTAKLO, "rbAmbSTAKLO")
        Me.rbAmbSTAKLO.Cursor = System.Windows.Forms.Cursors.Hand
        Me.rbAmbSTAKLO.ForeColor = System.Drawing.Color.White
        Me.rbAmbSTAKLO.Name = "rbAmbSTAKLO"
        Me.rbAmbSTAKLO.UseVisualStyleBackColor = True
        '
        'rbAmbPET
        '
        resources.ApplyResources(Me.rbAmbPET, "rbAmbPET")
        Me.rbAmbPET.Cursor = System.Windows.Forms.Cursors.Hand
        Me.rbAmbPET.ForeColor = System.Drawing.Color.White
        Me.rbAmbPET.Name = "rbAmbPET"
        Me.rbAmbPET.UseVisualStyleBackColor = True
        '
        'rbUsluga
        '
        resources.ApplyResources(Me.rbUsluga, "rbUsluga")
        Me.rbUsluga.Cursor = System.Windows.Forms.Cursors.Hand
        Me.rbUsluga.ForeColor = System.Drawing.Color.White
        Me.rbUsluga.Name = "rbUsluga"
        Me.rbUsluga.UseVisualStyleBackColor = True
        '
        'rbRoba
        '
        resources.ApplyResources(Me.rbRoba, "rbRoba")
        Me.rbRoba.Checked = True
        Me.rbRoba.Cursor = System.Windows.Forms.Cursors.Hand
        Me.rbRoba.ForeColor = System.Drawing.Color.White
        Me.rbRoba.Name = "rbRoba"
        Me.rbRoba.TabStop = True
        Me.rbRoba.UseVisualStyleBackColor = True
        '
        'GroupBox6
        '
        Me.GroupBox6.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox6.Controls.Add(Me.picAktivan)
        Me.GroupBox6.Controls.Add(Me.picNeaktivan)
        Me.GroupBox6.Controls.Add(Me.rbAktivanNE)
        Me.GroupBox6.Controls.Add(Me.rbAktivanDA)
        resources.ApplyResources(Me.GroupBox6, "GroupBox6")
        Me.GroupBox6.ForeColor = System.Drawing.Color.White
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.TabStop = False
        '
        'picAktivan
        '
        Me.picAktivan.Image = My.Resources.Resources.green_button_32x32
        resources.ApplyResources(Me.picAktivan, "picAktivan")
        Me.picAktivan.Name = "picAktivan"
        Me.picAktivan.TabStop = False
        '
        'picNeaktivan
        '
        Me.picNeaktivan.Image = My.Resources.Resources.red_button_32x32
        resources.ApplyResources(Me.picNeaktivan, "picNeaktivan")
        Me.picNeaktivan.Name = "picNeaktivan"
        Me.picNeaktivan.TabStop = False
        '
        'rbAktivanNE
        '
        resources.ApplyResources(Me.rbAktivanNE, "rbAktivanNE")
        Me.rbAktivanNE.Cursor = System.Windows.Forms.Cursors.Hand
        Me.rbAktivanNE.ForeColor = System.Drawing.Color.White
        Me.rbAktivanNE.Name = "rbAktivanNE"
        Me.rbAktivanNE.UseVisualStyleBackColor = True
        '
        'rbAktivanDA
        '
        resources.ApplyResources(Me.rbAktivanDA, "rbAktivanDA")
        Me.rbAktivanDA.Checked = True
        Me.rbAktivanDA.Cursor = System.Windows.Forms.Cursors.Hand
        Me.rbAktivanDA.ForeColor = System.Drawing.Color.White
        Me.rbAktivanDA.Name = "rbAktivanDA"
        Me.rbAktivanDA.TabStop = True
        Me.rbAktivanDA.UseVisualStyleBackColor = True
        '
        'btnOdustani
        '
        Me.btnOdustani.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnOdustani.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnOdustani.ForeColor = System.Drawing.Color.MidnightBlue
        Me.btnOdustani.Image = My.Resources.Resources.cancel_32
        resources.ApplyResources(Me.btnOdustani, "btnOdustani")
        Me.btnOdustani.Name = "btnOdustani"
        Me.btnOdustani.TabStop = False
        Me.btnOdustani.UseVisualStyleBackColor = True
        '
        'btnBrisi
        '
        Me.btnBrisi.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnBrisi.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnBrisi.ForeColor = System.Drawing.Color.MidnightBlue
        resources.ApplyResources(Me.btnBrisi, "btnBrisi")
        Me.btnBrisi.Name = "btnBrisi"
        Me.btnBrisi.TabStop = False
        Me.btnBrisi.UseVisualStyleBackColor = True
        '
        'btnSpremi
        '
        Me.btnSpremi.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnSpremi.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnSpremi.ForeColor = System.Drawing.Color.MidnightBlue
        Me.btnSpremi.Image = My.Resources.Resources.Actions_save_all_icon
        resources.ApplyResources(Me.btnSpremi, "btnSpremi")
        Me.btnSpremi.Name = "btnSpremi"
        Me.btnSpremi.UseVisualStyleBackColor = True
        '
        'btnNoviUnos
        '
        Me.btnNoviUnos.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnNoviUnos.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnNoviUnos.ForeColor = System.Drawing.Color.MidnightBlue
        Me.btnNoviUnos.Image = My.Resources.Resources.add_database_32x32
        resources.ApplyResources(Me.btnNoviUnos, "btnNoviUnos")
        Me.btnNoviUnos.Name = "btnNoviUnos"
        Me.btnNoviUnos.UseVisualStyleBackColor = True
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Controls.Add(Me.TabPage4)
        Me.TabControl1.Controls.Add(Me.TabPage5)
        Me.TabControl1.Controls.Add(Me.TabPage7)
        Me.TabControl1.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.TabControl1, "TabControl1")
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.TabStop = False
        '
        'TabPage1
        '
        Me.TabPage1.BackColor = System.Drawing.Color.FromArgb(CType(CType(131, Byte), Integer), CType(CType(131, Byte), Integer), CType(CType(131, Byte), Integer))
        resources.ApplyResources(Me.TabPage1, "TabPage1")
        Me.TabPage1.Controls.Add(Me.lblIDArtikla)
        Me.TabPage1.Controls.Add(Me.GroupBox2)
        Me.TabPage1.Controls.Add(Me.btnOdustani)
        Me.TabPage1.Controls.Add(Me.GroupBox6)
        Me.TabPage1.Controls.Add(Me.GroupBox5)
        Me.TabPage1.Controls.Add(Me.btnBrisi)
        Me.TabPage1.Controls.Add(Me.GroupBox4)
        Me.TabPage1.Controls.Add(Me.btnSpremi)
        Me.TabPage1.Controls.Add(Me.btnNoviUnos)
        Me.TabPage1.Cursor = System.Windows.Forms.Cursors.Default
        Me.TabPage1.Name = "TabPage1"
        '
        'lblIDArtikla
        '
        resources.ApplyResources(Me.lblIDArtikla, "lblIDArtikla")
        Me.lblIDArtikla.ForeColor = System.Drawing.Color.White
        Me.lblIDArtikla.Name = "lblIDArtikla"
        '
        'TabPage2
        '
        Me.TabPage2.BackColor = System.Drawing.Color.LightSlateGray
        resources.ApplyResources(Me.TabPage2, "TabPage2")
        Me.TabPage2.Controls.Add(Me.chkAmbalaza)
        Me.TabPage2.Controls.Add(Me.Label34)
        Me.TabPage2.Controls.Add(Me.cboFinTroskovi)
        Me.TabPage2.Controls.Add(Me.chkPOVRAT)
        Me.TabPage2.Controls.Add(Me.chkBON)
        Me.TabPage2.Controls.Add(Me.chkPrepaid)
        Me.TabPage2.Controls.Add(Me.chkMiniBar)
        Me.TabPage2.Controls.Add(Me.txtVanjskiID)
        Me.TabPage2.Controls.Add(Me.Label36)
        Me.TabPage2.Controls.Add(Me.chkObavezanKupac)
        Me.TabPage2.Controls.Add(Me.txtRadarPCode)
        Me.TabPage2.Controls.Add(Me.Label33)
        Me.TabPage2.Controls.Add(Me.Label32)
        Me.TabPage2.Controls.Add(Me.rbOmanNe)
        Me.TabPage2.Controls.Add(Me.rbOmanDa)
        Me.TabPage2.Controls.Add(Me.chkOtvoreniOpis)
        Me.TabPage2.Controls.Add(Me.chkLozUlje)
        Me.TabPage2.Controls.Add(Me.cbOpasnaTvar)
        Me.TabPage2.Controls.Add(Me.chkPlaviDizel)
        Me.TabPage2.Controls.Add(Me.cboSastav)
        Me.TabPage2.Controls.Add(Me.Label31)
        Me.TabPage2.Controls.Add(Me.Label30)
        Me.TabPage2.Controls.Add(Me.Label29)
        Me.TabPage2.Controls.Add(Me.txtNapomenaPlacanje2)
        Me.TabPage2.Controls.Add(Me.Label26)
        Me.TabPage2.Controls.Add(Me.txtNapomenaPlacanje)
        Me.TabPage2.Controls.Add(Me.Label24)
        Me.TabPage2.Controls.Add(Me.chkDozvoljenUnosCijeneUsluga)
        Me.TabPage2.Controls.Add(Me.chkDozvoljenHAKPopust)
        Me.TabPage2.Controls.Add(Me.chkHotel)
        Me.TabPage2.Controls.Add(Me.chkUskladjenje)
        Me.TabPage2.Controls.Add(Me.Label21)
        Me.TabPage2.Controls.Add(Me.nudIDOdjelaVanjski)
        Me.TabPage2.Controls.Add(Me.Label5)
        Me.TabPage2.Controls.Add(Me.nudIDArtiklaVanjski)
        Me.TabPage2.Controls.Add(Me.txtSifra_Barcode1)
        Me.TabPage2.Controls.Add(Me.Label16)
        Me.TabPage2.Controls.Add(Me.Label17)
        Me.TabPage2.Controls.Add(Me.txtNaziv1)
        Me.TabPage2.Controls.Add(Me.GroupBox3)
        Me.TabPage2.Cursor = System.Windows.Forms.Cursors.Default
        Me.TabPage2.Name = "TabPage2"
        '
        'Label34
        '
        resources.ApplyResources(Me.Label34, "Label34")
        Me.Label34.BackColor = System.Drawing.Color.Transparent
        Me.Label34.ForeColor = System.Drawing.Color.White
        Me.Label34.Name = "Label34"
        '
        'cboFinTroskovi
        '
        Me.cboFinTroskovi.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cboFinTroskovi.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboFinTroskovi.FormattingEnabled = True
        resources.ApplyResources(Me.cboFinTroskovi, "cboFinTroskovi")
        Me.cboFinTroskovi.Name = "cboFinTroskovi"
        '
        'chkPOVRAT
        '
        resources.ApplyResources(Me.chkPOVRAT, "chkPOVRAT")
        Me.chkPOVRAT.Cursor = System.Windows.Forms.Cursors.Hand
        Me.chkPOVRAT.ForeColor = System.Drawing.Color.White
        Me.chkPOVRAT.Name = "chkPOVRAT"
        Me.chkPOVRAT.UseVisualStyleBackColor = True
        '
        'chkBON
        '
        resources.ApplyResources(Me.chkBON, "chkBON")
        Me.chkBON.Cursor = System.Windows.Forms.Cursors.Hand
        Me.chkBON.ForeColor = System.Drawing.Color.White
        Me.chkBON.Name = "chkBON"
        Me.chkBON.UseVisualStyleBackColor = True
        '
        'chkPrepaid
        '
        resources.ApplyResources(Me.chkPrepaid, "chkPrepaid")
        Me.chkPrepaid.Cursor = System.Windows.Forms.Cursors.Hand
        Me.chkPrepaid.ForeColor = System.Drawing.Color.White
        Me.chkPrepaid.Name = "chkPrepaid"
        Me.chkPrepaid.UseVisualStyleBackColor = True
        '
        'chkMiniBar
        '
        resources.ApplyResources(Me.chkMiniBar, "chkMiniBar")
        Me.chkMiniBar.Cursor = System.Windows.Forms.Cursors.Hand
        Me.chkMiniBar.ForeColor = System.Drawing.Color.White
        Me.chkMiniBar.Name = "chkMiniBar"
        Me.chkMiniBar.UseVisualStyleBackColor = True
        '
        'txtVanjskiID
        '
        resources.ApplyResources(Me.txtVanjskiID, "txtVanjskiID")
        Me.txtVanjskiID.Name = "txtVanjskiID"
        '
        'Label36
        '
        resources.ApplyResources(Me.Label36, "Label36")
        Me.Label36.ForeColor = System.Drawing.Color.White
        Me.Label36.Name = "Label36"
        '
        'chkObavezanKupac
        '
        resources.ApplyResources(Me.chkObavezanKupac, "chkObavezanKupac")
        Me.chkObavezanKupac.Cursor = System.Windows.Forms.Cursors.Hand
        Me.chkObavezanKupac.ForeColor = System.Drawing.Color.White
        Me.chkObavezanKupac.Name = "chkObavezanKupac"
        Me.chkObavezanKupac.UseVisualStyleBackColor = True
        '
        'txtRadarPCode
        '
        resources.ApplyResources(Me.txtRadarPCode, "txtRadarPCode")
        Me.txtRadarPCode.Name = "txtRadarPCode"
        '
        'Label33
        '
        resources.ApplyResources(Me.Label33, "Label33")
        Me.Label33.ForeColor = System.Drawing.Color.White
        Me.Label33.Name = "Label33"
        '
        'Label32
        '
        resources.ApplyResources(Me.Label32, "Label32")
        Me.Label32.ForeColor = System.Drawing.Color.White
        Me.Label32.Name = "Label32"
        '
        'rbOmanNe
        '
        resources.ApplyResources(Me.rbOmanNe, "rbOmanNe")
        Me.rbOmanNe.Cursor = System.Windows.Forms.Cursors.Hand
        Me.rbOmanNe.ForeColor = System.Drawing.Color.White
        Me.rbOmanNe.Name = "rbOmanNe"
        Me.rbOmanNe.UseVisualStyleBackColor = True
        '
        'rbOmanDa
        '
        resources.ApplyResources(Me.rbOmanDa, "rbOmanDa")
        Me.rbOmanDa.Checked = True
        Me.rbOmanDa.Cursor = System.Windows.Forms.Cursors.Hand
        Me.rbOmanDa.ForeColor = System.Drawing.Color.White
        Me.rbOmanDa.Name = "rbOmanDa"
        Me.rbOmanDa.TabStop = True
        Me.rbOmanDa.UseVisualStyleBackColor = True
        '
        'chkOtvoreniOpis
        '
        resources.ApplyResources(Me.chkOtvoreniOpis, "chkOtvoreniOpis")
        Me.chkOtvoreniOpis.Cursor = System.Windows.Forms.Cursors.Hand
        Me.chkOtvoreniOpis.ForeColor = System.Drawing.Color.White
        Me.chkOtvoreniOpis.Name = "chkOtvoreniOpis"
        Me.chkOtvoreniOpis.UseVisualStyleBackColor = True
        '
        'chkLozUlje
        '
        resources.ApplyResources(Me.chkLozUlje, "chkLozUlje")
        Me.chkLozUlje.Cursor = System.Windows.Forms.Cursors.Hand
        Me.chkLozUlje.ForeColor = System.Drawing.Color.White
        Me.chkLozUlje.Name = "chkLozUlje"
        Me.chkLozUlje.UseVisualStyleBackColor = True
        '
        'cbOpasnaTvar
        '
        resources.ApplyResources(Me.cbOpasnaTvar, "cbOpasnaTvar")
        Me.cbOpasnaTvar.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cbOpasnaTvar.ForeColor = System.Drawing.Color.White
        Me.cbOpasnaTvar.Name = "cbOpasnaTvar"
        Me.cbOpasnaTvar.UseVisualStyleBackColor = True
        '
        'chkPlaviDizel
        '
        resources.ApplyResources(Me.chkPlaviDizel, "chkPlaviDizel")
        Me.chkPlaviDizel.Cursor = System.Windows.Forms.Cursors.Hand
        Me.chkPlaviDizel.ForeColor = System.Drawing.Color.White
        Me.chkPlaviDizel.Name = "chkPlaviDizel"
        Me.chkPlaviDizel.UseVisualStyleBackColor = True
        '
        'cboSastav
        '
        Me.cboSastav.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cboSastav.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cboSastav, "cboSastav")
        Me.cboSastav.FormattingEnabled = True
        Me.cboSastav.Name = "cboSastav"
        '
        'Label31
        '
        resources.ApplyResources(Me.Label31, "Label31")
        Me.Label31.ForeColor = System.Drawing.Color.White
        Me.Label31.Name = "Label31"
        '
        'Label30
        '
        resources.ApplyResources(Me.Label30, "Label30")
        Me.Label30.ForeColor = System.Drawing.Color.White
        Me.Label30.Name = "Label30"
        '
        'Label29
        '
        resources.ApplyResources(Me.Label29, "Label29")
        Me.Label29.ForeColor = System.Drawing.Color.White
        Me.Label29.Name = "Label29"
        '
        'txtNapomenaPlacanje2
        '
        resources.ApplyResources(Me.txtNapomenaPlacanje2, "txtNapomenaPlacanje2")
        Me.txtNapomenaPlacanje2.Name = "txtNapomenaPlacanje2"
        '
        'Label26
        '
        resources.ApplyResources(Me.Label26, "Label26")
        Me.Label26.ForeColor = System.Drawing.Color.White
        Me.Label26.Name = "Label26"
        '
        'txtNapomenaPlacanje
        '
        resources.ApplyResources(Me.txtNapomenaPlacanje, "txtNapomenaPlacanje")
        Me.txtNapomenaPlacanje.Name = "txtNapomenaPlacanje"
        '
        'Label24
        '
        resources.ApplyResources(Me.Label24, "Label24")
        Me.Label24.ForeColor = System.Drawing.Color.White
        Me.Label24.Name = "Label24"
        '
        'chkDozvoljenUnosCijeneUsluga
        '
        resources.ApplyResources(Me.chkDozvoljenUnosCijeneUsluga, "chkDozvoljenUnosCijeneUsluga")
        Me.chkDozvoljenUnosCijeneUsluga.Cursor = System.Windows.Forms.Cursors.Hand
        Me.chkDozvoljenUnosCijeneUsluga.ForeColor = System.Drawing.Color.White
        Me.chkDozvoljenUnosCijeneUsluga.Name = "chkDozvoljenUnosCijeneUsluga"
        Me.chkDozvoljenUnosCijeneUsluga.UseVisualStyleBackColor = True
        '
        'chkDozvoljenHAKPopust
        '
        resources.ApplyResources(Me.chkDozvoljenHAKPopust, "chkDozvoljenHAKPopust")
        Me.chkDozvoljenHAKPopust.Cursor = System.Windows.Forms.Cursors.Hand
        Me.chkDozvoljenHAKPopust.ForeColor = System.Drawing.Color.White
        Me.chkDozvoljenHAKPopust.Name = "chkDozvoljenHAKPopust"
        Me.chkDozvoljenHAKPopust.UseVisualStyleBackColor = True
        '
        'chkHotel
        '
        resources.ApplyResources(Me.chkHotel, "chkHotel")
        Me.chkHotel.Cursor = System.Windows.Forms.Cursors.Hand
        Me.chkHotel.ForeColor = System.Drawing.Color.White
        Me.chkHotel.Name = "chkHotel"
        Me.chkHotel.UseVisualStyleBackColor = True
        '
        'chkUskladjenje
        '
        resources.ApplyResources(Me.chkUskladjenje, "chkUskladjenje")
        Me.chkUskladjenje.Cursor = System.Windows.Forms.Cursors.Hand
        Me.chkUskladjenje.ForeColor = System.Drawing.Color.White
        Me.chkUskladjenje.Name = "chkUskladjenje"
        Me.chkUskladjenje.UseVisualStyleBackColor = True
        '
        'Label21
        '
        resources.ApplyResources(Me.Label21, "Label21")
        Me.Label21.ForeColor = System.Drawing.Color.White
        Me.Label21.Name = "Label21"
        '
        'nudIDOdjelaVanjski
        '
        resources.ApplyResources(Me.nudIDOdjelaVanjski, "nudIDOdjelaVanjski")
        Me.nudIDOdjelaVanjski.Maximum = New Decimal(New Integer() {1410065407, 2, 0, 0})
        Me.nudIDOdjelaVanjski.Name = "nudIDOdjelaVanjski"
        '
        'Label5
        '
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.ForeColor = System.Drawing.Color.White
        Me.Label5.Name = "Label5"
        '
        'nudIDArtiklaVanjski
        '
        resources.ApplyResources(Me.nudIDArtiklaVanjski, "nudIDArtiklaVanjski")
        Me.nudIDArtiklaVanjski.Maximum = New Decimal(New Integer() {-1486618625, 232830643, 0, 0})
        Me.nudIDArtiklaVanjski.Name = "nudIDArtiklaVanjski"
        '
        'txtSifra_Barcode1
        '
        resources.ApplyResources(Me.txtSifra_Barcode1, "txtSifra_Barcode1")
        Me.txtSifra_Barcode1.Name = "txtSifra_Barcode1"
        '
        'Label16
        '
        resources.ApplyResources(Me.Label16, "Label16")
        Me.Label16.ForeColor = System.Drawing.Color.White
        Me.Label16.Name = "Label16"
        '
        'Label17
        '
        resources.ApplyResources(Me.Label17, "Label17")
        Me.Label17.ForeColor = System.Drawing.Color.White
        Me.Label17.Name = "Label17"
        '
        'txtNaziv1
        '
        resources.ApplyResources(Me.txtNaziv1, "txtNaziv1")
        Me.txtNaziv1.Name = "txtNaziv1"
        '
        'GroupBox3
        '
        Me.GroupBox3.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox3.Controls.Add(Me.btnGlavniEan)
        Me.GroupBox3.Controls.Add(Me.dgEAN)
        Me.GroupBox3.Controls.Add(Me.txtEAN)
        Me.GroupBox3.Controls.Add(Me.btnDodajEAN)
        Me.GroupBox3.Controls.Add(Me.btnBrisiEAN)
        resources.ApplyResources(Me.GroupBox3, "GroupBox3")
        Me.GroupBox3.ForeColor = System.Drawing.Color.White
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.TabStop = False
        '
        'btnGlavniEan
        '
        Me.btnGlavniEan.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnGlavniEan.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.btnGlavniEan, "btnGlavniEan")
        Me.btnGlavniEan.ForeColor = System.Drawing.Color.MidnightBlue
        Me.btnGlavniEan.Name = "btnGlavniEan"
        Me.btnGlavniEan.UseVisualStyleBackColor = True
        '
        'dgEAN
        '
        Me.dgEAN.AllowUserToAddRows = False
        Me.dgEAN.AllowUserToDeleteRows = False
        Me.dgEAN.AllowUserToResizeColumns = False
        Me.dgEAN.AllowUserToResizeRows = False
        Me.dgEAN.AutoGenerateColumns = False
        Me.dgEAN.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.dgEAN.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgEAN.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.GlavniEAN, Me.EAN, Me.IDArtikla1})
        Me.dgEAN.Cursor = System.Windows.Forms.Cursors.Hand
        Me.dgEAN.DataSource = Me.EANBindingSource
        DataGridViewCellStyle34.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle34.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle34.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        DataGridViewCellStyle34.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle34.SelectionBackColor = System.Drawing.Color.MidnightBlue
        DataGridViewCellStyle34.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle34.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgEAN.DefaultCellStyle = DataGridViewCellStyle34
        Me.dgEAN.GridColor = System.Drawing.Color.LightSteelBlue
        resources.ApplyResources(Me.dgEAN, "dgEAN")
        Me.dgEAN.Name = "dgEAN"
        Me.dgEAN.ReadOnly = True
        Me.dgEAN.RowHeadersVisible = False
        DataGridViewCellStyle35.ForeColor = System.Drawing.Color.MidnightBlue
        Me.dgEAN.RowsDefaultCellStyle = DataGridViewCellStyle35
        Me.dgEAN.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgEAN.TabStop = False
        '
        'GlavniEAN
        '
        Me.GlavniEAN.DataPropertyName = "GlavniEAN"
        resources.ApplyResources(Me.GlavniEAN, "GlavniEAN")
        Me.GlavniEAN.Name = "GlavniEAN"
        Me.GlavniEAN.ReadOnly = True
        '
        'EAN
        '
        Me.EAN.DataPropertyName = "EAN"
        DataGridViewCellStyle36.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.EAN.DefaultCellStyle = DataGridViewCellStyle36
        resources.ApplyResources(Me.EAN, "EAN")
        Me.EAN.Name = "EAN"
        Me.EAN.ReadOnly = True
        '
        'IDArtikla1
        '
        Me.IDArtikla1.DataPropertyName = "IDArtikla"
        resources.ApplyResources(Me.IDArtikla1, "IDArtikla1")
        Me.IDArtikla1.Name = "IDArtikla1"
        Me.IDArtikla1.ReadOnly = True
        '
        'EANBindingSource
        '
        Me.EANBindingSource.DataMember = "EAN"
        Me.EANBindingSource.DataSource = Me.RenveRiaDataSet
        '
        'RenveRiaDataSet
        '
        Me.RenveRiaDataSet.DataSetName = "RenveRiaDataSet"
        Me.RenveRiaDataSet.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'txtEAN
        '
        resources.ApplyResources(Me.txtEAN, "txtEAN")
        Me.txtEAN.Name = "txtEAN"
        '
        'btnDodajEAN
        '
        Me.btnDodajEAN.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnDodajEAN.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.btnDodajEAN, "btnDodajEAN")
        Me.btnDodajEAN.ForeColor = System.Drawing.Color.MidnightBlue
        Me.btnDodajEAN.Image = My.Resources.Resources.add_file_32x32
        Me.btnDodajEAN.Name = "btnDodajEAN"
        Me.btnDodajEAN.UseVisualStyleBackColor = True
        '
        'btnBrisiEAN
        '
        Me.btnBrisiEAN.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnBrisiEAN.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.btnBrisiEAN, "btnBrisiEAN")
        Me.btnBrisiEAN.ForeColor = System.Drawing.Color.MidnightBlue
        Me.btnBrisiEAN.Image = My.Resources.Resources.delete_file_32x32
        Me.btnBrisiEAN.Name = "btnBrisiEAN"
        Me.btnBrisiEAN.UseVisualStyleBackColor = True
        '
        'TabPage3
        '
        Me.TabPage3.BackColor = System.Drawing.Color.LightSlateGray
        Me.TabPage3.Controls.Add(Me.GroupBox7)
        resources.ApplyResources(Me.TabPage3, "TabPage3")
        Me.TabPage3.Name = "TabPage3"
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.dgvIdent)
        resources.ApplyResources(Me.GroupBox7, "GroupBox7")
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.TabStop = False
        '
        'dgvIdent
        '
        Me.dgvIdent.AllowUserToAddRows = False
        Me.dgvIdent.AllowUserToDeleteRows = False
        Me.dgvIdent.AllowUserToResizeColumns = False
        Me.dgvIdent.AllowUserToResizeRows = False
        Me.dgvIdent.BackgroundColor = System.Drawing.Color.Silver
        DataGridViewCellStyle20.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle20.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle20.Font = New System.Drawing.Font("Tahoma", 8.25!)
        DataGridViewCellStyle20.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle20.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle20.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle20.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvIdent.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle20
        Me.dgvIdent.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvIdent.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.IDGrupe, Me.NazivGrupe, Me.IdentID, Me.NazivIdent, Me.Odabir, Me.Brisanje})
        Me.dgvIdent.Cursor = System.Windows.Forms.Cursors.Hand
        DataGridViewCellStyle21.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle21.BackColor = System.Drawing.Color.Silver
        DataGridViewCellStyle21.Font = New System.Drawing.Font("Tahoma", 8.25!)
        DataGridViewCellStyle21.ForeColor = System.Drawing.Color.FromArgb(CType(CType(32, Byte), Integer), CType(CType(31, Byte), Integer), CType(CType(53, Byte), Integer))
        DataGridViewCellStyle21.SelectionBackColor = System.Drawing.Color.WhiteSmoke
        DataGridViewCellStyle21.SelectionForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle21.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvIdent.DefaultCellStyle = DataGridViewCellStyle21
        resources.ApplyResources(Me.dgvIdent, "dgvIdent")
        Me.dgvIdent.GridColor = System.Drawing.Color.WhiteSmoke
        Me.dgvIdent.MultiSelect = False
        Me.dgvIdent.Name = "dgvIdent"
        Me.dgvIdent.ReadOnly = True
        Me.dgvIdent.RowHeadersVisible = False
        Me.dgvIdent.RowTemplate.Height = 50
        Me.dgvIdent.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvIdent.TabStop = False
        '
        'IDGrupe
        '
        Me.IDGrupe.DataPropertyName = "IDGrupe"
        resources.ApplyResources(Me.IDGrupe, "IDGrupe")
        Me.IDGrupe.Name = "IDGrupe"
        Me.IDGrupe.ReadOnly = True
        Me.IDGrupe.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'NazivGrupe
        '
        Me.NazivGrupe.DataPropertyName = "NazivGrupe"
        DataGridViewCellStyle22.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle22.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.NazivGrupe.DefaultCellStyle = DataGridViewCellStyle22
        resources.ApplyResources(Me.NazivGrupe, "NazivGrupe")
        Me.NazivGrupe.Name = "NazivGrupe"
        Me.NazivGrupe.ReadOnly = True
        Me.NazivGrupe.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'IdentID
        '
        Me.IdentID.DataPropertyName = "IdentID"
        resources.ApplyResources(Me.IdentID, "IdentID")
        Me.IdentID.Name = "IdentID"
        Me.IdentID.ReadOnly = True
        Me.IdentID.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'NazivIdent
        '
        Me.NazivIdent.DataPropertyName = "NazivIdent"
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.NazivIdent.DefaultCellStyle = DataGridViewCellStyle1
        resources.ApplyResources(Me.NazivIdent, "NazivIdent")
        Me.NazivIdent.Name = "NazivIdent"
        Me.NazivIdent.ReadOnly = True
        Me.NazivIdent.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.NazivIdent.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Odabir
        '
        Me.Odabir.DataPropertyName = "Odabir"
        resources.ApplyResources(Me.Odabir, "Odabir")
        Me.Odabir.Image = My.Resources.Resources.add_database_32x32
        Me.Odabir.Name = "Odabir"
        Me.Odabir.ReadOnly = True
        '
        'Brisanje
        '
        Me.Brisanje.DataPropertyName = "Brisanje"
        resources.ApplyResources(Me.Brisanje, "Brisanje")
        Me.Brisanje.Image = My.Resources.Resources.obrisi
        Me.Brisanje.Name = "Brisanje"
        Me.Brisanje.ReadOnly = True
        '
        'TabPage4
        '
        Me.TabPage4.BackColor = System.Drawing.Color.LightSlateGray
        Me.TabPage4.Controls.Add(Me.GroupBox16)
        Me.TabPage4.Controls.Add(Me.GroupBox13)
        resources.ApplyResources(Me.TabPage4, "TabPage4")
        Me.TabPage4.Name = "TabPage4"
        '
        'GroupBox16
        '
        Me.GroupBox16.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox16.Controls.Add(Me.btnBrisiSliku2ndDisplay)
        Me.GroupBox16.Controls.Add(Me.lblSlika2ndDisplay)
        Me.GroupBox16.Controls.Add(Me.btnPostaviSliku2ndDisplay)
        Me.GroupBox16.Controls.Add(Me.pic2ndDisplay)
        resources.ApplyResources(Me.GroupBox16, "GroupBox16")
        Me.GroupBox16.ForeColor = System.Drawing.Color.White
        Me.GroupBox16.Name = "GroupBox16"
        Me.GroupBox16.TabStop = False
        '
        'btnBrisiSliku2ndDisplay
        '
        Me.btnBrisiSliku2ndDisplay.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnBrisiSliku2ndDisplay.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.btnBrisiSliku2ndDisplay, "btnBrisiSliku2ndDisplay")
        Me.btnBrisiSliku2ndDisplay.ForeColor = System.Drawing.Color.MidnightBlue
        Me.btnBrisiSliku2ndDisplay.Image = My.Resources.Resources.db71
        Me.btnBrisiSliku2ndDisplay.Name = "btnBrisiSliku2ndDisplay"
        Me.btnBrisiSliku2ndDisplay.TabStop = False
        Me.btnBrisiSliku2ndDisplay.UseVisualStyleBackColor = True
        '
        'lblSlika2ndDisplay
        '
        resources.ApplyResources(Me.lblSlika2ndDisplay, "lblSlika2ndDisplay")
        Me.lblSlika2ndDisplay.Name = "lblSlika2ndDisplay"
        '
        'btnPostaviSliku2ndDisplay
        '
        Me.btnPostaviSliku2ndDisplay.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnPostaviSliku2ndDisplay.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.btnPostaviSliku2ndDisplay, "btnPostaviSliku2ndDisplay")
        Me.btnPostaviSliku2ndDisplay.ForeColor = System.Drawing.Color.MidnightBlue
        Me.btnPostaviSliku2ndDisplay.Image = My.Resources.Resources.ddb8
        Me.btnPostaviSliku2ndDisplay.Name = "btnPostaviSliku2ndDisplay"
        Me.btnPostaviSliku2ndDisplay.TabStop = False
        Me.btnPostaviSliku2ndDisplay.UseVisualStyleBackColor = True
        '
        'pic2ndDisplay
        '
        resources.ApplyResources(Me.pic2ndDisplay, "pic2ndDisplay")
        Me.pic2ndDisplay.Name = "pic2ndDisplay"
        Me.pic2ndDisplay.TabStop = False
        '
        'GroupBox13
        '
        Me.GroupBox13.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox13.Controls.Add(Me.btnBrisiSliku)
        Me.GroupBox13.Controls.Add(Me.lblSlika)
        Me.GroupBox13.Controls.Add(Me.btnSlike)
        Me.GroupBox13.Controls.Add(Me.chkSlike)
        Me.GroupBox13.Controls.Add(Me.picKasa)
        Me.GroupBox13.Controls.Add(Me.Label35)
        resources.ApplyResources(Me.GroupBox13, "GroupBox13")
        Me.GroupBox13.ForeColor = System.Drawing.Color.White
        Me.GroupBox13.Name = "GroupBox13"
        Me.GroupBox13.TabStop = False
        '
        'btnBrisiSliku
        '
        Me.btnBrisiSliku.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnBrisiSliku.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.btnBrisiSliku, "btnBrisiSliku")
        Me.btnBrisiSliku.ForeColor = System.Drawing.Color.MidnightBlue
        Me.btnBrisiSliku.Image = My.Resources.Resources.db71
        Me.btnBrisiSliku.Name = "btnBrisiSliku"
        Me.btnBrisiSliku.TabStop = False
        Me.btnBrisiSliku.UseVisualStyleBackColor = True
        '
        'lblSlika
        '
        resources.ApplyResources(Me.lblSlika, "lblSlika")
        Me.lblSlika.Name = "lblSlika"
        '
        'btnSlike
        '
        Me.btnSlike.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnSlike.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.btnSlike, "btnSlike")
        Me.btnSlike.ForeColor = System.Drawing.Color.MidnightBlue
        Me.btnSlike.Image = My.Resources.Resources.ddb8
        Me.btnSlike.Name = "btnSlike"
        Me.btnSlike.TabStop = False
        Me.btnSlike.UseVisualStyleBackColor = True
        '
        'chkSlike
        '
        resources.ApplyResources(Me.chkSlike, "chkSlike")
        Me.chkSlike.Cursor = System.Windows.Forms.Cursors.Hand
        Me.chkSlike.Name = "chkSlike"
        Me.chkSlike.TabStop = False
        Me.chkSlike.UseVisualStyleBackColor = True
        '
        'picKasa
        '
        resources.ApplyResources(Me.picKasa, "picKasa")
        Me.picKasa.Name = "picKasa"
        Me.picKasa.TabStop = False
        '
        'Label35
        '
        resources.ApplyResources(Me.Label35, "Label35")
        Me.Label35.ForeColor = System.Drawing.Color.White
        Me.Label35.Name = "Label35"
        '
        'TabPage5
        '
        Me.TabPage5.BackColor = System.Drawing.Color.SteelBlue
        Me.TabPage5.Controls.Add(Me.btnSpremi2)
        Me.TabPage5.Controls.Add(Me.dgvArtikliDrzave)
        Me.TabPage5.Controls.Add(Me.txtVanjskiID2)
        Me.TabPage5.Controls.Add(Me.Label40)
        Me.TabPage5.Controls.Add(Me.txtNazivKasa2)
        Me.TabPage5.Controls.Add(Me.Label37)
        Me.TabPage5.Controls.Add(Me.Label38)
        Me.TabPage5.Controls.Add(Me.txtNaziv2)
        Me.TabPage5.Controls.Add(Me.cboPDV2)
        Me.TabPage5.Controls.Add(Me.Label39)
        Me.TabPage5.Controls.Add(Me.cboDrzavaPovezivanja)
        Me.TabPage5.Controls.Add(Me.Label49)
        resources.ApplyResources(Me.TabPage5, "TabPage5")
        Me.TabPage5.Name = "TabPage5"
        '
        'btnSpremi2
        '
        resources.ApplyResources(Me.btnSpremi2, "btnSpremi2")
        Me.btnSpremi2.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnSpremi2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnSpremi2.ForeColor = System.Drawing.Color.MidnightBlue
        Me.btnSpremi2.Name = "btnSpremi2"
        Me.btnSpremi2.TabStop = False
        Me.btnSpremi2.UseVisualStyleBackColor = True
        '
        'dgvArtikliDrzave
        '
        Me.dgvArtikliDrzave.AllowUserToAddRows = False
        Me.dgvArtikliDrzave.AllowUserToDeleteRows = False
        Me.dgvArtikliDrzave.AllowUserToResizeColumns = False
        Me.dgvArtikliDrzave.AllowUserToResizeRows = False
        Me.dgvArtikliDrzave.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle32.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle32.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle32.Font = New System.Drawing.Font("Tahoma", 8.25!)
        DataGridViewCellStyle32.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle32.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle32.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle32.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvArtikliDrzave.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle32
        Me.dgvArtikliDrzave.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvArtikliDrzave.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.IDDrzave, Me.Drzava, Me.Naziv, Me.NazivKasa})
        Me.dgvArtikliDrzave.Cursor = System.Windows.Forms.Cursors.Hand
        DataGridViewCellStyle26.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle26.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle26.Font = New System.Drawing.Font("Tahoma", 8.25!)
        DataGridViewCellStyle26.ForeColor = System.Drawing.Color.FromArgb(CType(CType(32, Byte), Integer), CType(CType(31, Byte), Integer), CType(CType(53, Byte), Integer))
        DataGridViewCellStyle26.SelectionBackColor = System.Drawing.Color.MidnightBlue
        DataGridViewCellStyle26.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle26.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvArtikliDrzave.DefaultCellStyle = DataGridViewCellStyle26
        Me.dgvArtikliDrzave.GridColor = System.Drawing.Color.LightSteelBlue
        resources.ApplyResources(Me.dgvArtikliDrzave, "dgvArtikliDrzave")
        Me.dgvArtikliDrzave.MultiSelect = False
        Me.dgvArtikliDrzave.Name = "dgvArtikliDrzave"
        Me.dgvArtikliDrzave.ReadOnly = True
        Me.dgvArtikliDrzave.RowHeadersVisible = False
        DataGridViewCellStyle33.ForeColor = System.Drawing.Color.MidnightBlue
        Me.dgvArtikliDrzave.RowsDefaultCellStyle = DataGridViewCellStyle33
        Me.dgvArtikliDrzave.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvArtikliDrzave.TabStop = False
        '
        'IDDrzave
        '
        Me.IDDrzave.DataPropertyName = "IDDrzave"
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.IDDrzave.DefaultCellStyle = DataGridViewCellStyle2
        resources.ApplyResources(Me.IDDrzave, "IDDrzave")
        Me.IDDrzave.Name = "IDDrzave"
        Me.IDDrzave.ReadOnly = True
        '
        'Drzava
        '
        Me.Drzava.DataPropertyName = "Drzava"
        resources.ApplyResources(Me.Drzava, "Drzava")
        Me.Drzava.Name = "Drzava"
        Me.Drzava.ReadOnly = True
        '
        'Naziv
        '
        Me.Naziv.DataPropertyName = "Naziv"
        DataGridViewCellStyle37.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.Naziv.DefaultCellStyle = DataGridViewCellStyle37
        resources.ApplyResources(Me.Naziv, "Naziv")
        Me.Naziv.Name = "Naziv"
        Me.Naziv.ReadOnly = True
        '
        'NazivKasa
        '
        Me.NazivKasa.DataPropertyName = "NazivKasa"
        DataGridViewCellStyle38.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.NazivKasa.DefaultCellStyle = DataGridViewCellStyle38
        resources.ApplyResources(Me.NazivKasa, "NazivKasa")
        Me.NazivKasa.Name = "NazivKasa"
        Me.NazivKasa.ReadOnly = True
        '
        'txtVanjskiID2
        '
        resources.ApplyResources(Me.txtVanjskiID2, "txtVanjskiID2")
        Me.txtVanjskiID2.Name = "txtVanjskiID2"
        '
        'Label40
        '
        resources.ApplyResources(Me.Label40, "Label40")
        Me.Label40.ForeColor = System.Drawing.Color.White
        Me.Label40.Name = "Label40"
        '
        'txtNazivKasa2
        '
        resources.ApplyResources(Me.txtNazivKasa2, "txtNazivKasa2")
        Me.txtNazivKasa2.Name = "txtNazivKasa2"
        '
        'Label37
        '
        resources.ApplyResources(Me.Label37, "Label37")
        Me.Label37.ForeColor = System.Drawing.Color.White
        Me.Label37.Name = "Label37"
        '
        'Label38
        '
        resources.ApplyResources(Me.Label38, "Label38")
        Me.Label38.ForeColor = System.Drawing.Color.White
        Me.Label38.Name = "Label38"
        '
        'txtNaziv2
        '
        resources.ApplyResources(Me.txtNaziv2, "txtNaziv2")
        Me.txtNaziv2.Name = "txtNaziv2"
        '
        'cboPDV2
        '
        Me.cboPDV2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cboPDV2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cboPDV2, "cboPDV2")
        Me.cboPDV2.FormattingEnabled = True
        Me.cboPDV2.Name = "cboPDV2"
        '
        'Label39
        '
        resources.ApplyResources(Me.Label39, "Label39")
        Me.Label39.ForeColor = System.Drawing.Color.White
        Me.Label39.Name = "Label39"
        '
        'cboDrzavaPovezivanja
        '
        Me.cboDrzavaPovezivanja.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cboDrzavaPovezivanja, "cboDrzavaPovezivanja")
        Me.cboDrzavaPovezivanja.FormattingEnabled = True
        Me.cboDrzavaPovezivanja.Name = "cboDrzavaPovezivanja"
        '
        'Label49
        '
        resources.ApplyResources(Me.Label49, "Label49")
        Me.Label49.ForeColor = System.Drawing.Color.White
        Me.Label49.Name = "Label49"
        '
        'TabPage7
        '
        Me.TabPage7.BackColor = System.Drawing.Color.LightSlateGray
        Me.TabPage7.Controls.Add(Me.nudIdMapiranja)
        Me.TabPage7.Controls.Add(Me.nudUdioJMJ)
        Me.TabPage7.Controls.Add(Me.Label51)
        Me.TabPage7.Controls.Add(Me.cboPartner)
        Me.TabPage7.Controls.Add(Me.txtJMJPartner)
        Me.TabPage7.Controls.Add(Me.Label41)
        Me.TabPage7.Controls.Add(Me.txtNazivpartner)
        Me.TabPage7.Controls.Add(Me.Label42)
        Me.TabPage7.Controls.Add(Me.Label43)
        Me.TabPage7.Controls.Add(Me.txtIDpartner)
        Me.TabPage7.Controls.Add(Me.Label44)
        Me.TabPage7.Controls.Add(Me.btn_brisi_mapiranje)
        Me.TabPage7.Controls.Add(Me.btn_spremi_mapiranje)
        Me.TabPage7.Controls.Add(Me.btn_novo_mapiranje)
        Me.TabPage7.Controls.Add(Me.grd_mapiranja)
        resources.ApplyResources(Me.TabPage7, "TabPage7")
        Me.TabPage7.Name = "TabPage7"
        '
        'nudIdMapiranja
        '
        resources.ApplyResources(Me.nudIdMapiranja, "nudIdMapiranja")
        Me.nudIdMapiranja.Maximum = New Decimal(New Integer() {-1486618625, 232830643, 0, 0})
        Me.nudIdMapiranja.Name = "nudIdMapiranja"
        '
        'nudUdioJMJ
        '
        Me.nudUdioJMJ.DecimalPlaces = 5
        resources.ApplyResources(Me.nudUdioJMJ, "nudUdioJMJ")
        Me.nudUdioJMJ.Maximum = New Decimal(New Integer() {99999999, 0, 0, 0})
        Me.nudUdioJMJ.Minimum = New Decimal(New Integer() {1, 0, 0, 327680})
        Me.nudUdioJMJ.Name = "nudUdioJMJ"
        Me.nudUdioJMJ.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label51
        '
        resources.ApplyResources(Me.Label51, "Label51")
        Me.Label51.BackColor = System.Drawing.Color.Transparent
        Me.Label51.ForeColor = System.Drawing.Color.White
        Me.Label51.Name = "Label51"
        '
        'cboPartner
        '
        Me.cboPartner.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cboPartner.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cboPartner, "cboPartner")
        Me.cboPartner.FormattingEnabled = True
        Me.cboPartner.Name = "cboPartner"
        '
        'txtJMJPartner
        '
        resources.ApplyResources(Me.txtJMJPartner, "txtJMJPartner")
        Me.txtJMJPartner.Name = "txtJMJPartner"
        '
        'Label41
        '
        resources.ApplyResources(Me.Label41, "Label41")
        Me.Label41.BackColor = System.Drawing.Color.Transparent
        Me.Label41.ForeColor = System.Drawing.Color.White
        Me.Label41.Name = "Label41"
        '
        'txtNazivpartner
        '
        resources.ApplyResources(Me.txtNazivpartner, "txtNazivpartner")
        Me.txtNazivpartner.Name = "txtNazivpartner"
        '
        'Label42
        '
        resources.ApplyResources(Me.Label42, "Label42")
        Me.Label42.BackColor = System.Drawing.Color.Transparent
        Me.Label42.ForeColor = System.Drawing.Color.White
        Me.Label42.Name = "Label42"
        '
        'Label43
        '
        resources.ApplyResources(Me.Label43, "Label43")
        Me.Label43.BackColor = System.Drawing.Color.Transparent
        Me.Label43.ForeColor = System.Drawing.Color.White
        Me.Label43.Name = "Label43"
        '
        'txtIDpartner
        '
        resources.ApplyResources(Me.txtIDpartner, "txtIDpartner")
        Me.txtIDpartner.Name = "txtIDpartner"
        '
        'Label44
        '
        resources.ApplyResources(Me.Label44, "Label44")
        Me.Label44.BackColor = System.Drawing.Color.Transparent
        Me.Label44.ForeColor = System.Drawing.Color.White
        Me.Label44.Name = "Label44"
        '
        'btn_brisi_mapiranje
        '
        Me.btn_brisi_mapiranje.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btn_brisi_mapiranje.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btn_brisi_mapiranje.ForeColor = System.Drawing.Color.MidnightBlue
        resources.ApplyResources(Me.btn_brisi_mapiranje, "btn_brisi_mapiranje")
        Me.btn_brisi_mapiranje.Name = "btn_brisi_mapiranje"
        Me.btn_brisi_mapiranje.TabStop = False
        Me.btn_brisi_mapiranje.UseVisualStyleBackColor = True
        '
        'btn_spremi_mapiranje
        '
        Me.btn_spremi_mapiranje.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btn_spremi_mapiranje.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btn_spremi_mapiranje.ForeColor = System.Drawing.Color.MidnightBlue
        Me.btn_spremi_mapiranje.Image = My.Resources.Resources.Actions_save_all_icon
        resources.ApplyResources(Me.btn_spremi_mapiranje, "btn_spremi_mapiranje")
        Me.btn_spremi_mapiranje.Name = "btn_spremi_mapiranje"
        Me.btn_spremi_mapiranje.UseVisualStyleBackColor = True
        '
        'btn_novo_mapiranje
        '
        Me.btn_novo_mapiranje.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btn_novo_mapiranje.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btn_novo_mapiranje.ForeColor = System.Drawing.Color.MidnightBlue
        Me.btn_novo_mapiranje.Image = My.Resources.Resources.add_database_32x32
        resources.ApplyResources(Me.btn_novo_mapiranje, "btn_novo_mapiranje")
        Me.btn_novo_mapiranje.Name = "btn_novo_mapiranje"
        Me.btn_novo_mapiranje.UseVisualStyleBackColor = True
        '
        'grd_mapiranja
        '
        Me.grd_mapiranja.AllowUserToAddRows = False
        Me.grd_mapiranja.AllowUserToDeleteRows = False
        Me.grd_mapiranja.AllowUserToResizeColumns = False
        Me.grd_mapiranja.AllowUserToResizeRows = False
        Me.grd_mapiranja.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grd_mapiranja.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.id_artikla_mapiranje, Me.id_artikla, Me.iddobavljac, Me.NazivTvrtke, Me.id_artikladob, Me.naziv_artikladob, Me.udio_jmj, Me.jmj_artikla_dob})
        resources.ApplyResources(Me.grd_mapiranja, "grd_mapiranja")
        Me.grd_mapiranja.Name = "grd_mapiranja"
        Me.grd_mapiranja.ReadOnly = True
        Me.grd_mapiranja.RowHeadersVisible = False
        Me.grd_mapiranja.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.grd_mapiranja.TabStop = False
        '
        'id_artikla_mapiranje
        '
        Me.id_artikla_mapiranje.DataPropertyName = "idartikla_mapiranje"
        resources.ApplyResources(Me.id_artikla_mapiranje, "id_artikla_mapiranje")
        Me.id_artikla_mapiranje.Name = "id_artikla_mapiranje"
        Me.id_artikla_mapiranje.ReadOnly = True
        '
        'id_artikla
        '
        Me.id_artikla.DataPropertyName = "idartikla"
        resources.ApplyResources(Me.id_artikla, "id_artikla")
        Me.id_artikla.Name = "id_artikla"
        Me.id_artikla.ReadOnly = True
        '
        'iddobavljac
        '
        Me.iddobavljac.DataPropertyName = "iddobavljac"
        resources.ApplyResources(Me.iddobavljac, "iddobavljac")
        Me.iddobavljac.Name = "iddobavljac"
        Me.iddobavljac.ReadOnly = True
        '
        'NazivTvrtke
        '
        Me.NazivTvrtke.DataPropertyName = "NazivTvrtke"
        resources.ApplyResources(Me.NazivTvrtke, "NazivTvrtke")
        Me.NazivTvrtke.Name = "NazivTvrtke"
        Me.NazivTvrtke.ReadOnly = True
        '
        'id_artikladob
        '
        Me.id_artikladob.DataPropertyName = "id_artikladob"
        resources.ApplyResources(Me.id_artikladob, "id_artikladob")
        Me.id_artikladob.Name = "id_artikladob"
        Me.id_artikladob.ReadOnly = True
        '
        'naziv_artikladob
        '
        Me.naziv_artikladob.DataPropertyName = "naziv_artikladob"
        resources.ApplyResources(Me.naziv_artikladob, "naziv_artikladob")
        Me.naziv_artikladob.Name = "naziv_artikladob"
        Me.naziv_artikladob.ReadOnly = True
        '
        'udio_jmj
        '
        Me.udio_jmj.DataPropertyName = "udio_jmj"
        DataGridViewCellStyle31.Format = "N5"
        DataGridViewCellStyle31.NullValue = "0"
        Me.udio_jmj.DefaultCellStyle = DataGridViewCellStyle31
        resources.ApplyResources(Me.udio_jmj, "udio_jmj")
        Me.udio_jmj.Name = "udio_jmj"
        Me.udio_jmj.ReadOnly = True
        '
        'jmj_artikla_dob
        '
        Me.jmj_artikla_dob.DataPropertyName = "jmj_artikla_dob"
        resources.ApplyResources(Me.jmj_artikla_dob, "jmj_artikla_dob")
        Me.jmj_artikla_dob.Name = "jmj_artikla_dob"
        Me.jmj_artikla_dob.ReadOnly = True
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'chkAmbalaza
        '
        resources.ApplyResources(Me.chkAmbalaza, "chkAmbalaza")
        Me.chkAmbalaza.Cursor = System.Windows.Forms.Cursors.Hand
        Me.chkAmbalaza.ForeColor = System.Drawing.Color.White
        Me.chkAmbalaza.Name = "chkAmbalaza"
        Me.chkAmbalaza.UseVisualStyleBackColor = True
        '
        'frmArtikliTrg
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.GroupBox1)
        Me.DoubleBuffered = True
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.Name = "frmArtikliTrg"
        CType(Me.dgArtikli, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.nudPrinter, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudDirTipka, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudSifraNaVagi, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox8.ResumeLayout(False)
        Me.GroupBox8.PerformLayout()
        CType(Me.nudIDArtikla, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        CType(Me.nudAmbalaza, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudKalo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        CType(Me.picAktivan, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picNeaktivan, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        CType(Me.nudIDOdjelaVanjski, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudIDArtiklaVanjski, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        CType(Me.dgEAN, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EANBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RenveRiaDataSet, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage3.ResumeLayout(False)
        Me.GroupBox7.ResumeLayout(False)
        CType(Me.dgvIdent, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage4.ResumeLayout(False)
        Me.GroupBox16.ResumeLayout(False)
        Me.GroupBox16.PerformLayout()
        CType(Me.pic2ndDisplay, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox13.ResumeLayout(False)
        Me.GroupBox13.PerformLayout()
        CType(Me.picKasa, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage5.ResumeLayout(False)
        Me.TabPage5.PerformLayout()
        CType(Me.dgvArtikliDrzave, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage7.ResumeLayout(False)
        Me.TabPage7.PerformLayout()
        CType(Me.nudIdMapiranja, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudUdioJMJ, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grd_mapiranja, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
