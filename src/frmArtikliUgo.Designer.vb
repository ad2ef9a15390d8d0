Partial Class frmArtikliUgo
    Inherits DevExpress.XtraEditors.XtraForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmArtikliUgo))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.GroupBox15 = New System.Windows.Forms.GroupBox
        Me.cboSortOdjeli = New System.Windows.Forms.ComboBox
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.btnSviArtikli = New System.Windows.Forms.Button
        Me.txtInput = New System.Windows.Forms.TextBox
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.dgvArtikliUgo = New System.Windows.Forms.DataGridView
        Me.ID = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Naziv = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.cboSortVrstaArtikla = New System.Windows.Forms.ComboBox
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.btnInfo = New System.Windows.Forms.Button
        Me.cboPorez2 = New System.Windows.Forms.ComboBox
        Me.lblPorez2 = New System.Windows.Forms.Label
        Me.nudKoefJMJDodatno = New System.Windows.Forms.NumericUpDown
        Me.Label17 = New System.Windows.Forms.Label
        Me.cboJMJDodatno = New System.Windows.Forms.ComboBox
        Me.Label16 = New System.Windows.Forms.Label
        Me.lblIDArtikla = New System.Windows.Forms.Label
        Me.nudRokUpotrebe = New System.Windows.Forms.NumericUpDown
        Me.Label28 = New System.Windows.Forms.Label
        Me.GroupBox11 = New System.Windows.Forms.GroupBox
        Me.rbHrana = New System.Windows.Forms.RadioButton
        Me.rbPice = New System.Windows.Forms.RadioButton
        Me.chkUskladjenje = New System.Windows.Forms.CheckBox
        Me.nudKalo = New System.Windows.Forms.NumericUpDown
        Me.Label13 = New System.Windows.Forms.Label
        Me.nudPrinter = New System.Windows.Forms.NumericUpDown
        Me.Label25 = New System.Windows.Forms.Label
        Me.gbPP = New System.Windows.Forms.GroupBox
        Me.rbPPNe = New System.Windows.Forms.RadioButton
        Me.rbPPDa = New System.Windows.Forms.RadioButton
        Me.cboPP = New System.Windows.Forms.ComboBox
        Me.lblPP = New System.Windows.Forms.Label
        Me.cboPorez = New System.Windows.Forms.ComboBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.cboOdjel = New System.Windows.Forms.ComboBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.txtOpisJela = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtStraniNaziv = New System.Windows.Forms.TextBox
        Me.txtSifraBarcode = New System.Windows.Forms.TextBox
        Me.Label15 = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.cboJMJ = New System.Windows.Forms.ComboBox
        Me.nudIDArtikla = New System.Windows.Forms.NumericUpDown
        Me.Label4 = New System.Windows.Forms.Label
        Me.txtNazivKasa = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtNazivArtikla = New System.Windows.Forms.TextBox
        Me.GroupBox6 = New System.Windows.Forms.GroupBox
        Me.picAktivan = New System.Windows.Forms.PictureBox
        Me.picNeaktivan = New System.Windows.Forms.PictureBox
        Me.rbAktivanNE = New System.Windows.Forms.RadioButton
        Me.rbAktivanDA = New System.Windows.Forms.RadioButton
        Me.GroupBox5 = New System.Windows.Forms.GroupBox
        Me.rbProdajniBIH = New System.Windows.Forms.RadioButton
        Me.rbUslugaHotel = New System.Windows.Forms.RadioButton
        Me.rbTrosak = New System.Windows.Forms.RadioButton
        Me.rbMenuArtikl = New System.Windows.Forms.RadioButton
        Me.rbProizSastojak = New System.Windows.Forms.RadioButton
        Me.rbSastojak = New System.Windows.Forms.RadioButton
        Me.rbUsluga = New System.Windows.Forms.RadioButton
        Me.rbProdajni = New System.Windows.Forms.RadioButton
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.chkObvezneOpcije = New System.Windows.Forms.CheckBox
        Me.GroupBox8 = New System.Windows.Forms.GroupBox
        Me.txtOpcija5 = New System.Windows.Forms.TextBox
        Me.btnOpcije5 = New System.Windows.Forms.Button
        Me.nudOpcija5 = New System.Windows.Forms.NumericUpDown
        Me.txtOpcija4 = New System.Windows.Forms.TextBox
        Me.btnOpcije4 = New System.Windows.Forms.Button
        Me.nudOpcija4 = New System.Windows.Forms.NumericUpDown
        Me.txtOpcija3 = New System.Windows.Forms.TextBox
        Me.btnOpcije3 = New System.Windows.Forms.Button
        Me.nudOpcija3 = New System.Windows.Forms.NumericUpDown
        Me.txtOpcija2 = New System.Windows.Forms.TextBox
        Me.btnOpcije2 = New System.Windows.Forms.Button
        Me.nudOpcija2 = New System.Windows.Forms.NumericUpDown
        Me.txtOpcija1 = New System.Windows.Forms.TextBox
        Me.btnOpcije1 = New System.Windows.Forms.Button
        Me.nudOpcija1 = New System.Windows.Forms.NumericUpDown
        Me.Label19 = New System.Windows.Forms.Label
        Me.Label20 = New System.Windows.Forms.Label
        Me.Label21 = New System.Windows.Forms.Label
        Me.Label22 = New System.Windows.Forms.Label
        Me.Label23 = New System.Windows.Forms.Label
        Me.TabPage3 = New System.Windows.Forms.TabPage
        Me.gb_grupa_konta = New System.Windows.Forms.GroupBox
        Me.cbo_grupa_prihoda = New System.Windows.Forms.ComboBox
        Me.GroupBox17 = New System.Windows.Forms.GroupBox
        Me.btnGlavniEan = New System.Windows.Forms.Button
        Me.dgEAN = New System.Windows.Forms.DataGridView
        Me.txtEAN = New System.Windows.Forms.TextBox
        Me.btnDodajEAN = New System.Windows.Forms.Button
        Me.btnBrisiEAN = New System.Windows.Forms.Button
        Me.GroupBox9 = New System.Windows.Forms.GroupBox
        Me.cboIdent5 = New System.Windows.Forms.ComboBox
        Me.cboIdent4 = New System.Windows.Forms.ComboBox
        Me.cboIdent3 = New System.Windows.Forms.ComboBox
        Me.cboIdent2 = New System.Windows.Forms.ComboBox
        Me.cboIdent1 = New System.Windows.Forms.ComboBox
        Me.lblNemaIdentifikatora = New System.Windows.Forms.Label
        Me.lblGrupaIdent1 = New System.Windows.Forms.Label
        Me.lblGrupaIdent5 = New System.Windows.Forms.Label
        Me.lblGrupaIdent2 = New System.Windows.Forms.Label
        Me.lblGrupaIdent4 = New System.Windows.Forms.Label
        Me.lblGrupaIdent3 = New System.Windows.Forms.Label
        Me.TabPage4 = New System.Windows.Forms.TabPage
        Me.TabControl2 = New System.Windows.Forms.TabControl
        Me.TabPage9 = New System.Windows.Forms.TabPage
        Me.chkMedij = New System.Windows.Forms.CheckBox
        Me.chkPovrat = New System.Windows.Forms.CheckBox
        Me.chkBon = New System.Windows.Forms.CheckBox
        Me.chkPrepaid = New System.Windows.Forms.CheckBox
        Me.Label37 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.nudMultiplikatorKolicine = New System.Windows.Forms.NumericUpDown
        Me.nudMalaPorcijaMPCUdio = New System.Windows.Forms.NumericUpDown
        Me.chkMalaPorcija = New System.Windows.Forms.CheckBox
        Me.chkMiniBar = New System.Windows.Forms.CheckBox
        Me.chkObavezanKupac = New System.Windows.Forms.CheckBox
        Me.chkOtvoreniOpis = New System.Windows.Forms.CheckBox
        Me.chkArtiklKaoPoruka = New System.Windows.Forms.CheckBox
        Me.chkPolaPola = New System.Windows.Forms.CheckBox
        Me.chkDozvoljenPopust = New System.Windows.Forms.CheckBox
        Me.chkDozvoljenHAKPopust = New System.Windows.Forms.CheckBox
        Me.chkDnevnaPonuda = New System.Windows.Forms.CheckBox
        Me.chkDozvoljenUnosMase = New System.Windows.Forms.CheckBox
        Me.chkHotel = New System.Windows.Forms.CheckBox
        Me.TabPage10 = New System.Windows.Forms.TabPage
        Me.gantner_max_kol = New System.Windows.Forms.NumericUpDown
        Me.Label38 = New System.Windows.Forms.Label
        Me.gantner_min_kol = New System.Windows.Forms.NumericUpDown
        Me.Label39 = New System.Windows.Forms.Label
        Me.nud_multiplikator_kolicine = New System.Windows.Forms.NumericUpDown
        Me.Label40 = New System.Windows.Forms.Label
        Me.Button6 = New System.Windows.Forms.Button
        Me.nud_gantner_id_artikla_prekoracenja = New System.Windows.Forms.NumericUpDown
        Me.chk_gantner_postpaid = New System.Windows.Forms.CheckBox
        Me.chk_obavezna_registracija_medija = New System.Windows.Forms.CheckBox
        Me.Label41 = New System.Windows.Forms.Label
        Me.nud_gantner_id = New System.Windows.Forms.NumericUpDown
        Me.Label42 = New System.Windows.Forms.Label
        Me.txtVanjskiID = New System.Windows.Forms.TextBox
        Me.Label27 = New System.Windows.Forms.Label
        Me.lblArtiklZaZalihu = New System.Windows.Forms.Label
        Me.Label24 = New System.Windows.Forms.Label
        Me.nudIDArtiklaZaZalihu = New System.Windows.Forms.NumericUpDown
        Me.txtRadarPCode = New System.Windows.Forms.TextBox
        Me.Label33 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.cboSkladistenje = New System.Windows.Forms.ComboBox
        Me.Label29 = New System.Windows.Forms.Label
        Me.nudIDOdjelaVanjski = New System.Windows.Forms.NumericUpDown
        Me.Label30 = New System.Windows.Forms.Label
        Me.nudIDArtiklaVanjski = New System.Windows.Forms.NumericUpDown
        Me.GroupBox13 = New System.Windows.Forms.GroupBox
        Me.btnBrisiSliku = New System.Windows.Forms.Button
        Me.lblSlika = New System.Windows.Forms.Label
        Me.btnSlike = New System.Windows.Forms.Button
        Me.chkSlike = New System.Windows.Forms.CheckBox
        Me.picKasa = New System.Windows.Forms.PictureBox
        Me.Label26 = New System.Windows.Forms.Label
        Me.GroupBox12 = New System.Windows.Forms.GroupBox
        Me.rbOmanNe = New System.Windows.Forms.RadioButton
        Me.rbOmanDa = New System.Windows.Forms.RadioButton
        Me.GroupBox7 = New System.Windows.Forms.GroupBox
        Me.cboUvoznik = New System.Windows.Forms.ComboBox
        Me.cboZemljaPodrijetla = New System.Windows.Forms.ComboBox
        Me.cboProizvodjac = New System.Windows.Forms.ComboBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.GroupBox10 = New System.Windows.Forms.GroupBox
        Me.txtIspisBonova = New System.Windows.Forms.TextBox
        Me.chkIspisBonova = New System.Windows.Forms.CheckBox
        Me.TabPage5 = New System.Windows.Forms.TabPage
        Me.Label36 = New System.Windows.Forms.Label
        Me.cboFinTroskovi = New System.Windows.Forms.ComboBox
        Me.cboPodgrupaKeub = New System.Windows.Forms.ComboBox
        Me.cboGrupaKeub = New System.Windows.Forms.ComboBox
        Me.chkKeub = New System.Windows.Forms.CheckBox
        Me.TabPage6 = New System.Windows.Forms.TabPage
        Me.GroupBox16 = New System.Windows.Forms.GroupBox
        Me.btnBrisiSliku2ndDisplay = New System.Windows.Forms.Button
        Me.lblSlika2ndDisplay = New System.Windows.Forms.Label
        Me.btnPostaviSliku2ndDisplay = New System.Windows.Forms.Button
        Me.pic2ndDisplay = New System.Windows.Forms.PictureBox
        Me.TabPage7 = New System.Windows.Forms.TabPage
        Me.nudIdMapiranja = New System.Windows.Forms.NumericUpDown
        Me.nudUdioJMJ = New System.Windows.Forms.NumericUpDown
        Me.Label51 = New System.Windows.Forms.Label
        Me.cboPartner = New System.Windows.Forms.ComboBox
        Me.txtJMJPartner = New System.Windows.Forms.TextBox
        Me.Label31 = New System.Windows.Forms.Label
        Me.txtNazivpartner = New System.Windows.Forms.TextBox
        Me.Label32 = New System.Windows.Forms.Label
        Me.Label34 = New System.Windows.Forms.Label
        Me.txtIDpartner = New System.Windows.Forms.TextBox
        Me.Label35 = New System.Windows.Forms.Label
        Me.btn_brisi_mapiranje = New System.Windows.Forms.Button
        Me.btn_spremi_mapiranje = New System.Windows.Forms.Button
        Me.btn_novo_mapiranje = New System.Windows.Forms.Button
        Me.grd_mapiranja = New System.Windows.Forms.DataGridView
        Me.id_artikla_mapiranje = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.id_artikla = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.iddobavljac = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.NazivTvrtke = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.id_artikladob = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.naziv_artikladob = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.udio_jmj = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.jmj_artikla_dob = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.TabPage8 = New System.Windows.Forms.TabPage
        Me.Label18 = New System.Windows.Forms.Label
        Me.dgvKalo = New System.Windows.Forms.DataGridView
        Me.IDKala = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.NazivKala = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Postotak = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.GroupBox14 = New System.Windows.Forms.GroupBox
        Me.btnOdustani = New System.Windows.Forms.Button
        Me.btnBrisi = New System.Windows.Forms.Button
        Me.btnNoviUnos = New System.Windows.Forms.Button
        Me.btnSpremi = New System.Windows.Forms.Button
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.chk_dozvoljena_pansionska_prehrana = New System.Windows.Forms.CheckBox
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox15.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.Panel2.SuspendLayout()
        CType(Me.dgvArtikliUgo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox3.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.nudKoefJMJDodatno, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudRokUpotrebe, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox11.SuspendLayout()
        CType(Me.nudKalo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudPrinter, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbPP.SuspendLayout()
        CType(Me.nudIDArtikla, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox6.SuspendLayout()
        CType(Me.picAktivan, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picNeaktivan, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox5.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.GroupBox8.SuspendLayout()
        CType(Me.nudOpcija5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudOpcija4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudOpcija3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudOpcija2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudOpcija1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage3.SuspendLayout()
        Me.gb_grupa_konta.SuspendLayout()
        Me.GroupBox17.SuspendLayout()
        CType(Me.dgEAN, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox9.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        Me.TabControl2.SuspendLayout()
        Me.TabPage9.SuspendLayout()
        CType(Me.nudMultiplikatorKolicine, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudMalaPorcijaMPCUdio, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage10.SuspendLayout()
        CType(Me.gantner_max_kol, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gantner_min_kol, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nud_multiplikator_kolicine, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nud_gantner_id_artikla_prekoracenja, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nud_gantner_id, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudIDArtiklaZaZalihu, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudIDOdjelaVanjski, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudIDArtiklaVanjski, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox13.SuspendLayout()
        CType(Me.picKasa, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox12.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        Me.GroupBox10.SuspendLayout()
        Me.TabPage5.SuspendLayout()
        Me.TabPage6.SuspendLayout()
        Me.GroupBox16.SuspendLayout()
        CType(Me.pic2ndDisplay, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage7.SuspendLayout()
        CType(Me.nudIdMapiranja, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudUdioJMJ, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grd_mapiranja, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage8.SuspendLayout()
        CType(Me.dgvKalo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox14.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.GroupBox15)
        Me.GroupBox1.Controls.Add(Me.GroupBox4)
        Me.GroupBox1.Controls.Add(Me.Panel2)
        Me.GroupBox1.Controls.Add(Me.GroupBox3)
        resources.ApplyResources(Me.GroupBox1, "GroupBox1")
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabStop = False
        '
        'GroupBox15
        '
        Me.GroupBox15.Controls.Add(Me.cboSortOdjeli)
        resources.ApplyResources(Me.GroupBox15, "GroupBox15")
        Me.GroupBox15.Name = "GroupBox15"
        Me.GroupBox15.TabStop = False
        '
        'cboSortOdjeli
        '
        Me.cboSortOdjeli.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cboSortOdjeli.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cboSortOdjeli, "cboSortOdjeli")
        Me.cboSortOdjeli.FormattingEnabled = True
        Me.cboSortOdjeli.Items.AddRange(New Object() {resources.GetString("cboSortOdjeli.Items"), resources.GetString("cboSortOdjeli.Items1"), resources.GetString("cboSortOdjeli.Items2"), resources.GetString("cboSortOdjeli.Items3"), resources.GetString("cboSortOdjeli.Items4"), resources.GetString("cboSortOdjeli.Items5"), resources.GetString("cboSortOdjeli.Items6"), resources.GetString("cboSortOdjeli.Items7")})
        Me.cboSortOdjeli.Name = "cboSortOdjeli"
        Me.cboSortOdjeli.TabStop = False
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.btnSviArtikli)
        Me.GroupBox4.Controls.Add(Me.txtInput)
        resources.ApplyResources(Me.GroupBox4, "GroupBox4")
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.TabStop = False
        '
        'btnSviArtikli
        '
        Me.btnSviArtikli.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.btnSviArtikli, "btnSviArtikli")
        Me.btnSviArtikli.Name = "btnSviArtikli"
        Me.btnSviArtikli.TabStop = False
        '
        'txtInput
        '
        resources.ApplyResources(Me.txtInput, "txtInput")
        Me.txtInput.Name = "txtInput"
        Me.txtInput.TabStop = False
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.dgvArtikliUgo)
        resources.ApplyResources(Me.Panel2, "Panel2")
        Me.Panel2.Name = "Panel2"
        '
        'dgvArtikliUgo
        '
        Me.dgvArtikliUgo.AllowUserToAddRows = False
        Me.dgvArtikliUgo.AllowUserToDeleteRows = False
        Me.dgvArtikliUgo.AllowUserToResizeColumns = False
        Me.dgvArtikliUgo.AllowUserToResizeRows = False
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Tahoma", 8.25!)
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvArtikliUgo.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvArtikliUgo.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvArtikliUgo.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ID, Me.Naziv})
        Me.dgvArtikliUgo.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.dgvArtikliUgo, "dgvArtikliUgo")
        Me.dgvArtikliUgo.MultiSelect = False
        Me.dgvArtikliUgo.Name = "dgvArtikliUgo"
        Me.dgvArtikliUgo.ReadOnly = True
        Me.dgvArtikliUgo.RowHeadersVisible = False
        Me.dgvArtikliUgo.RowTemplate.Height = 23
        Me.dgvArtikliUgo.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvArtikliUgo.TabStop = False
        '
        'ID
        '
        Me.ID.DataPropertyName = "ID"
        resources.ApplyResources(Me.ID, "ID")
        Me.ID.Name = "ID"
        Me.ID.ReadOnly = True
        '
        'Naziv
        '
        Me.Naziv.DataPropertyName = "Naziv"
        resources.ApplyResources(Me.Naziv, "Naziv")
        Me.Naziv.Name = "Naziv"
        Me.Naziv.ReadOnly = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.cboSortVrstaArtikla)
        resources.ApplyResources(Me.GroupBox3, "GroupBox3")
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.TabStop = False
        '
        'cboSortVrstaArtikla
        '
        Me.cboSortVrstaArtikla.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cboSortVrstaArtikla.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cboSortVrstaArtikla, "cboSortVrstaArtikla")
        Me.cboSortVrstaArtikla.FormattingEnabled = True
        Me.cboSortVrstaArtikla.Items.AddRange(New Object() {resources.GetString("cboSortVrstaArtikla.Items"), resources.GetString("cboSortVrstaArtikla.Items1"), resources.GetString("cboSortVrstaArtikla.Items2"), resources.GetString("cboSortVrstaArtikla.Items3"), resources.GetString("cboSortVrstaArtikla.Items4"), resources.GetString("cboSortVrstaArtikla.Items5"), resources.GetString("cboSortVrstaArtikla.Items6"), resources.GetString("cboSortVrstaArtikla.Items7"), resources.GetString("cboSortVrstaArtikla.Items8")})
        Me.cboSortVrstaArtikla.Name = "cboSortVrstaArtikla"
        Me.cboSortVrstaArtikla.TabStop = False
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Controls.Add(Me.TabPage4)
        Me.TabControl1.Controls.Add(Me.TabPage5)
        Me.TabControl1.Controls.Add(Me.TabPage6)
        Me.TabControl1.Controls.Add(Me.TabPage7)
        Me.TabControl1.Controls.Add(Me.TabPage8)
        resources.ApplyResources(Me.TabControl1, "TabControl1")
        Me.TabControl1.Multiline = True
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.SizeMode = System.Windows.Forms.TabSizeMode.Fixed
        Me.TabControl1.TabStop = False
        '
        'TabPage1
        '
        Me.TabPage1.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        resources.ApplyResources(Me.TabPage1, "TabPage1")
        Me.TabPage1.Controls.Add(Me.GroupBox2)
        Me.TabPage1.Controls.Add(Me.GroupBox6)
        Me.TabPage1.Controls.Add(Me.GroupBox5)
        Me.TabPage1.Name = "TabPage1"
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.GroupBox2.Controls.Add(Me.btnInfo)
        Me.GroupBox2.Controls.Add(Me.cboPorez2)
        Me.GroupBox2.Controls.Add(Me.lblPorez2)
        Me.GroupBox2.Controls.Add(Me.nudKoefJMJDodatno)
        Me.GroupBox2.Controls.Add(Me.Label17)
        Me.GroupBox2.Controls.Add(Me.cboJMJDodatno)
        Me.GroupBox2.Controls.Add(Me.Label16)
        Me.GroupBox2.Controls.Add(Me.lblIDArtikla)
        Me.GroupBox2.Controls.Add(Me.nudRokUpotrebe)
        Me.GroupBox2.Controls.Add(Me.Label28)
        Me.GroupBox2.Controls.Add(Me.GroupBox11)
        Me.GroupBox2.Controls.Add(Me.chkUskladjenje)
        Me.GroupBox2.Controls.Add(Me.nudKalo)
        Me.GroupBox2.Controls.Add(Me.Label13)
        Me.GroupBox2.Controls.Add(Me.nudPrinter)
        Me.GroupBox2.Controls.Add(Me.Label25)
        Me.GroupBox2.Controls.Add(Me.gbPP)
        Me.GroupBox2.Controls.Add(Me.lblPP)
        Me.GroupBox2.Controls.Add(Me.cboPorez)
        Me.GroupBox2.Controls.Add(Me.Label10)
        Me.GroupBox2.Controls.Add(Me.cboOdjel)
        Me.GroupBox2.Controls.Add(Me.Label11)
        Me.GroupBox2.Controls.Add(Me.Label5)
        Me.GroupBox2.Controls.Add(Me.txtOpisJela)
        Me.GroupBox2.Controls.Add(Me.Label1)
        Me.GroupBox2.Controls.Add(Me.txtStraniNaziv)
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
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.TabStop = False
        '
        'btnInfo
        '
        Me.btnInfo.Image = My.Resources.Resources.info1
        resources.ApplyResources(Me.btnInfo, "btnInfo")
        Me.btnInfo.Name = "btnInfo"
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
        Me.lblPorez2.Name = "lblPorez2"
        '
        'nudKoefJMJDodatno
        '
        Me.nudKoefJMJDodatno.DecimalPlaces = 6
        resources.ApplyResources(Me.nudKoefJMJDodatno, "nudKoefJMJDodatno")
        Me.nudKoefJMJDodatno.Maximum = New Decimal(New Integer() {-1486618625, 232830643, 0, 0})
        Me.nudKoefJMJDodatno.Name = "nudKoefJMJDodatno"
        Me.nudKoefJMJDodatno.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label17
        '
        resources.ApplyResources(Me.Label17, "Label17")
        Me.Label17.Name = "Label17"
        '
        'cboJMJDodatno
        '
        Me.cboJMJDodatno.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cboJMJDodatno.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cboJMJDodatno, "cboJMJDodatno")
        Me.cboJMJDodatno.FormattingEnabled = True
        Me.cboJMJDodatno.Name = "cboJMJDodatno"
        '
        'Label16
        '
        resources.ApplyResources(Me.Label16, "Label16")
        Me.Label16.Name = "Label16"
        '
        'lblIDArtikla
        '
        resources.ApplyResources(Me.lblIDArtikla, "lblIDArtikla")
        Me.lblIDArtikla.Name = "lblIDArtikla"
        '
        'nudRokUpotrebe
        '
        resources.ApplyResources(Me.nudRokUpotrebe, "nudRokUpotrebe")
        Me.nudRokUpotrebe.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.nudRokUpotrebe.Name = "nudRokUpotrebe"
        Me.nudRokUpotrebe.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label28
        '
        resources.ApplyResources(Me.Label28, "Label28")
        Me.Label28.Name = "Label28"
        '
        'GroupBox11
        '
        Me.GroupBox11.Controls.Add(Me.rbHrana)
        Me.GroupBox11.Controls.Add(Me.rbPice)
        resources.ApplyResources(Me.GroupBox11, "GroupBox11")
        Me.GroupBox11.Name = "GroupBox11"
        Me.GroupBox11.TabStop = False
        '
        'rbHrana
        '
        resources.ApplyResources(Me.rbHrana, "rbHrana")
        Me.rbHrana.Cursor = System.Windows.Forms.Cursors.Hand
        Me.rbHrana.Name = "rbHrana"
        '
        'rbPice
        '
        resources.ApplyResources(Me.rbPice, "rbPice")
        Me.rbPice.Checked = True
        Me.rbPice.Cursor = System.Windows.Forms.Cursors.Hand
        Me.rbPice.Name = "rbPice"
        Me.rbPice.TabStop = True
        '
        'chkUskladjenje
        '
        resources.ApplyResources(Me.chkUskladjenje, "chkUskladjenje")
        Me.chkUskladjenje.Cursor = System.Windows.Forms.Cursors.Hand
        Me.chkUskladjenje.Name = "chkUskladjenje"
        '
        'nudKalo
        '
        Me.nudKalo.DecimalPlaces = 2
        resources.ApplyResources(Me.nudKalo, "nudKalo")
        Me.nudKalo.Name = "nudKalo"
        '
        'Label13
        '
        resources.ApplyResources(Me.Label13, "Label13")
        Me.Label13.Name = "Label13"
        '
        'nudPrinter
        '
        resources.ApplyResources(Me.nudPrinter, "nudPrinter")
        Me.nudPrinter.Name = "nudPrinter"
        '
        'Label25
        '
        resources.ApplyResources(Me.Label25, "Label25")
        Me.Label25.Name = "Label25"
        '
        'gbPP
        '
        Me.gbPP.Controls.Add(Me.rbPPNe)
        Me.gbPP.Controls.Add(Me.rbPPDa)
        Me.gbPP.Controls.Add(Me.cboPP)
        resources.ApplyResources(Me.gbPP, "gbPP")
        Me.gbPP.Name = "gbPP"
        Me.gbPP.TabStop = False
        '
        'rbPPNe
        '
        resources.ApplyResources(Me.rbPPNe, "rbPPNe")
        Me.rbPPNe.Checked = True
        Me.rbPPNe.Cursor = System.Windows.Forms.Cursors.Hand
        Me.rbPPNe.Name = "rbPPNe"
        Me.rbPPNe.TabStop = True
        '
        'rbPPDa
        '
        resources.ApplyResources(Me.rbPPDa, "rbPPDa")
        Me.rbPPDa.Cursor = System.Windows.Forms.Cursors.Hand
        Me.rbPPDa.Name = "rbPPDa"
        Me.rbPPDa.TabStop = True
        '
        'cboPP
        '
        Me.cboPP.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cboPP.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cboPP, "cboPP")
        Me.cboPP.FormattingEnabled = True
        Me.cboPP.Name = "cboPP"
        '
        'lblPP
        '
        resources.ApplyResources(Me.lblPP, "lblPP")
        Me.lblPP.Name = "lblPP"
        '
        'cboPorez
        '
        Me.cboPorez.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cboPorez.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cboPorez, "cboPorez")
        Me.cboPorez.FormattingEnabled = True
        Me.cboPorez.Name = "cboPorez"
        '
        'Label10
        '
        resources.ApplyResources(Me.Label10, "Label10")
        Me.Label10.Name = "Label10"
        '
        'cboOdjel
        '
        Me.cboOdjel.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cboOdjel.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cboOdjel, "cboOdjel")
        Me.cboOdjel.FormattingEnabled = True
        Me.cboOdjel.Name = "cboOdjel"
        '
        'Label11
        '
        resources.ApplyResources(Me.Label11, "Label11")
        Me.Label11.Name = "Label11"
        '
        'Label5
        '
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.Name = "Label5"
        '
        'txtOpisJela
        '
        resources.ApplyResources(Me.txtOpisJela, "txtOpisJela")
        Me.txtOpisJela.Name = "txtOpisJela"
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'txtStraniNaziv
        '
        resources.ApplyResources(Me.txtStraniNaziv, "txtStraniNaziv")
        Me.txtStraniNaziv.Name = "txtStraniNaziv"
        '
        'txtSifraBarcode
        '
        resources.ApplyResources(Me.txtSifraBarcode, "txtSifraBarcode")
        Me.txtSifraBarcode.Name = "txtSifraBarcode"
        '
        'Label15
        '
        resources.ApplyResources(Me.Label15, "Label15")
        Me.Label15.Name = "Label15"
        '
        'Label14
        '
        resources.ApplyResources(Me.Label14, "Label14")
        Me.Label14.Name = "Label14"
        '
        'cboJMJ
        '
        Me.cboJMJ.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cboJMJ.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cboJMJ, "cboJMJ")
        Me.cboJMJ.FormattingEnabled = True
        Me.cboJMJ.Name = "cboJMJ"
        '
        'nudIDArtikla
        '
        resources.ApplyResources(Me.nudIDArtikla, "nudIDArtikla")
        Me.nudIDArtikla.Maximum = New Decimal(New Integer() {-1486618625, 232830643, 0, 0})
        Me.nudIDArtikla.Name = "nudIDArtikla"
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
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
        Me.Label3.Name = "Label3"
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'txtNazivArtikla
        '
        resources.ApplyResources(Me.txtNazivArtikla, "txtNazivArtikla")
        Me.txtNazivArtikla.Name = "txtNazivArtikla"
        '
        'GroupBox6
        '
        Me.GroupBox6.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.GroupBox6.Controls.Add(Me.picAktivan)
        Me.GroupBox6.Controls.Add(Me.picNeaktivan)
        Me.GroupBox6.Controls.Add(Me.rbAktivanNE)
        Me.GroupBox6.Controls.Add(Me.rbAktivanDA)
        resources.ApplyResources(Me.GroupBox6, "GroupBox6")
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
        Me.rbAktivanNE.Name = "rbAktivanNE"
        '
        'rbAktivanDA
        '
        resources.ApplyResources(Me.rbAktivanDA, "rbAktivanDA")
        Me.rbAktivanDA.Checked = True
        Me.rbAktivanDA.Cursor = System.Windows.Forms.Cursors.Hand
        Me.rbAktivanDA.Name = "rbAktivanDA"
        Me.rbAktivanDA.TabStop = True
        '
        'GroupBox5
        '
        Me.GroupBox5.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.GroupBox5.Controls.Add(Me.rbProdajniBIH)
        Me.GroupBox5.Controls.Add(Me.rbUslugaHotel)
        Me.GroupBox5.Controls.Add(Me.rbTrosak)
        Me.GroupBox5.Controls.Add(Me.rbMenuArtikl)
        Me.GroupBox5.Controls.Add(Me.rbProizSastojak)
        Me.GroupBox5.Controls.Add(Me.rbSastojak)
        Me.GroupBox5.Controls.Add(Me.rbUsluga)
        Me.GroupBox5.Controls.Add(Me.rbProdajni)
        resources.ApplyResources(Me.GroupBox5, "GroupBox5")
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.TabStop = False
        '
        'rbProdajniBIH
        '
        resources.ApplyResources(Me.rbProdajniBIH, "rbProdajniBIH")
        Me.rbProdajniBIH.Cursor = System.Windows.Forms.Cursors.Hand
        Me.rbProdajniBIH.Name = "rbProdajniBIH"
        '
        'rbUslugaHotel
        '
        resources.ApplyResources(Me.rbUslugaHotel, "rbUslugaHotel")
        Me.rbUslugaHotel.Cursor = System.Windows.Forms.Cursors.Hand
        Me.rbUslugaHotel.Name = "rbUslugaHotel"
        '
        'rbTrosak
        '
        resources.ApplyResources(Me.rbTrosak, "rbTrosak")
        Me.rbTrosak.Cursor = System.Windows.Forms.Cursors.Hand
        Me.rbTrosak.Name = "rbTrosak"
        '
        'rbMenuArtikl
        '
        resources.ApplyResources(Me.rbMenuArtikl, "rbMenuArtikl")
        Me.rbMenuArtikl.Cursor = System.Windows.Forms.Cursors.Hand
        Me.rbMenuArtikl.Name = "rbMenuArtikl"
        '
        'rbProizSastojak
        '
        resources.ApplyResources(Me.rbProizSastojak, "rbProizSastojak")
        Me.rbProizSastojak.Cursor = System.Windows.Forms.Cursors.Hand
        Me.rbProizSastojak.Name = "rbProizSastojak"
        '
        'rbSastojak
        '
        resources.ApplyResources(Me.rbSastojak, "rbSastojak")
        Me.rbSastojak.Cursor = System.Windows.Forms.Cursors.Hand
        Me.rbSastojak.Name = "rbSastojak"
        '
        'rbUsluga
        '
        resources.ApplyResources(Me.rbUsluga, "rbUsluga")
        Me.rbUsluga.Cursor = System.Windows.Forms.Cursors.Hand
        Me.rbUsluga.Name = "rbUsluga"
        '
        'rbProdajni
        '
        resources.ApplyResources(Me.rbProdajni, "rbProdajni")
        Me.rbProdajni.Checked = True
        Me.rbProdajni.Cursor = System.Windows.Forms.Cursors.Hand
        Me.rbProdajni.Name = "rbProdajni"
        Me.rbProdajni.TabStop = True
        '
        'TabPage2
        '
        resources.ApplyResources(Me.TabPage2, "TabPage2")
        Me.TabPage2.Controls.Add(Me.chkObvezneOpcije)
        Me.TabPage2.Controls.Add(Me.GroupBox8)
        Me.TabPage2.Name = "TabPage2"
        '
        'chkObvezneOpcije
        '
        resources.ApplyResources(Me.chkObvezneOpcije, "chkObvezneOpcije")
        Me.chkObvezneOpcije.Checked = True
        Me.chkObvezneOpcije.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkObvezneOpcije.Name = "chkObvezneOpcije"
        '
        'GroupBox8
        '
        Me.GroupBox8.Controls.Add(Me.txtOpcija5)
        Me.GroupBox8.Controls.Add(Me.btnOpcije5)
        Me.GroupBox8.Controls.Add(Me.nudOpcija5)
        Me.GroupBox8.Controls.Add(Me.txtOpcija4)
        Me.GroupBox8.Controls.Add(Me.btnOpcije4)
        Me.GroupBox8.Controls.Add(Me.nudOpcija4)
        Me.GroupBox8.Controls.Add(Me.txtOpcija3)
        Me.GroupBox8.Controls.Add(Me.btnOpcije3)
        Me.GroupBox8.Controls.Add(Me.nudOpcija3)
        Me.GroupBox8.Controls.Add(Me.txtOpcija2)
        Me.GroupBox8.Controls.Add(Me.btnOpcije2)
        Me.GroupBox8.Controls.Add(Me.nudOpcija2)
        Me.GroupBox8.Controls.Add(Me.txtOpcija1)
        Me.GroupBox8.Controls.Add(Me.btnOpcije1)
        Me.GroupBox8.Controls.Add(Me.nudOpcija1)
        Me.GroupBox8.Controls.Add(Me.Label19)
        Me.GroupBox8.Controls.Add(Me.Label20)
        Me.GroupBox8.Controls.Add(Me.Label21)
        Me.GroupBox8.Controls.Add(Me.Label22)
        Me.GroupBox8.Controls.Add(Me.Label23)
        resources.ApplyResources(Me.GroupBox8, "GroupBox8")
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.TabStop = False
        '
        'txtOpcija5
        '
        resources.ApplyResources(Me.txtOpcija5, "txtOpcija5")
        Me.txtOpcija5.Name = "txtOpcija5"
        Me.txtOpcija5.ReadOnly = True
        Me.txtOpcija5.TabStop = False
        '
        'btnOpcije5
        '
        Me.btnOpcije5.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.btnOpcije5, "btnOpcije5")
        Me.btnOpcije5.Name = "btnOpcije5"
        Me.btnOpcije5.TabStop = False
        '
        'nudOpcija5
        '
        resources.ApplyResources(Me.nudOpcija5, "nudOpcija5")
        Me.nudOpcija5.Maximum = New Decimal(New Integer() {1410065407, 2, 0, 0})
        Me.nudOpcija5.Name = "nudOpcija5"
        '
        'txtOpcija4
        '
        resources.ApplyResources(Me.txtOpcija4, "txtOpcija4")
        Me.txtOpcija4.Name = "txtOpcija4"
        Me.txtOpcija4.ReadOnly = True
        Me.txtOpcija4.TabStop = False
        '
        'btnOpcije4
        '
        Me.btnOpcije4.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.btnOpcije4, "btnOpcije4")
        Me.btnOpcije4.Name = "btnOpcije4"
        Me.btnOpcije4.TabStop = False
        '
        'nudOpcija4
        '
        resources.ApplyResources(Me.nudOpcija4, "nudOpcija4")
        Me.nudOpcija4.Maximum = New Decimal(New Integer() {1410065407, 2, 0, 0})
        Me.nudOpcija4.Name = "nudOpcija4"
        '
        'txtOpcija3
        '
        resources.ApplyResources(Me.txtOpcija3, "txtOpcija3")
        Me.txtOpcija3.Name = "txtOpcija3"
        Me.txtOpcija3.ReadOnly = True
        Me.txtOpcija3.TabStop = False
        '
        'btnOpcije3
        '
        Me.btnOpcije3.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.btnOpcije3, "btnOpcije3")
        Me.btnOpcije3.Name = "btnOpcije3"
        Me.btnOpcije3.TabStop = False
        '
        'nudOpcija3
        '
        resources.ApplyResources(Me.nudOpcija3, "nudOpcija3")
        Me.nudOpcija3.Maximum = New Decimal(New Integer() {1410065407, 2, 0, 0})
        Me.nudOpcija3.Name = "nudOpcija3"
        '
        'txtOpcija2
        '
        resources.ApplyResources(Me.txtOpcija2, "txtOpcija2")
        Me.txtOpcija2.Name = "txtOpcija2"
        Me.txtOpcija2.ReadOnly = True
        Me.txtOpcija2.TabStop = False
        '
        'btnOpcije2
        '
        Me.btnOpcije2.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.btnOpcije2, "btnOpcije2")
        Me.btnOpcije2.Name = "btnOpcije2"
        Me.btnOpcije2.TabStop = False
        '
        'nudOpcija2
        '
        resources.ApplyResources(Me.nudOpcija2, "nudOpcija2")
        Me.nudOpcija2.Maximum = New Decimal(New Integer() {1410065407, 2, 0, 0})
        Me.nudOpcija2.Name = "nudOpcija2"
        '
        'txtOpcija1
        '
        resources.ApplyResources(Me.txtOpcija1, "txtOpcija1")
        Me.txtOpcija1.Name = "txtOpcija1"
        Me.txtOpcija1.ReadOnly = True
        Me.txtOpcija1.TabStop = False
        '
        'btnOpcije1
        '
        Me.btnOpcije1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnOpcije1.Image = My.Resources.Resources.search_16x16
        resources.ApplyResources(Me.btnOpcije1, "btnOpcije1")
        Me.btnOpcije1.Name = "btnOpcije1"
        Me.btnOpcije1.TabStop = False
        '
        'nudOpcija1
        '
        resources.ApplyResources(Me.nudOpcija1, "nudOpcija1")
        Me.nudOpcija1.Maximum = New Decimal(New Integer() {1410065407, 2, 0, 0})
        Me.nudOpcija1.Name = "nudOpcija1"
        '
        'Label19
        '
        resources.ApplyResources(Me.Label19, "Label19")
        Me.Label19.Name = "Label19"
        '
        'Label20
        '
        resources.ApplyResources(Me.Label20, "Label20")
        Me.Label20.Name = "Label20"
        '
        'Label21
        '
        resources.ApplyResources(Me.Label21, "Label21")
        Me.Label21.Name = "Label21"
        '
        'Label22
        '
        resources.ApplyResources(Me.Label22, "Label22")
        Me.Label22.Name = "Label22"
        '
        'Label23
        '
        resources.ApplyResources(Me.Label23, "Label23")
        Me.Label23.Name = "Label23"
        '
        'TabPage3
        '
        resources.ApplyResources(Me.TabPage3, "TabPage3")
        Me.TabPage3.Controls.Add(Me.gb_grupa_konta)
        Me.TabPage3.Controls.Add(Me.GroupBox17)
        Me.TabPage3.Controls.Add(Me.GroupBox9)
        Me.TabPage3.Name = "TabPage3"
        '
        'gb_grupa_konta
        '
        Me.gb_grupa_konta.Controls.Add(Me.cbo_grupa_prihoda)
        resources.ApplyResources(Me.gb_grupa_konta, "gb_grupa_konta")
        Me.gb_grupa_konta.Name = "gb_grupa_konta"
        Me.gb_grupa_konta.TabStop = False
        '
        'cbo_grupa_prihoda
        '
        Me.cbo_grupa_prihoda.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo_grupa_prihoda.FormattingEnabled = True
        resources.ApplyResources(Me.cbo_grupa_prihoda, "cbo_grupa_prihoda")
        Me.cbo_grupa_prihoda.Name = "cbo_grupa_prihoda"
        '
        'GroupBox17
        '
        Me.GroupBox17.Controls.Add(Me.btnGlavniEan)
        Me.GroupBox17.Controls.Add(Me.dgEAN)
        Me.GroupBox17.Controls.Add(Me.txtEAN)
        Me.GroupBox17.Controls.Add(Me.btnDodajEAN)
        Me.GroupBox17.Controls.Add(Me.btnBrisiEAN)
        resources.ApplyResources(Me.GroupBox17, "GroupBox17")
        Me.GroupBox17.Name = "GroupBox17"
        Me.GroupBox17.TabStop = False
        '
        'btnGlavniEan
        '
        Me.btnGlavniEan.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.btnGlavniEan, "btnGlavniEan")
        Me.btnGlavniEan.Name = "btnGlavniEan"
        '
        'dgEAN
        '
        Me.dgEAN.AllowUserToAddRows = False
        Me.dgEAN.AllowUserToDeleteRows = False
        Me.dgEAN.AllowUserToResizeColumns = False
        Me.dgEAN.AllowUserToResizeRows = False
        Me.dgEAN.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgEAN.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.dgEAN, "dgEAN")
        Me.dgEAN.Name = "dgEAN"
        Me.dgEAN.ReadOnly = True
        Me.dgEAN.RowHeadersVisible = False
        Me.dgEAN.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgEAN.TabStop = False
        '
        'txtEAN
        '
        resources.ApplyResources(Me.txtEAN, "txtEAN")
        Me.txtEAN.Name = "txtEAN"
        '
        'btnDodajEAN
        '
        Me.btnDodajEAN.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.btnDodajEAN, "btnDodajEAN")
        Me.btnDodajEAN.Image = My.Resources.Resources.add_file_32x32
        Me.btnDodajEAN.Name = "btnDodajEAN"
        '
        'btnBrisiEAN
        '
        Me.btnBrisiEAN.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.btnBrisiEAN, "btnBrisiEAN")
        Me.btnBrisiEAN.Image = My.Resources.Resources.delete_file_32x32
        Me.btnBrisiEAN.Name = "btnBrisiEAN"
        '
        'GroupBox9
        '
        Me.GroupBox9.Controls.Add(Me.cboIdent5)
        Me.GroupBox9.Controls.Add(Me.cboIdent4)
        Me.GroupBox9.Controls.Add(Me.cboIdent3)
        Me.GroupBox9.Controls.Add(Me.cboIdent2)
        Me.GroupBox9.Controls.Add(Me.cboIdent1)
        Me.GroupBox9.Controls.Add(Me.lblNemaIdentifikatora)
        Me.GroupBox9.Controls.Add(Me.lblGrupaIdent1)
        Me.GroupBox9.Controls.Add(Me.lblGrupaIdent5)
        Me.GroupBox9.Controls.Add(Me.lblGrupaIdent2)
        Me.GroupBox9.Controls.Add(Me.lblGrupaIdent4)
        Me.GroupBox9.Controls.Add(Me.lblGrupaIdent3)
        resources.ApplyResources(Me.GroupBox9, "GroupBox9")
        Me.GroupBox9.Name = "GroupBox9"
        Me.GroupBox9.TabStop = False
        '
        'cboIdent5
        '
        Me.cboIdent5.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboIdent5.FormattingEnabled = True
        resources.ApplyResources(Me.cboIdent5, "cboIdent5")
        Me.cboIdent5.Name = "cboIdent5"
        '
        'cboIdent4
        '
        Me.cboIdent4.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboIdent4.FormattingEnabled = True
        resources.ApplyResources(Me.cboIdent4, "cboIdent4")
        Me.cboIdent4.Name = "cboIdent4"
        '
        'cboIdent3
        '
        Me.cboIdent3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboIdent3.FormattingEnabled = True
        resources.ApplyResources(Me.cboIdent3, "cboIdent3")
        Me.cboIdent3.Name = "cboIdent3"
        '
        'cboIdent2
        '
        Me.cboIdent2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboIdent2.FormattingEnabled = True
        resources.ApplyResources(Me.cboIdent2, "cboIdent2")
        Me.cboIdent2.Name = "cboIdent2"
        '
        'cboIdent1
        '
        Me.cboIdent1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboIdent1.FormattingEnabled = True
        resources.ApplyResources(Me.cboIdent1, "cboIdent1")
        Me.cboIdent1.Name = "cboIdent1"
        '
        'lblNemaIdentifikatora
        '
        resources.ApplyResources(Me.lblNemaIdentifikatora, "lblNemaIdentifikatora")
        Me.lblNemaIdentifikatora.Name = "lblNemaIdentifikatora"
        '
        'lblGrupaIdent1
        '
        resources.ApplyResources(Me.lblGrupaIdent1, "lblGrupaIdent1")
        Me.lblGrupaIdent1.Name = "lblGrupaIdent1"
        '
        'lblGrupaIdent5
        '
        resources.ApplyResources(Me.lblGrupaIdent5, "lblGrupaIdent5")
        Me.lblGrupaIdent5.Name = "lblGrupaIdent5"
        '
        'lblGrupaIdent2
        '
        resources.ApplyResources(Me.lblGrupaIdent2, "lblGrupaIdent2")
        Me.lblGrupaIdent2.Name = "lblGrupaIdent2"
        '
        'lblGrupaIdent4
        '
        resources.ApplyResources(Me.lblGrupaIdent4, "lblGrupaIdent4")
        Me.lblGrupaIdent4.Name = "lblGrupaIdent4"
        '
        'lblGrupaIdent3
        '
        resources.ApplyResources(Me.lblGrupaIdent3, "lblGrupaIdent3")
        Me.lblGrupaIdent3.Name = "lblGrupaIdent3"
        '
        'TabPage4
        '
        resources.ApplyResources(Me.TabPage4, "TabPage4")
        Me.TabPage4.Controls.Add(Me.TabControl2)
        Me.TabPage4.Controls.Add(Me.txtVanjskiID)
        Me.TabPage4.Controls.Add(Me.Label27)
        Me.TabPage4.Controls.Add(Me.lblArtiklZaZalihu)
        Me.TabPage4.Controls.Add(Me.Label24)
        Me.TabPage4.Controls.Add(Me.nudIDArtiklaZaZalihu)
        Me.TabPage4.Controls.Add(Me.txtRadarPCode)
        Me.TabPage4.Controls.Add(Me.Label33)
        Me.TabPage4.Controls.Add(Me.Label12)
        Me.TabPage4.Controls.Add(Me.cboSkladistenje)
        Me.TabPage4.Controls.Add(Me.Label29)
        Me.TabPage4.Controls.Add(Me.nudIDOdjelaVanjski)
        Me.TabPage4.Controls.Add(Me.Label30)
        Me.TabPage4.Controls.Add(Me.nudIDArtiklaVanjski)
        Me.TabPage4.Controls.Add(Me.GroupBox13)
        Me.TabPage4.Controls.Add(Me.GroupBox12)
        Me.TabPage4.Controls.Add(Me.GroupBox7)
        Me.TabPage4.Controls.Add(Me.GroupBox10)
        Me.TabPage4.Name = "TabPage4"
        '
        'TabControl2
        '
        Me.TabControl2.Controls.Add(Me.TabPage9)
        Me.TabControl2.Controls.Add(Me.TabPage10)
        resources.ApplyResources(Me.TabControl2, "TabControl2")
        Me.TabControl2.Name = "TabControl2"
        Me.TabControl2.SelectedIndex = 0
        '
        'TabPage9
        '
        Me.TabPage9.Controls.Add(Me.chk_dozvoljena_pansionska_prehrana)
        Me.TabPage9.Controls.Add(Me.chkMedij)
        Me.TabPage9.Controls.Add(Me.chkPovrat)
        Me.TabPage9.Controls.Add(Me.chkBon)
        Me.TabPage9.Controls.Add(Me.chkPrepaid)
        Me.TabPage9.Controls.Add(Me.Label37)
        Me.TabPage9.Controls.Add(Me.Label9)
        Me.TabPage9.Controls.Add(Me.nudMultiplikatorKolicine)
        Me.TabPage9.Controls.Add(Me.nudMalaPorcijaMPCUdio)
        Me.TabPage9.Controls.Add(Me.chkMalaPorcija)
        Me.TabPage9.Controls.Add(Me.chkMiniBar)
        Me.TabPage9.Controls.Add(Me.chkObavezanKupac)
        Me.TabPage9.Controls.Add(Me.chkOtvoreniOpis)
        Me.TabPage9.Controls.Add(Me.chkArtiklKaoPoruka)
        Me.TabPage9.Controls.Add(Me.chkPolaPola)
        Me.TabPage9.Controls.Add(Me.chkDozvoljenPopust)
        Me.TabPage9.Controls.Add(Me.chkDozvoljenHAKPopust)
        Me.TabPage9.Controls.Add(Me.chkDnevnaPonuda)
        Me.TabPage9.Controls.Add(Me.chkDozvoljenUnosMase)
        Me.TabPage9.Controls.Add(Me.chkHotel)
        resources.ApplyResources(Me.TabPage9, "TabPage9")
        Me.TabPage9.Name = "TabPage9"
        '
        'chkMedij
        '
        resources.ApplyResources(Me.chkMedij, "chkMedij")
        Me.chkMedij.Cursor = System.Windows.Forms.Cursors.Hand
        Me.chkMedij.Name = "chkMedij"
        '
        'chkPovrat
        '
        resources.ApplyResources(Me.chkPovrat, "chkPovrat")
        Me.chkPovrat.Cursor = System.Windows.Forms.Cursors.Hand
        Me.chkPovrat.Name = "chkPovrat"
        '
        'chkBon
        '
        resources.ApplyResources(Me.chkBon, "chkBon")
        Me.chkBon.Cursor = System.Windows.Forms.Cursors.Hand
        Me.chkBon.Name = "chkBon"
        '
        'chkPrepaid
        '
        resources.ApplyResources(Me.chkPrepaid, "chkPrepaid")
        Me.chkPrepaid.Cursor = System.Windows.Forms.Cursors.Hand
        Me.chkPrepaid.Name = "chkPrepaid"
        '
        'Label37
        '
        resources.ApplyResources(Me.Label37, "Label37")
        Me.Label37.Name = "Label37"
        '
        'Label9
        '
        resources.ApplyResources(Me.Label9, "Label9")
        Me.Label9.Name = "Label9"
        '
        'nudMultiplikatorKolicine
        '
        Me.nudMultiplikatorKolicine.DecimalPlaces = 2
        resources.ApplyResources(Me.nudMultiplikatorKolicine, "nudMultiplikatorKolicine")
        Me.nudMultiplikatorKolicine.Name = "nudMultiplikatorKolicine"
        '
        'nudMalaPorcijaMPCUdio
        '
        Me.nudMalaPorcijaMPCUdio.DecimalPlaces = 2
        resources.ApplyResources(Me.nudMalaPorcijaMPCUdio, "nudMalaPorcijaMPCUdio")
        Me.nudMalaPorcijaMPCUdio.Name = "nudMalaPorcijaMPCUdio"
        '
        'chkMalaPorcija
        '
        resources.ApplyResources(Me.chkMalaPorcija, "chkMalaPorcija")
        Me.chkMalaPorcija.Cursor = System.Windows.Forms.Cursors.Hand
        Me.chkMalaPorcija.Name = "chkMalaPorcija"
        '
        'chkMiniBar
        '
        resources.ApplyResources(Me.chkMiniBar, "chkMiniBar")
        Me.chkMiniBar.Cursor = System.Windows.Forms.Cursors.Hand
        Me.chkMiniBar.Name = "chkMiniBar"
        '
        'chkObavezanKupac
        '
        resources.ApplyResources(Me.chkObavezanKupac, "chkObavezanKupac")
        Me.chkObavezanKupac.Cursor = System.Windows.Forms.Cursors.Hand
        Me.chkObavezanKupac.Name = "chkObavezanKupac"
        '
        'chkOtvoreniOpis
        '
        resources.ApplyResources(Me.chkOtvoreniOpis, "chkOtvoreniOpis")
        Me.chkOtvoreniOpis.Cursor = System.Windows.Forms.Cursors.Hand
        Me.chkOtvoreniOpis.Name = "chkOtvoreniOpis"
        '
        'chkArtiklKaoPoruka
        '
        resources.ApplyResources(Me.chkArtiklKaoPoruka, "chkArtiklKaoPoruka")
        Me.chkArtiklKaoPoruka.Cursor = System.Windows.Forms.Cursors.Hand
        Me.chkArtiklKaoPoruka.Name = "chkArtiklKaoPoruka"
        '
        'chkPolaPola
        '
        resources.ApplyResources(Me.chkPolaPola, "chkPolaPola")
        Me.chkPolaPola.Cursor = System.Windows.Forms.Cursors.Hand
        Me.chkPolaPola.Name = "chkPolaPola"
        '
        'chkDozvoljenPopust
        '
        resources.ApplyResources(Me.chkDozvoljenPopust, "chkDozvoljenPopust")
        Me.chkDozvoljenPopust.Checked = True
        Me.chkDozvoljenPopust.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkDozvoljenPopust.Cursor = System.Windows.Forms.Cursors.Hand
        Me.chkDozvoljenPopust.Name = "chkDozvoljenPopust"
        '
        'chkDozvoljenHAKPopust
        '
        resources.ApplyResources(Me.chkDozvoljenHAKPopust, "chkDozvoljenHAKPopust")
        Me.chkDozvoljenHAKPopust.Cursor = System.Windows.Forms.Cursors.Hand
        Me.chkDozvoljenHAKPopust.Name = "chkDozvoljenHAKPopust"
        '
        'chkDnevnaPonuda
        '
        resources.ApplyResources(Me.chkDnevnaPonuda, "chkDnevnaPonuda")
        Me.chkDnevnaPonuda.Cursor = System.Windows.Forms.Cursors.Hand
        Me.chkDnevnaPonuda.Name = "chkDnevnaPonuda"
        '
        'chkDozvoljenUnosMase
        '
        resources.ApplyResources(Me.chkDozvoljenUnosMase, "chkDozvoljenUnosMase")
        Me.chkDozvoljenUnosMase.Cursor = System.Windows.Forms.Cursors.Hand
        Me.chkDozvoljenUnosMase.Name = "chkDozvoljenUnosMase"
        '
        'chkHotel
        '
        resources.ApplyResources(Me.chkHotel, "chkHotel")
        Me.chkHotel.Cursor = System.Windows.Forms.Cursors.Hand
        Me.chkHotel.Name = "chkHotel"
        '
        'TabPage10
        '
        Me.TabPage10.Controls.Add(Me.gantner_max_kol)
        Me.TabPage10.Controls.Add(Me.Label38)
        Me.TabPage10.Controls.Add(Me.gantner_min_kol)
        Me.TabPage10.Controls.Add(Me.Label39)
        Me.TabPage10.Controls.Add(Me.nud_multiplikator_kolicine)
        Me.TabPage10.Controls.Add(Me.Label40)
        Me.TabPage10.Controls.Add(Me.Button6)
        Me.TabPage10.Controls.Add(Me.nud_gantner_id_artikla_prekoracenja)
        Me.TabPage10.Controls.Add(Me.chk_gantner_postpaid)
        Me.TabPage10.Controls.Add(Me.chk_obavezna_registracija_medija)
        Me.TabPage10.Controls.Add(Me.Label41)
        Me.TabPage10.Controls.Add(Me.nud_gantner_id)
        Me.TabPage10.Controls.Add(Me.Label42)
        resources.ApplyResources(Me.TabPage10, "TabPage10")
        Me.TabPage10.Name = "TabPage10"
        '
        'gantner_max_kol
        '
        resources.ApplyResources(Me.gantner_max_kol, "gantner_max_kol")
        Me.gantner_max_kol.Maximum = New Decimal(New Integer() {999999, 0, 0, 0})
        Me.gantner_max_kol.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.gantner_max_kol.Name = "gantner_max_kol"
        Me.gantner_max_kol.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label38
        '
        resources.ApplyResources(Me.Label38, "Label38")
        Me.Label38.Name = "Label38"
        '
        'gantner_min_kol
        '
        resources.ApplyResources(Me.gantner_min_kol, "gantner_min_kol")
        Me.gantner_min_kol.Maximum = New Decimal(New Integer() {999999, 0, 0, 0})
        Me.gantner_min_kol.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.gantner_min_kol.Name = "gantner_min_kol"
        Me.gantner_min_kol.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label39
        '
        resources.ApplyResources(Me.Label39, "Label39")
        Me.Label39.Name = "Label39"
        '
        'nud_multiplikator_kolicine
        '
        resources.ApplyResources(Me.nud_multiplikator_kolicine, "nud_multiplikator_kolicine")
        Me.nud_multiplikator_kolicine.Maximum = New Decimal(New Integer() {999999, 0, 0, 0})
        Me.nud_multiplikator_kolicine.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nud_multiplikator_kolicine.Name = "nud_multiplikator_kolicine"
        Me.nud_multiplikator_kolicine.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label40
        '
        resources.ApplyResources(Me.Label40, "Label40")
        Me.Label40.Name = "Label40"
        '
        'Button6
        '
        resources.ApplyResources(Me.Button6, "Button6")
        Me.Button6.Name = "Button6"
        '
        'nud_gantner_id_artikla_prekoracenja
        '
        resources.ApplyResources(Me.nud_gantner_id_artikla_prekoracenja, "nud_gantner_id_artikla_prekoracenja")
        Me.nud_gantner_id_artikla_prekoracenja.Maximum = New Decimal(New Integer() {999999, 0, 0, 0})
        Me.nud_gantner_id_artikla_prekoracenja.Name = "nud_gantner_id_artikla_prekoracenja"
        '
        'chk_gantner_postpaid
        '
        resources.ApplyResources(Me.chk_gantner_postpaid, "chk_gantner_postpaid")
        Me.chk_gantner_postpaid.Cursor = System.Windows.Forms.Cursors.Hand
        Me.chk_gantner_postpaid.Name = "chk_gantner_postpaid"
        '
        'chk_obavezna_registracija_medija
        '
        resources.ApplyResources(Me.chk_obavezna_registracija_medija, "chk_obavezna_registracija_medija")
        Me.chk_obavezna_registracija_medija.Cursor = System.Windows.Forms.Cursors.Hand
        Me.chk_obavezna_registracija_medija.Name = "chk_obavezna_registracija_medija"
        '
        'Label41
        '
        resources.ApplyResources(Me.Label41, "Label41")
        Me.Label41.Name = "Label41"
        '
        'nud_gantner_id
        '
        resources.ApplyResources(Me.nud_gantner_id, "nud_gantner_id")
        Me.nud_gantner_id.Maximum = New Decimal(New Integer() {999999, 0, 0, 0})
        Me.nud_gantner_id.Name = "nud_gantner_id"
        '
        'Label42
        '
        resources.ApplyResources(Me.Label42, "Label42")
        Me.Label42.Name = "Label42"
        '
        'txtVanjskiID
        '
        resources.ApplyResources(Me.txtVanjskiID, "txtVanjskiID")
        Me.txtVanjskiID.Name = "txtVanjskiID"
        '
        'Label27
        '
        resources.ApplyResources(Me.Label27, "Label27")
        Me.Label27.Name = "Label27"
        '
        'lblArtiklZaZalihu
        '
        Me.lblArtiklZaZalihu.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.lblArtiklZaZalihu, "lblArtiklZaZalihu")
        Me.lblArtiklZaZalihu.Name = "lblArtiklZaZalihu"
        '
        'Label24
        '
        resources.ApplyResources(Me.Label24, "Label24")
        Me.Label24.Name = "Label24"
        '
        'nudIDArtiklaZaZalihu
        '
        resources.ApplyResources(Me.nudIDArtiklaZaZalihu, "nudIDArtiklaZaZalihu")
        Me.nudIDArtiklaZaZalihu.Maximum = New Decimal(New Integer() {-1486618625, 232830643, 0, 0})
        Me.nudIDArtiklaZaZalihu.Name = "nudIDArtiklaZaZalihu"
        '
        'txtRadarPCode
        '
        resources.ApplyResources(Me.txtRadarPCode, "txtRadarPCode")
        Me.txtRadarPCode.Name = "txtRadarPCode"
        '
        'Label33
        '
        resources.ApplyResources(Me.Label33, "Label33")
        Me.Label33.Name = "Label33"
        '
        'Label12
        '
        resources.ApplyResources(Me.Label12, "Label12")
        Me.Label12.Name = "Label12"
        '
        'cboSkladistenje
        '
        Me.cboSkladistenje.FormattingEnabled = True
        Me.cboSkladistenje.Items.AddRange(New Object() {resources.GetString("cboSkladistenje.Items"), resources.GetString("cboSkladistenje.Items1"), resources.GetString("cboSkladistenje.Items2"), resources.GetString("cboSkladistenje.Items3")})
        resources.ApplyResources(Me.cboSkladistenje, "cboSkladistenje")
        Me.cboSkladistenje.Name = "cboSkladistenje"
        '
        'Label29
        '
        resources.ApplyResources(Me.Label29, "Label29")
        Me.Label29.Name = "Label29"
        '
        'nudIDOdjelaVanjski
        '
        resources.ApplyResources(Me.nudIDOdjelaVanjski, "nudIDOdjelaVanjski")
        Me.nudIDOdjelaVanjski.Maximum = New Decimal(New Integer() {1410065407, 2, 0, 0})
        Me.nudIDOdjelaVanjski.Name = "nudIDOdjelaVanjski"
        '
        'Label30
        '
        resources.ApplyResources(Me.Label30, "Label30")
        Me.Label30.Name = "Label30"
        '
        'nudIDArtiklaVanjski
        '
        resources.ApplyResources(Me.nudIDArtiklaVanjski, "nudIDArtiklaVanjski")
        Me.nudIDArtiklaVanjski.Maximum = New Decimal(New Integer() {-1486618625, 232830643, 0, 0})
        Me.nudIDArtiklaVanjski.Name = "nudIDArtiklaVanjski"
        '
        'GroupBox13
        '
        Me.GroupBox13.Controls.Add(Me.btnBrisiSliku)
        Me.GroupBox13.Controls.Add(Me.lblSlika)
        Me.GroupBox13.Controls.Add(Me.btnSlike)
        Me.GroupBox13.Controls.Add(Me.chkSlike)
        Me.GroupBox13.Controls.Add(Me.picKasa)
        Me.GroupBox13.Controls.Add(Me.Label26)
        resources.ApplyResources(Me.GroupBox13, "GroupBox13")
        Me.GroupBox13.Name = "GroupBox13"
        Me.GroupBox13.TabStop = False
        '
        'btnBrisiSliku
        '
        Me.btnBrisiSliku.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.btnBrisiSliku, "btnBrisiSliku")
        Me.btnBrisiSliku.Image = My.Resources.Resources.db71
        Me.btnBrisiSliku.Name = "btnBrisiSliku"
        Me.btnBrisiSliku.TabStop = False
        '
        'lblSlika
        '
        resources.ApplyResources(Me.lblSlika, "lblSlika")
        Me.lblSlika.Name = "lblSlika"
        '
        'btnSlike
        '
        Me.btnSlike.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.btnSlike, "btnSlike")
        Me.btnSlike.Image = My.Resources.Resources.ddb8
        Me.btnSlike.Name = "btnSlike"
        Me.btnSlike.TabStop = False
        '
        'chkSlike
        '
        resources.ApplyResources(Me.chkSlike, "chkSlike")
        Me.chkSlike.Cursor = System.Windows.Forms.Cursors.Hand
        Me.chkSlike.Name = "chkSlike"
        Me.chkSlike.TabStop = False
        '
        'picKasa
        '
        resources.ApplyResources(Me.picKasa, "picKasa")
        Me.picKasa.Name = "picKasa"
        Me.picKasa.TabStop = False
        '
        'Label26
        '
        resources.ApplyResources(Me.Label26, "Label26")
        Me.Label26.Name = "Label26"
        '
        'GroupBox12
        '
        Me.GroupBox12.Controls.Add(Me.rbOmanNe)
        Me.GroupBox12.Controls.Add(Me.rbOmanDa)
        resources.ApplyResources(Me.GroupBox12, "GroupBox12")
        Me.GroupBox12.Name = "GroupBox12"
        Me.GroupBox12.TabStop = False
        '
        'rbOmanNe
        '
        resources.ApplyResources(Me.rbOmanNe, "rbOmanNe")
        Me.rbOmanNe.Cursor = System.Windows.Forms.Cursors.Hand
        Me.rbOmanNe.Name = "rbOmanNe"
        '
        'rbOmanDa
        '
        resources.ApplyResources(Me.rbOmanDa, "rbOmanDa")
        Me.rbOmanDa.Checked = True
        Me.rbOmanDa.Cursor = System.Windows.Forms.Cursors.Hand
        Me.rbOmanDa.Name = "rbOmanDa"
        Me.rbOmanDa.TabStop = True
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.cboUvoznik)
        Me.GroupBox7.Controls.Add(Me.cboZemljaPodrijetla)
        Me.GroupBox7.Controls.Add(Me.cboProizvodjac)
        Me.GroupBox7.Controls.Add(Me.Label8)
        Me.GroupBox7.Controls.Add(Me.Label7)
        Me.GroupBox7.Controls.Add(Me.Label6)
        resources.ApplyResources(Me.GroupBox7, "GroupBox7")
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.TabStop = False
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
        'Label8
        '
        resources.ApplyResources(Me.Label8, "Label8")
        Me.Label8.Name = "Label8"
        '
        'Label7
        '
        resources.ApplyResources(Me.Label7, "Label7")
        Me.Label7.Name = "Label7"
        '
        'Label6
        '
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.Name = "Label6"
        '
        'GroupBox10
        '
        Me.GroupBox10.Controls.Add(Me.txtIspisBonova)
        Me.GroupBox10.Controls.Add(Me.chkIspisBonova)
        resources.ApplyResources(Me.GroupBox10, "GroupBox10")
        Me.GroupBox10.Name = "GroupBox10"
        Me.GroupBox10.TabStop = False
        '
        'txtIspisBonova
        '
        resources.ApplyResources(Me.txtIspisBonova, "txtIspisBonova")
        Me.txtIspisBonova.Name = "txtIspisBonova"
        '
        'chkIspisBonova
        '
        resources.ApplyResources(Me.chkIspisBonova, "chkIspisBonova")
        Me.chkIspisBonova.Cursor = System.Windows.Forms.Cursors.Hand
        Me.chkIspisBonova.Name = "chkIspisBonova"
        Me.chkIspisBonova.TabStop = False
        '
        'TabPage5
        '
        resources.ApplyResources(Me.TabPage5, "TabPage5")
        Me.TabPage5.Controls.Add(Me.Label36)
        Me.TabPage5.Controls.Add(Me.cboFinTroskovi)
        Me.TabPage5.Controls.Add(Me.cboPodgrupaKeub)
        Me.TabPage5.Controls.Add(Me.cboGrupaKeub)
        Me.TabPage5.Controls.Add(Me.chkKeub)
        Me.TabPage5.Name = "TabPage5"
        '
        'Label36
        '
        resources.ApplyResources(Me.Label36, "Label36")
        Me.Label36.Name = "Label36"
        '
        'cboFinTroskovi
        '
        Me.cboFinTroskovi.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cboFinTroskovi.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboFinTroskovi.FormattingEnabled = True
        resources.ApplyResources(Me.cboFinTroskovi, "cboFinTroskovi")
        Me.cboFinTroskovi.Name = "cboFinTroskovi"
        '
        'cboPodgrupaKeub
        '
        Me.cboPodgrupaKeub.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cboPodgrupaKeub.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPodgrupaKeub.FormattingEnabled = True
        resources.ApplyResources(Me.cboPodgrupaKeub, "cboPodgrupaKeub")
        Me.cboPodgrupaKeub.Name = "cboPodgrupaKeub"
        '
        'cboGrupaKeub
        '
        Me.cboGrupaKeub.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cboGrupaKeub.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboGrupaKeub.FormattingEnabled = True
        resources.ApplyResources(Me.cboGrupaKeub, "cboGrupaKeub")
        Me.cboGrupaKeub.Name = "cboGrupaKeub"
        '
        'chkKeub
        '
        resources.ApplyResources(Me.chkKeub, "chkKeub")
        Me.chkKeub.Cursor = System.Windows.Forms.Cursors.Hand
        Me.chkKeub.Name = "chkKeub"
        '
        'TabPage6
        '
        Me.TabPage6.Controls.Add(Me.GroupBox16)
        resources.ApplyResources(Me.TabPage6, "TabPage6")
        Me.TabPage6.Name = "TabPage6"
        '
        'GroupBox16
        '
        Me.GroupBox16.Controls.Add(Me.btnBrisiSliku2ndDisplay)
        Me.GroupBox16.Controls.Add(Me.lblSlika2ndDisplay)
        Me.GroupBox16.Controls.Add(Me.btnPostaviSliku2ndDisplay)
        Me.GroupBox16.Controls.Add(Me.pic2ndDisplay)
        resources.ApplyResources(Me.GroupBox16, "GroupBox16")
        Me.GroupBox16.Name = "GroupBox16"
        Me.GroupBox16.TabStop = False
        '
        'btnBrisiSliku2ndDisplay
        '
        Me.btnBrisiSliku2ndDisplay.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.btnBrisiSliku2ndDisplay, "btnBrisiSliku2ndDisplay")
        Me.btnBrisiSliku2ndDisplay.Image = My.Resources.Resources.db71
        Me.btnBrisiSliku2ndDisplay.Name = "btnBrisiSliku2ndDisplay"
        Me.btnBrisiSliku2ndDisplay.TabStop = False
        '
        'lblSlika2ndDisplay
        '
        resources.ApplyResources(Me.lblSlika2ndDisplay, "lblSlika2ndDisplay")
        Me.lblSlika2ndDisplay.Name = "lblSlika2ndDisplay"
        '
        'btnPostaviSliku2ndDisplay
        '
        Me.btnPostaviSliku2ndDisplay.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.btnPostaviSliku2ndDisplay, "btnPostaviSliku2ndDisplay")
        Me.btnPostaviSliku2ndDisplay.Image = My.Resources.Resources.ddb8
        Me.btnPostaviSliku2ndDisplay.Name = "btnPostaviSliku2ndDisplay"
        Me.btnPostaviSliku2ndDisplay.TabStop = False
        '
        'pic2ndDisplay
        '
        Me.pic2ndDisplay.Image = My.Resources.Resources.bez_slike
        resources.ApplyResources(Me.pic2ndDisplay, "pic2ndDisplay")
        Me.pic2ndDisplay.Name = "pic2ndDisplay"
        Me.pic2ndDisplay.TabStop = False
        '
        'TabPage7
        '
        Me.TabPage7.Controls.Add(Me.nudIdMapiranja)
        Me.TabPage7.Controls.Add(Me.nudUdioJMJ)
        Me.TabPage7.Controls.Add(Me.Label51)
        Me.TabPage7.Controls.Add(Me.cboPartner)
        Me.TabPage7.Controls.Add(Me.txtJMJPartner)
        Me.TabPage7.Controls.Add(Me.Label31)
        Me.TabPage7.Controls.Add(Me.txtNazivpartner)
        Me.TabPage7.Controls.Add(Me.Label32)
        Me.TabPage7.Controls.Add(Me.Label34)
        Me.TabPage7.Controls.Add(Me.txtIDpartner)
        Me.TabPage7.Controls.Add(Me.Label35)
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
        'Label31
        '
        resources.ApplyResources(Me.Label31, "Label31")
        Me.Label31.Name = "Label31"
        '
        'txtNazivpartner
        '
        resources.ApplyResources(Me.txtNazivpartner, "txtNazivpartner")
        Me.txtNazivpartner.Name = "txtNazivpartner"
        '
        'Label32
        '
        resources.ApplyResources(Me.Label32, "Label32")
        Me.Label32.Name = "Label32"
        '
        'Label34
        '
        resources.ApplyResources(Me.Label34, "Label34")
        Me.Label34.Name = "Label34"
        '
        'txtIDpartner
        '
        resources.ApplyResources(Me.txtIDpartner, "txtIDpartner")
        Me.txtIDpartner.Name = "txtIDpartner"
        '
        'Label35
        '
        resources.ApplyResources(Me.Label35, "Label35")
        Me.Label35.Name = "Label35"
        '
        'btn_brisi_mapiranje
        '
        Me.btn_brisi_mapiranje.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.btn_brisi_mapiranje, "btn_brisi_mapiranje")
        Me.btn_brisi_mapiranje.Name = "btn_brisi_mapiranje"
        Me.btn_brisi_mapiranje.TabStop = False
        '
        'btn_spremi_mapiranje
        '
        Me.btn_spremi_mapiranje.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btn_spremi_mapiranje.Image = My.Resources.Resources.Actions_save_all_icon
        resources.ApplyResources(Me.btn_spremi_mapiranje, "btn_spremi_mapiranje")
        Me.btn_spremi_mapiranje.Name = "btn_spremi_mapiranje"
        '
        'btn_novo_mapiranje
        '
        Me.btn_novo_mapiranje.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btn_novo_mapiranje.Image = My.Resources.Resources.add_database_32x32
        resources.ApplyResources(Me.btn_novo_mapiranje, "btn_novo_mapiranje")
        Me.btn_novo_mapiranje.Name = "btn_novo_mapiranje"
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
        DataGridViewCellStyle2.Format = "N5"
        DataGridViewCellStyle2.NullValue = "0"
        Me.udio_jmj.DefaultCellStyle = DataGridViewCellStyle2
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
        'TabPage8
        '
        Me.TabPage8.Controls.Add(Me.Label18)
        Me.TabPage8.Controls.Add(Me.dgvKalo)
        resources.ApplyResources(Me.TabPage8, "TabPage8")
        Me.TabPage8.Name = "TabPage8"
        '
        'Label18
        '
        resources.ApplyResources(Me.Label18, "Label18")
        Me.Label18.Name = "Label18"
        '
        'dgvKalo
        '
        Me.dgvKalo.AllowUserToAddRows = False
        Me.dgvKalo.AllowUserToDeleteRows = False
        Me.dgvKalo.AllowUserToResizeColumns = False
        Me.dgvKalo.AllowUserToResizeRows = False
        Me.dgvKalo.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvKalo.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.IDKala, Me.NazivKala, Me.Postotak})
        resources.ApplyResources(Me.dgvKalo, "dgvKalo")
        Me.dgvKalo.Name = "dgvKalo"
        Me.dgvKalo.RowHeadersVisible = False
        Me.dgvKalo.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        '
        'IDKala
        '
        resources.ApplyResources(Me.IDKala, "IDKala")
        Me.IDKala.Name = "IDKala"
        '
        'NazivKala
        '
        resources.ApplyResources(Me.NazivKala, "NazivKala")
        Me.NazivKala.Name = "NazivKala"
        Me.NazivKala.ReadOnly = True
        '
        'Postotak
        '
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle10.Format = "#,##0.00"
        DataGridViewCellStyle10.NullValue = Nothing
        Me.Postotak.DefaultCellStyle = DataGridViewCellStyle10
        resources.ApplyResources(Me.Postotak, "Postotak")
        Me.Postotak.Name = "Postotak"
        '
        'GroupBox14
        '
        Me.GroupBox14.Controls.Add(Me.btnOdustani)
        Me.GroupBox14.Controls.Add(Me.btnBrisi)
        Me.GroupBox14.Controls.Add(Me.btnNoviUnos)
        Me.GroupBox14.Controls.Add(Me.btnSpremi)
        resources.ApplyResources(Me.GroupBox14, "GroupBox14")
        Me.GroupBox14.Name = "GroupBox14"
        Me.GroupBox14.TabStop = False
        '
        'btnOdustani
        '
        Me.btnOdustani.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnOdustani.Image = My.Resources.Resources.cancel_32
        resources.ApplyResources(Me.btnOdustani, "btnOdustani")
        Me.btnOdustani.Name = "btnOdustani"
        Me.btnOdustani.TabStop = False
        '
        'btnBrisi
        '
        Me.btnBrisi.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.btnBrisi, "btnBrisi")
        Me.btnBrisi.Name = "btnBrisi"
        Me.btnBrisi.TabStop = False
        '
        'btnNoviUnos
        '
        Me.btnNoviUnos.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnNoviUnos.Image = My.Resources.Resources.add_database_32x32
        resources.ApplyResources(Me.btnNoviUnos, "btnNoviUnos")
        Me.btnNoviUnos.Name = "btnNoviUnos"
        '
        'btnSpremi
        '
        Me.btnSpremi.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnSpremi.Image = My.Resources.Resources.Actions_save_all_icon
        resources.ApplyResources(Me.btnSpremi, "btnSpremi")
        Me.btnSpremi.Name = "btnSpremi"
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'chk_dozvoljena_pansionska_prehrana
        '
        resources.ApplyResources(Me.chk_dozvoljena_pansionska_prehrana, "chk_dozvoljena_pansionska_prehrana")
        Me.chk_dozvoljena_pansionska_prehrana.Cursor = System.Windows.Forms.Cursors.Hand
        Me.chk_dozvoljena_pansionska_prehrana.Name = "chk_dozvoljena_pansionska_prehrana"
        '
        'frmArtikliUgo
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.GroupBox14)
        Me.Controls.Add(Me.GroupBox1)
        Me.DoubleBuffered = True
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.LookAndFeel.SkinName = "DevExpress Dark Style"
        Me.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.Style3D
        Me.MaximizeBox = False
        Me.Name = "frmArtikliUgo"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox15.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        CType(Me.dgvArtikliUgo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox3.ResumeLayout(False)
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.nudKoefJMJDodatno, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudRokUpotrebe, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox11.ResumeLayout(False)
        Me.GroupBox11.PerformLayout()
        CType(Me.nudKalo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudPrinter, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbPP.ResumeLayout(False)
        Me.gbPP.PerformLayout()
        CType(Me.nudIDArtikla, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        CType(Me.picAktivan, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picNeaktivan, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.GroupBox8.ResumeLayout(False)
        Me.GroupBox8.PerformLayout()
        CType(Me.nudOpcija5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudOpcija4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudOpcija3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudOpcija2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudOpcija1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage3.ResumeLayout(False)
        Me.gb_grupa_konta.ResumeLayout(False)
        Me.GroupBox17.ResumeLayout(False)
        Me.GroupBox17.PerformLayout()
        CType(Me.dgEAN, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox9.ResumeLayout(False)
        Me.GroupBox9.PerformLayout()
        Me.TabPage4.ResumeLayout(False)
        Me.TabPage4.PerformLayout()
        Me.TabControl2.ResumeLayout(False)
        Me.TabPage9.ResumeLayout(False)
        Me.TabPage9.PerformLayout()
        CType(Me.nudMultiplikatorKolicine, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudMalaPorcijaMPCUdio, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage10.ResumeLayout(False)
        Me.TabPage10.PerformLayout()
        CType(Me.gantner_max_kol, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gantner_min_kol, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nud_multiplikator_kolicine, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nud_gantner_id_artikla_prekoracenja, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nud_gantner_id, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudIDArtiklaZaZalihu, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudIDOdjelaVanjski, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudIDArtiklaVanjski, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox13.ResumeLayout(False)
        Me.GroupBox13.PerformLayout()
        CType(Me.picKasa, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox12.ResumeLayout(False)
        Me.GroupBox12.PerformLayout()
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox7.PerformLayout()
        Me.GroupBox10.ResumeLayout(False)
        Me.GroupBox10.PerformLayout()
        Me.TabPage5.ResumeLayout(False)
        Me.TabPage5.PerformLayout()
        Me.TabPage6.ResumeLayout(False)
        Me.GroupBox16.ResumeLayout(False)
        Me.GroupBox16.PerformLayout()
        CType(Me.pic2ndDisplay, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage7.ResumeLayout(False)
        Me.TabPage7.PerformLayout()
        CType(Me.nudIdMapiranja, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudUdioJMJ, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grd_mapiranja, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage8.ResumeLayout(False)
        Me.TabPage8.PerformLayout()
        CType(Me.dgvKalo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox14.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
