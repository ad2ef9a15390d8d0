Partial Class frmMT
    Inherits DevExpress.XtraEditors.XtraForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMT))
        Dim DataGridViewCellStyle24 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle25 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle26 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle32 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle33 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle34 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle35 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle36 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle37 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle38 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle16 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle17 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle18 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle19 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle20 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle21 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle22 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle23 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.txtFooter3 = New System.Windows.Forms.TextBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.txtFooter2 = New System.Windows.Forms.TextBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.txtFooter1 = New System.Windows.Forms.TextBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.nudIdVi = New System.Windows.Forms.NumericUpDown()
        Me.Label52 = New System.Windows.Forms.Label()
        Me.cboVI = New System.Windows.Forms.ComboBox()
        Me.Label51 = New System.Windows.Forms.Label()
        Me.cboPartner = New System.Windows.Forms.ComboBox()
        Me.txtMetoda = New System.Windows.Forms.TextBox()
        Me.Label50 = New System.Windows.Forms.Label()
        Me.txtUrl = New System.Windows.Forms.TextBox()
        Me.Label49 = New System.Windows.Forms.Label()
        Me.txtPutanja = New System.Windows.Forms.TextBox()
        Me.Label48 = New System.Windows.Forms.Label()
        Me.nudPort = New System.Windows.Forms.NumericUpDown()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.txtLozinka = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.txtKorisnickoIme = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.txtBaza = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.txtServer = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.rbNeaktivan = New System.Windows.Forms.RadioButton()
        Me.rbAktivan = New System.Windows.Forms.RadioButton()
        Me.txtPorukaRacun = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.GroupBox19 = New System.Windows.Forms.GroupBox()
        Me.rbKreiranjeDokNe = New System.Windows.Forms.RadioButton()
        Me.rbKreiranjeDokDA = New System.Windows.Forms.RadioButton()
        Me.chkCentralnoMT = New System.Windows.Forms.CheckBox()
        Me.lblStatus = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cboVrsta = New System.Windows.Forms.ComboBox()
        Me.nudPTT = New System.Windows.Forms.NumericUpDown()
        Me.txtFax = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.txtTel2 = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txtTel1 = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtDrzava = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtGrad = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtAdresa = New System.Windows.Forms.TextBox()
        Me.lblAdresa = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.nudID = New System.Windows.Forms.NumericUpDown()
        Me.btnOdustani = New System.Windows.Forms.Button()
        Me.btnNoviUnos = New System.Windows.Forms.Button()
        Me.btnBrisi = New System.Windows.Forms.Button()
        Me.btnSpremi = New System.Windows.Forms.Button()
        Me.txtNaziv = New System.Windows.Forms.TextBox()
        Me.nudIDMTVanjski = New System.Windows.Forms.NumericUpDown()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.dgvMT = New System.Windows.Forms.DataGridView()
        Me.MT = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.NazivMT = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.IDMTVanjski = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Adresa = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PTT = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Grad = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Drzava = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Tel1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Tel2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Fax = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Vrsta = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Centrala = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.KreiranjeDok = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.MSUlazZaliha = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.Aktivan = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.PorukaRacun = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Server = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Baza = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.KorisnickoIme = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Lozinka = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Port = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CjenikLokalno = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.Footer1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Footer2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Footer3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.MTBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.RenveRiaDataSet = New SmartOffice.RenveRiaDataSet()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.txtPokretna = New System.Windows.Forms.TextBox()
        Me.lblPokretna = New System.Windows.Forms.Label()
        Me.txtPodCestica = New System.Windows.Forms.TextBox()
        Me.lblPodCestica = New System.Windows.Forms.Label()
        Me.txtCestica = New System.Windows.Forms.TextBox()
        Me.lblCestica = New System.Windows.Forms.Label()
        Me.txtkatOpcina = New System.Windows.Forms.TextBox()
        Me.lblKatOpcina = New System.Windows.Forms.Label()
        Me.txtFiskalnaOznaka = New System.Windows.Forms.TextBox()
        Me.Label63 = New System.Windows.Forms.Label()
        Me.chkUgovorPUPP = New System.Windows.Forms.CheckBox()
        Me.txtSifraOpcinaGrad = New System.Windows.Forms.TextBox()
        Me.Label62 = New System.Windows.Forms.Label()
        Me.txtIspostava = New System.Windows.Forms.TextBox()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.txtPodrucniUred = New System.Windows.Forms.TextBox()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.chkCjenikLokalno = New System.Windows.Forms.CheckBox()
        Me.chkOstaliTipovi = New System.Windows.Forms.CheckBox()
        Me.txtOpcina = New System.Windows.Forms.TextBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.txtDodatakKucnomBroju = New System.Windows.Forms.TextBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.txtKucniBroj = New System.Windows.Forms.TextBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.txtOpisRadnoVrijeme = New System.Windows.Forms.TextBox()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.dtpNedDo = New System.Windows.Forms.DateTimePicker()
        Me.dtpNedOd = New System.Windows.Forms.DateTimePicker()
        Me.dtpSubDo = New System.Windows.Forms.DateTimePicker()
        Me.dtpSubOd = New System.Windows.Forms.DateTimePicker()
        Me.dtpPetDo = New System.Windows.Forms.DateTimePicker()
        Me.dtpPetOd = New System.Windows.Forms.DateTimePicker()
        Me.dtpCetDo = New System.Windows.Forms.DateTimePicker()
        Me.dtpCetOd = New System.Windows.Forms.DateTimePicker()
        Me.dtpSriDo = New System.Windows.Forms.DateTimePicker()
        Me.dtpSriOd = New System.Windows.Forms.DateTimePicker()
        Me.dtpUtoDo = New System.Windows.Forms.DateTimePicker()
        Me.dtpUtoOd = New System.Windows.Forms.DateTimePicker()
        Me.dtpPonDo = New System.Windows.Forms.DateTimePicker()
        Me.dtpPonOd = New System.Windows.Forms.DateTimePicker()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.txtFooterCjenik6 = New System.Windows.Forms.TextBox()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.txtFooterCjenik4 = New System.Windows.Forms.TextBox()
        Me.txtFooterCjenik5 = New System.Windows.Forms.TextBox()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.txtFooterCjenik3 = New System.Windows.Forms.TextBox()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.txtFooterCjenik1 = New System.Windows.Forms.TextBox()
        Me.txtFooterCjenik2 = New System.Windows.Forms.TextBox()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.txtPodaciORegi = New System.Windows.Forms.TextBox()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.txtNazivMTCjenik = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.nudIDPopust = New System.Windows.Forms.NumericUpDown()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.nudPopust = New System.Windows.Forms.NumericUpDown()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.btnBrisiMTPopust = New System.Windows.Forms.Button()
        Me.btnSpremiMTPopust = New System.Windows.Forms.Button()
        Me.dgvPopust = New System.Windows.Forms.DataGridView()
        Me.IDPopust = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Min = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Max = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Popust = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Aktivno = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.nudMax = New System.Windows.Forms.NumericUpDown()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.chkAktivno = New System.Windows.Forms.CheckBox()
        Me.nudMin = New System.Windows.Forms.NumericUpDown()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.TabPage5 = New System.Windows.Forms.TabPage()
        Me.btnDozvole = New System.Windows.Forms.Button()
        Me.btn_brisiVI = New System.Windows.Forms.Button()
        Me.btn_spremiVI = New System.Windows.Forms.Button()
        Me.btn_noviVI = New System.Windows.Forms.Button()
        Me.grd_interface = New System.Windows.Forms.DataGridView()
        Me.Partner = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.id_config_vi = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.NazivInterfacea = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.idpartner = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.id_vi_templ = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.server_vi = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.korisnik_vi = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.password_vi = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.baza_vi = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.putanja_vi = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.port_vi = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.url_vi = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.metoda_vi = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TabPage6 = New System.Windows.Forms.TabPage()
        Me.nudRabat = New System.Windows.Forms.NumericUpDown()
        Me.Label61 = New System.Windows.Forms.Label()
        Me.nudIDMTMap = New System.Windows.Forms.NumericUpDown()
        Me.cboOperateri = New System.Windows.Forms.ComboBox()
        Me.Label60 = New System.Windows.Forms.Label()
        Me.cboPorez = New System.Windows.Forms.ComboBox()
        Me.Label59 = New System.Windows.Forms.Label()
        Me.nudBrojStola = New System.Windows.Forms.NumericUpDown()
        Me.Label58 = New System.Windows.Forms.Label()
        Me.cboKasaZaFakturu = New System.Windows.Forms.ComboBox()
        Me.cboKasaCjenika = New System.Windows.Forms.ComboBox()
        Me.Label57 = New System.Windows.Forms.Label()
        Me.Label54 = New System.Windows.Forms.Label()
        Me.Label53 = New System.Windows.Forms.Label()
        Me.cboDobavljac = New System.Windows.Forms.ComboBox()
        Me.txtNazivpartner = New System.Windows.Forms.TextBox()
        Me.Label55 = New System.Windows.Forms.Label()
        Me.txtIDpartner = New System.Windows.Forms.TextBox()
        Me.Label56 = New System.Windows.Forms.Label()
        Me.btn_brisi_mapiranje = New System.Windows.Forms.Button()
        Me.btn_spremi_mapiranje = New System.Windows.Forms.Button()
        Me.btn_novo_mapiranje = New System.Windows.Forms.Button()
        Me.grd_mapiranja = New System.Windows.Forms.DataGridView()
        Me.idmt_map = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.MTMap = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.NazivTvrtke = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.iddobavljac = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.id_MTDobavljac = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.naziv_MTDobavljac = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.KasaFaktura = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.KasaCjenika = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Stol = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Porez = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Operater = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ime = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Rabat = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GroupBox3.SuspendLayout()
        CType(Me.nudIdVi, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudPort, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox19.SuspendLayout()
        CType(Me.nudPTT, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudID, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudIDMTVanjski, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        CType(Me.dgvMT, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MTBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RenveRiaDataSet, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        CType(Me.nudIDPopust, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudPopust, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvPopust, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudMax, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudMin, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage5.SuspendLayout()
        CType(Me.grd_interface, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage6.SuspendLayout()
        CType(Me.nudRabat, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudIDMTMap, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudBrojStola, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grd_mapiranja, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'txtFooter3
        '
        resources.ApplyResources(Me.txtFooter3, "txtFooter3")
        Me.txtFooter3.Name = "txtFooter3"
        '
        'Label20
        '
        resources.ApplyResources(Me.Label20, "Label20")
        Me.Label20.BackColor = System.Drawing.Color.Transparent
        Me.Label20.ForeColor = System.Drawing.Color.White
        Me.Label20.Name = "Label20"
        '
        'txtFooter2
        '
        resources.ApplyResources(Me.txtFooter2, "txtFooter2")
        Me.txtFooter2.Name = "txtFooter2"
        '
        'Label19
        '
        resources.ApplyResources(Me.Label19, "Label19")
        Me.Label19.BackColor = System.Drawing.Color.Transparent
        Me.Label19.ForeColor = System.Drawing.Color.White
        Me.Label19.Name = "Label19"
        '
        'txtFooter1
        '
        resources.ApplyResources(Me.txtFooter1, "txtFooter1")
        Me.txtFooter1.Name = "txtFooter1"
        '
        'Label18
        '
        resources.ApplyResources(Me.Label18, "Label18")
        Me.Label18.BackColor = System.Drawing.Color.Transparent
        Me.Label18.ForeColor = System.Drawing.Color.White
        Me.Label18.Name = "Label18"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.nudIdVi)
        Me.GroupBox3.Controls.Add(Me.Label52)
        Me.GroupBox3.Controls.Add(Me.cboVI)
        Me.GroupBox3.Controls.Add(Me.Label51)
        Me.GroupBox3.Controls.Add(Me.cboPartner)
        Me.GroupBox3.Controls.Add(Me.txtMetoda)
        Me.GroupBox3.Controls.Add(Me.Label50)
        Me.GroupBox3.Controls.Add(Me.txtUrl)
        Me.GroupBox3.Controls.Add(Me.Label49)
        Me.GroupBox3.Controls.Add(Me.txtPutanja)
        Me.GroupBox3.Controls.Add(Me.Label48)
        Me.GroupBox3.Controls.Add(Me.nudPort)
        Me.GroupBox3.Controls.Add(Me.Label17)
        Me.GroupBox3.Controls.Add(Me.txtLozinka)
        Me.GroupBox3.Controls.Add(Me.Label16)
        Me.GroupBox3.Controls.Add(Me.txtKorisnickoIme)
        Me.GroupBox3.Controls.Add(Me.Label15)
        Me.GroupBox3.Controls.Add(Me.txtBaza)
        Me.GroupBox3.Controls.Add(Me.Label14)
        Me.GroupBox3.Controls.Add(Me.txtServer)
        Me.GroupBox3.Controls.Add(Me.Label13)
        Me.GroupBox3.ForeColor = System.Drawing.Color.White
        resources.ApplyResources(Me.GroupBox3, "GroupBox3")
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.TabStop = False
        '
        'nudIdVi
        '
        resources.ApplyResources(Me.nudIdVi, "nudIdVi")
        Me.nudIdVi.Maximum = New Decimal(New Integer() {99999999, 0, 0, 0})
        Me.nudIdVi.Name = "nudIdVi"
        '
        'Label52
        '
        resources.ApplyResources(Me.Label52, "Label52")
        Me.Label52.BackColor = System.Drawing.Color.Transparent
        Me.Label52.ForeColor = System.Drawing.Color.White
        Me.Label52.Name = "Label52"
        '
        'cboVI
        '
        Me.cboVI.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cboVI.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cboVI, "cboVI")
        Me.cboVI.FormattingEnabled = True
        Me.cboVI.Name = "cboVI"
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
        'txtMetoda
        '
        resources.ApplyResources(Me.txtMetoda, "txtMetoda")
        Me.txtMetoda.Name = "txtMetoda"
        '
        'Label50
        '
        resources.ApplyResources(Me.Label50, "Label50")
        Me.Label50.BackColor = System.Drawing.Color.Transparent
        Me.Label50.ForeColor = System.Drawing.Color.White
        Me.Label50.Name = "Label50"
        '
        'txtUrl
        '
        resources.ApplyResources(Me.txtUrl, "txtUrl")
        Me.txtUrl.Name = "txtUrl"
        '
        'Label49
        '
        resources.ApplyResources(Me.Label49, "Label49")
        Me.Label49.BackColor = System.Drawing.Color.Transparent
        Me.Label49.ForeColor = System.Drawing.Color.White
        Me.Label49.Name = "Label49"
        '
        'txtPutanja
        '
        resources.ApplyResources(Me.txtPutanja, "txtPutanja")
        Me.txtPutanja.Name = "txtPutanja"
        '
        'Label48
        '
        resources.ApplyResources(Me.Label48, "Label48")
        Me.Label48.BackColor = System.Drawing.Color.Transparent
        Me.Label48.ForeColor = System.Drawing.Color.White
        Me.Label48.Name = "Label48"
        '
        'nudPort
        '
        resources.ApplyResources(Me.nudPort, "nudPort")
        Me.nudPort.Maximum = New Decimal(New Integer() {99999999, 0, 0, 0})
        Me.nudPort.Name = "nudPort"
        Me.nudPort.Value = New Decimal(New Integer() {41433, 0, 0, 0})
        '
        'Label17
        '
        resources.ApplyResources(Me.Label17, "Label17")
        Me.Label17.BackColor = System.Drawing.Color.Transparent
        Me.Label17.ForeColor = System.Drawing.Color.White
        Me.Label17.Name = "Label17"
        '
        'txtLozinka
        '
        resources.ApplyResources(Me.txtLozinka, "txtLozinka")
        Me.txtLozinka.Name = "txtLozinka"
        '
        'Label16
        '
        resources.ApplyResources(Me.Label16, "Label16")
        Me.Label16.BackColor = System.Drawing.Color.Transparent
        Me.Label16.ForeColor = System.Drawing.Color.White
        Me.Label16.Name = "Label16"
        '
        'txtKorisnickoIme
        '
        resources.ApplyResources(Me.txtKorisnickoIme, "txtKorisnickoIme")
        Me.txtKorisnickoIme.Name = "txtKorisnickoIme"
        '
        'Label15
        '
        resources.ApplyResources(Me.Label15, "Label15")
        Me.Label15.BackColor = System.Drawing.Color.Transparent
        Me.Label15.ForeColor = System.Drawing.Color.White
        Me.Label15.Name = "Label15"
        '
        'txtBaza
        '
        resources.ApplyResources(Me.txtBaza, "txtBaza")
        Me.txtBaza.Name = "txtBaza"
        '
        'Label14
        '
        resources.ApplyResources(Me.Label14, "Label14")
        Me.Label14.BackColor = System.Drawing.Color.Transparent
        Me.Label14.ForeColor = System.Drawing.Color.White
        Me.Label14.Name = "Label14"
        '
        'txtServer
        '
        resources.ApplyResources(Me.txtServer, "txtServer")
        Me.txtServer.Name = "txtServer"
        '
        'Label13
        '
        resources.ApplyResources(Me.Label13, "Label13")
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        Me.Label13.ForeColor = System.Drawing.Color.White
        Me.Label13.Name = "Label13"
        '
        'rbNeaktivan
        '
        resources.ApplyResources(Me.rbNeaktivan, "rbNeaktivan")
        Me.rbNeaktivan.ForeColor = System.Drawing.Color.White
        Me.rbNeaktivan.Name = "rbNeaktivan"
        Me.rbNeaktivan.UseVisualStyleBackColor = True
        '
        'rbAktivan
        '
        resources.ApplyResources(Me.rbAktivan, "rbAktivan")
        Me.rbAktivan.Checked = True
        Me.rbAktivan.ForeColor = System.Drawing.Color.White
        Me.rbAktivan.Name = "rbAktivan"
        Me.rbAktivan.TabStop = True
        Me.rbAktivan.UseVisualStyleBackColor = True
        '
        'txtPorukaRacun
        '
        resources.ApplyResources(Me.txtPorukaRacun, "txtPorukaRacun")
        Me.txtPorukaRacun.Name = "txtPorukaRacun"
        Me.txtPorukaRacun.TabStop = False
        '
        'Label12
        '
        resources.ApplyResources(Me.Label12, "Label12")
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.ForeColor = System.Drawing.Color.White
        Me.Label12.Name = "Label12"
        '
        'GroupBox19
        '
        Me.GroupBox19.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox19.Controls.Add(Me.rbKreiranjeDokNe)
        Me.GroupBox19.Controls.Add(Me.rbKreiranjeDokDA)
        Me.GroupBox19.ForeColor = System.Drawing.Color.White
        resources.ApplyResources(Me.GroupBox19, "GroupBox19")
        Me.GroupBox19.Name = "GroupBox19"
        Me.GroupBox19.TabStop = False
        '
        'rbKreiranjeDokNe
        '
        resources.ApplyResources(Me.rbKreiranjeDokNe, "rbKreiranjeDokNe")
        Me.rbKreiranjeDokNe.Cursor = System.Windows.Forms.Cursors.Hand
        Me.rbKreiranjeDokNe.ForeColor = System.Drawing.Color.White
        Me.rbKreiranjeDokNe.Name = "rbKreiranjeDokNe"
        Me.rbKreiranjeDokNe.UseVisualStyleBackColor = True
        '
        'rbKreiranjeDokDA
        '
        resources.ApplyResources(Me.rbKreiranjeDokDA, "rbKreiranjeDokDA")
        Me.rbKreiranjeDokDA.Checked = True
        Me.rbKreiranjeDokDA.Cursor = System.Windows.Forms.Cursors.Hand
        Me.rbKreiranjeDokDA.ForeColor = System.Drawing.Color.White
        Me.rbKreiranjeDokDA.Name = "rbKreiranjeDokDA"
        Me.rbKreiranjeDokDA.TabStop = True
        Me.rbKreiranjeDokDA.UseVisualStyleBackColor = True
        '
        'chkCentralnoMT
        '
        resources.ApplyResources(Me.chkCentralnoMT, "chkCentralnoMT")
        Me.chkCentralnoMT.BackColor = System.Drawing.Color.Transparent
        Me.chkCentralnoMT.Cursor = System.Windows.Forms.Cursors.Hand
        Me.chkCentralnoMT.ForeColor = System.Drawing.Color.White
        Me.chkCentralnoMT.Name = "chkCentralnoMT"
        Me.chkCentralnoMT.TabStop = False
        Me.chkCentralnoMT.UseVisualStyleBackColor = False
        '
        'lblStatus
        '
        resources.ApplyResources(Me.lblStatus, "lblStatus")
        Me.lblStatus.ForeColor = System.Drawing.Color.White
        Me.lblStatus.Name = "lblStatus"
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Name = "Label1"
        '
        'cboVrsta
        '
        Me.cboVrsta.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cboVrsta.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cboVrsta, "cboVrsta")
        Me.cboVrsta.FormattingEnabled = True
        Me.cboVrsta.Items.AddRange(New Object() {resources.GetString("cboVrsta.Items"), resources.GetString("cboVrsta.Items1"), resources.GetString("cboVrsta.Items2"), resources.GetString("cboVrsta.Items3"), resources.GetString("cboVrsta.Items4"), resources.GetString("cboVrsta.Items5"), resources.GetString("cboVrsta.Items6")})
        Me.cboVrsta.Name = "cboVrsta"
        '
        'nudPTT
        '
        resources.ApplyResources(Me.nudPTT, "nudPTT")
        Me.nudPTT.Maximum = New Decimal(New Integer() {99999999, 0, 0, 0})
        Me.nudPTT.Name = "nudPTT"
        '
        'txtFax
        '
        resources.ApplyResources(Me.txtFax, "txtFax")
        Me.txtFax.Name = "txtFax"
        '
        'Label11
        '
        resources.ApplyResources(Me.Label11, "Label11")
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.ForeColor = System.Drawing.Color.White
        Me.Label11.Name = "Label11"
        '
        'txtTel2
        '
        resources.ApplyResources(Me.txtTel2, "txtTel2")
        Me.txtTel2.Name = "txtTel2"
        '
        'Label10
        '
        resources.ApplyResources(Me.Label10, "Label10")
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.ForeColor = System.Drawing.Color.White
        Me.Label10.Name = "Label10"
        '
        'txtTel1
        '
        resources.ApplyResources(Me.txtTel1, "txtTel1")
        Me.txtTel1.Name = "txtTel1"
        '
        'Label9
        '
        resources.ApplyResources(Me.Label9, "Label9")
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.ForeColor = System.Drawing.Color.White
        Me.Label9.Name = "Label9"
        '
        'txtDrzava
        '
        resources.ApplyResources(Me.txtDrzava, "txtDrzava")
        Me.txtDrzava.Name = "txtDrzava"
        '
        'Label8
        '
        resources.ApplyResources(Me.Label8, "Label8")
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.ForeColor = System.Drawing.Color.White
        Me.Label8.Name = "Label8"
        '
        'txtGrad
        '
        resources.ApplyResources(Me.txtGrad, "txtGrad")
        Me.txtGrad.Name = "txtGrad"
        '
        'Label7
        '
        resources.ApplyResources(Me.Label7, "Label7")
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.ForeColor = System.Drawing.Color.White
        Me.Label7.Name = "Label7"
        '
        'Label6
        '
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.ForeColor = System.Drawing.Color.White
        Me.Label6.Name = "Label6"
        '
        'txtAdresa
        '
        resources.ApplyResources(Me.txtAdresa, "txtAdresa")
        Me.txtAdresa.Name = "txtAdresa"
        '
        'lblAdresa
        '
        resources.ApplyResources(Me.lblAdresa, "lblAdresa")
        Me.lblAdresa.BackColor = System.Drawing.Color.Transparent
        Me.lblAdresa.ForeColor = System.Drawing.Color.White
        Me.lblAdresa.Name = "lblAdresa"
        '
        'Label5
        '
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.ForeColor = System.Drawing.Color.White
        Me.Label5.Name = "Label5"
        '
        'nudID
        '
        resources.ApplyResources(Me.nudID, "nudID")
        Me.nudID.Maximum = New Decimal(New Integer() {1410065407, 2, 0, 0})
        Me.nudID.Name = "nudID"
        '
        'btnOdustani
        '
        Me.btnOdustani.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnOdustani.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnOdustani.ForeColor = System.Drawing.Color.Navy
        Me.btnOdustani.Image = My.Resources.Resources.cancel_32
        resources.ApplyResources(Me.btnOdustani, "btnOdustani")
        Me.btnOdustani.Name = "btnOdustani"
        Me.btnOdustani.TabStop = False
        Me.btnOdustani.UseVisualStyleBackColor = True
        '
        'btnNoviUnos
        '
        Me.btnNoviUnos.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnNoviUnos.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnNoviUnos.ForeColor = System.Drawing.Color.Navy
        Me.btnNoviUnos.Image = My.Resources.Resources.add_database_32x32
        resources.ApplyResources(Me.btnNoviUnos, "btnNoviUnos")
        Me.btnNoviUnos.Name = "btnNoviUnos"
        Me.btnNoviUnos.UseVisualStyleBackColor = True
        '
        'btnBrisi
        '
        Me.btnBrisi.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnBrisi.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnBrisi.ForeColor = System.Drawing.Color.Navy
        resources.ApplyResources(Me.btnBrisi, "btnBrisi")
        Me.btnBrisi.Name = "btnBrisi"
        Me.btnBrisi.TabStop = False
        Me.btnBrisi.UseVisualStyleBackColor = True
        '
        'btnSpremi
        '
        Me.btnSpremi.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnSpremi.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnSpremi.ForeColor = System.Drawing.Color.Navy
        Me.btnSpremi.Image = My.Resources.Resources.Actions_save_all_icon
        resources.ApplyResources(Me.btnSpremi, "btnSpremi")
        Me.btnSpremi.Name = "btnSpremi"
        Me.btnSpremi.UseVisualStyleBackColor = True
        '
        'txtNaziv
        '
        resources.ApplyResources(Me.txtNaziv, "txtNaziv")
        Me.txtNaziv.Name = "txtNaziv"
        '
        'nudIDMTVanjski
        '
        resources.ApplyResources(Me.nudIDMTVanjski, "nudIDMTVanjski")
        Me.nudIDMTVanjski.Maximum = New Decimal(New Integer() {99999999, 0, 0, 0})
        Me.nudIDMTVanjski.Name = "nudIDMTVanjski"
        Me.nudIDMTVanjski.TabStop = False
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.ForeColor = System.Drawing.Color.White
        Me.Label3.Name = "Label3"
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.ForeColor = System.Drawing.Color.White
        Me.Label2.Name = "Label2"
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox2.Controls.Add(Me.dgvMT)
        resources.ApplyResources(Me.GroupBox2, "GroupBox2")
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.TabStop = False
        '
        'dgvMT
        '
        Me.dgvMT.AllowUserToAddRows = False
        Me.dgvMT.AllowUserToDeleteRows = False
        Me.dgvMT.AllowUserToResizeColumns = False
        Me.dgvMT.AllowUserToResizeRows = False
        Me.dgvMT.AutoGenerateColumns = False
        Me.dgvMT.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle24.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle24.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle24.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        DataGridViewCellStyle24.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle24.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle24.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle24.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvMT.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle24
        Me.dgvMT.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvMT.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.MT, Me.NazivMT, Me.IDMTVanjski, Me.Adresa, Me.PTT, Me.Grad, Me.Drzava, Me.Tel1, Me.Tel2, Me.Fax, Me.Vrsta, Me.Centrala, Me.KreiranjeDok, Me.MSUlazZaliha, Me.Aktivan, Me.PorukaRacun, Me.Server, Me.Baza, Me.KorisnickoIme, Me.Lozinka, Me.Port, Me.CjenikLokalno, Me.Footer1, Me.Footer2, Me.Footer3})
        Me.dgvMT.Cursor = System.Windows.Forms.Cursors.Hand
        Me.dgvMT.DataSource = Me.MTBindingSource
        DataGridViewCellStyle25.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle25.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle25.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        DataGridViewCellStyle25.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle25.SelectionBackColor = System.Drawing.Color.MidnightBlue
        DataGridViewCellStyle25.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle25.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvMT.DefaultCellStyle = DataGridViewCellStyle25
        resources.ApplyResources(Me.dgvMT, "dgvMT")
        Me.dgvMT.GridColor = System.Drawing.Color.LightSteelBlue
        Me.dgvMT.MultiSelect = False
        Me.dgvMT.Name = "dgvMT"
        Me.dgvMT.ReadOnly = True
        Me.dgvMT.RowHeadersVisible = False
        DataGridViewCellStyle26.ForeColor = System.Drawing.Color.MidnightBlue
        Me.dgvMT.RowsDefaultCellStyle = DataGridViewCellStyle26
        Me.dgvMT.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        '
        'MT
        '
        Me.MT.DataPropertyName = "MT"
        DataGridViewCellStyle32.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.MT.DefaultCellStyle = DataGridViewCellStyle32
        resources.ApplyResources(Me.MT, "MT")
        Me.MT.Name = "MT"
        Me.MT.ReadOnly = True
        '
        'NazivMT
        '
        Me.NazivMT.DataPropertyName = "NazivMT"
        DataGridViewCellStyle33.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.NazivMT.DefaultCellStyle = DataGridViewCellStyle33
        resources.ApplyResources(Me.NazivMT, "NazivMT")
        Me.NazivMT.Name = "NazivMT"
        Me.NazivMT.ReadOnly = True
        '
        'IDMTVanjski
        '
        Me.IDMTVanjski.DataPropertyName = "IDMTVanjski"
        DataGridViewCellStyle34.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.IDMTVanjski.DefaultCellStyle = DataGridViewCellStyle34
        resources.ApplyResources(Me.IDMTVanjski, "IDMTVanjski")
        Me.IDMTVanjski.Name = "IDMTVanjski"
        Me.IDMTVanjski.ReadOnly = True
        '
        'Adresa
        '
        Me.Adresa.DataPropertyName = "Adresa"
        DataGridViewCellStyle35.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.Adresa.DefaultCellStyle = DataGridViewCellStyle35
        resources.ApplyResources(Me.Adresa, "Adresa")
        Me.Adresa.Name = "Adresa"
        Me.Adresa.ReadOnly = True
        '
        'PTT
        '
        Me.PTT.DataPropertyName = "PTT"
        DataGridViewCellStyle36.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.PTT.DefaultCellStyle = DataGridViewCellStyle36
        resources.ApplyResources(Me.PTT, "PTT")
        Me.PTT.Name = "PTT"
        Me.PTT.ReadOnly = True
        '
        'Grad
        '
        Me.Grad.DataPropertyName = "Grad"
        DataGridViewCellStyle37.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.Grad.DefaultCellStyle = DataGridViewCellStyle37
        resources.ApplyResources(Me.Grad, "Grad")
        Me.Grad.Name = "Grad"
        Me.Grad.ReadOnly = True
        '
        'Drzava
        '
        Me.Drzava.DataPropertyName = "Drzava"
        DataGridViewCellStyle38.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.Drzava.DefaultCellStyle = DataGridViewCellStyle38
        resources.ApplyResources(Me.Drzava, "Drzava")
        Me.Drzava.Name = "Drzava"
        Me.Drzava.ReadOnly = True
        '
        'Tel1
        '
        Me.Tel1.DataPropertyName = "Tel1"
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.Tel1.DefaultCellStyle = DataGridViewCellStyle13
        resources.ApplyResources(Me.Tel1, "Tel1")
        Me.Tel1.Name = "Tel1"
        Me.Tel1.ReadOnly = True
        '
        'Tel2
        '
        Me.Tel2.DataPropertyName = "Tel2"
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.Tel2.DefaultCellStyle = DataGridViewCellStyle14
        resources.ApplyResources(Me.Tel2, "Tel2")
        Me.Tel2.Name = "Tel2"
        Me.Tel2.ReadOnly = True
        '
        'Fax
        '
        Me.Fax.DataPropertyName = "Fax"
        DataGridViewCellStyle15.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.Fax.DefaultCellStyle = DataGridViewCellStyle15
        resources.ApplyResources(Me.Fax, "Fax")
        Me.Fax.Name = "Fax"
        Me.Fax.ReadOnly = True
        '
        'Vrsta
        '
        Me.Vrsta.DataPropertyName = "Vrsta"
        DataGridViewCellStyle16.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Vrsta.DefaultCellStyle = DataGridViewCellStyle16
        resources.ApplyResources(Me.Vrsta, "Vrsta")
        Me.Vrsta.Name = "Vrsta"
        Me.Vrsta.ReadOnly = True
        '
        'Centrala
        '
        Me.Centrala.DataPropertyName = "Centrala"
        resources.ApplyResources(Me.Centrala, "Centrala")
        Me.Centrala.Name = "Centrala"
        Me.Centrala.ReadOnly = True
        '
        'KreiranjeDok
        '
        Me.KreiranjeDok.DataPropertyName = "KreiranjeDok"
        resources.ApplyResources(Me.KreiranjeDok, "KreiranjeDok")
        Me.KreiranjeDok.Name = "KreiranjeDok"
        Me.KreiranjeDok.ReadOnly = True
        '
        'MSUlazZaliha
        '
        Me.MSUlazZaliha.DataPropertyName = "MSUlazZaliha"
        resources.ApplyResources(Me.MSUlazZaliha, "MSUlazZaliha")
        Me.MSUlazZaliha.Name = "MSUlazZaliha"
        Me.MSUlazZaliha.ReadOnly = True
        '
        'Aktivan
        '
        Me.Aktivan.DataPropertyName = "Aktivan"
        resources.ApplyResources(Me.Aktivan, "Aktivan")
        Me.Aktivan.Name = "Aktivan"
        Me.Aktivan.ReadOnly = True
        '
        'PorukaRacun
        '
        Me.PorukaRacun.DataPropertyName = "PorukaRacun"
        resources.ApplyResources(Me.PorukaRacun, "PorukaRacun")
        Me.PorukaRacun.Name = "PorukaRacun"
        Me.PorukaRacun.ReadOnly = True
        '
        'Server
        '
        Me.Server.DataPropertyName = "Server"
        resources.ApplyResources(Me.Server, "Server")
        Me.Server.Name = "Server"
        Me.Server.ReadOnly = True
        '
        'Baza
        '
        Me.Baza.DataPropertyName = "Baza"
        resources.ApplyResources(Me.Baza, "Baza")
        Me.Baza.Name = "Baza"
        Me.Baza.ReadOnly = True
        '
        'KorisnickoIme
        '
        Me.KorisnickoIme.DataPropertyName = "KorisnickoIme"
        resources.ApplyResources(Me.KorisnickoIme, "KorisnickoIme")
        Me.KorisnickoIme.Name = "KorisnickoIme"
        Me.KorisnickoIme.ReadOnly = True
        '
        'Lozinka
        '
        Me.Lozinka.DataPropertyName = "Lozinka"
        resources.ApplyResources(Me.Lozinka, "Lozinka")
        Me.Lozinka.Name = "Lozinka"
        Me.Lozinka.ReadOnly = True
        '
        'Port
        '
        Me.Port.DataPropertyName = "Port"
        resources.ApplyResources(Me.Port, "Port")
        Me.Port.Name = "Port"
        Me.Port.ReadOnly = True
        '
        'CjenikLokalno
        '
        Me.CjenikLokalno.DataPropertyName = "CjenikLokalno"
        resources.ApplyResources(Me.CjenikLokalno, "CjenikLokalno")
        Me.CjenikLokalno.Name = "CjenikLokalno"
        Me.CjenikLokalno.ReadOnly = True
        '
        'Footer1
        '
        Me.Footer1.DataPropertyName = "Footer1"
        resources.ApplyResources(Me.Footer1, "Footer1")
        Me.Footer1.Name = "Footer1"
        Me.Footer1.ReadOnly = True
        '
        'Footer2
        '
        Me.Footer2.DataPropertyName = "Footer2"
        resources.ApplyResources(Me.Footer2, "Footer2")
        Me.Footer2.Name = "Footer2"
        Me.Footer2.ReadOnly = True
        '
        'Footer3
        '
        Me.Footer3.DataPropertyName = "Footer3"
        resources.ApplyResources(Me.Footer3, "Footer3")
        Me.Footer3.Name = "Footer3"
        Me.Footer3.ReadOnly = True
        '
        'MTBindingSource
        '
        Me.MTBindingSource.DataMember = "MT"
        Me.MTBindingSource.DataSource = Me.RenveRiaDataSet
        '
        'RenveRiaDataSet
        '
        Me.RenveRiaDataSet.DataSetName = "RenveRiaDataSet"
        Me.RenveRiaDataSet.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Controls.Add(Me.TabPage4)
        Me.TabControl1.Controls.Add(Me.TabPage5)
        Me.TabControl1.Controls.Add(Me.TabPage6)
        resources.ApplyResources(Me.TabControl1, "TabControl1")
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        '
        'TabPage1
        '
        Me.TabPage1.BackColor = System.Drawing.Color.LightSlateGray
        Me.TabPage1.Controls.Add(Me.txtPokretna)
        Me.TabPage1.Controls.Add(Me.lblPokretna)
        Me.TabPage1.Controls.Add(Me.txtPodCestica)
        Me.TabPage1.Controls.Add(Me.lblPodCestica)
        Me.TabPage1.Controls.Add(Me.txtCestica)
        Me.TabPage1.Controls.Add(Me.lblCestica)
        Me.TabPage1.Controls.Add(Me.txtkatOpcina)
        Me.TabPage1.Controls.Add(Me.lblKatOpcina)
        Me.TabPage1.Controls.Add(Me.txtFiskalnaOznaka)
        Me.TabPage1.Controls.Add(Me.Label63)
        Me.TabPage1.Controls.Add(Me.chkUgovorPUPP)
        Me.TabPage1.Controls.Add(Me.txtSifraOpcinaGrad)
        Me.TabPage1.Controls.Add(Me.Label62)
        Me.TabPage1.Controls.Add(Me.txtIspostava)
        Me.TabPage1.Controls.Add(Me.Label46)
        Me.TabPage1.Controls.Add(Me.txtPodrucniUred)
        Me.TabPage1.Controls.Add(Me.Label47)
        Me.TabPage1.Controls.Add(Me.chkCjenikLokalno)
        Me.TabPage1.Controls.Add(Me.chkOstaliTipovi)
        Me.TabPage1.Controls.Add(Me.Label1)
        Me.TabPage1.Controls.Add(Me.txtOpcina)
        Me.TabPage1.Controls.Add(Me.nudID)
        Me.TabPage1.Controls.Add(Me.Label25)
        Me.TabPage1.Controls.Add(Me.txtGrad)
        Me.TabPage1.Controls.Add(Me.cboVrsta)
        Me.TabPage1.Controls.Add(Me.rbNeaktivan)
        Me.TabPage1.Controls.Add(Me.nudPTT)
        Me.TabPage1.Controls.Add(Me.txtFax)
        Me.TabPage1.Controls.Add(Me.chkCentralnoMT)
        Me.TabPage1.Controls.Add(Me.rbAktivan)
        Me.TabPage1.Controls.Add(Me.Label7)
        Me.TabPage1.Controls.Add(Me.Label11)
        Me.TabPage1.Controls.Add(Me.GroupBox19)
        Me.TabPage1.Controls.Add(Me.Label6)
        Me.TabPage1.Controls.Add(Me.txtAdresa)
        Me.TabPage1.Controls.Add(Me.lblAdresa)
        Me.TabPage1.Controls.Add(Me.txtDodatakKucnomBroju)
        Me.TabPage1.Controls.Add(Me.txtTel2)
        Me.TabPage1.Controls.Add(Me.Label5)
        Me.TabPage1.Controls.Add(Me.nudIDMTVanjski)
        Me.TabPage1.Controls.Add(Me.Label10)
        Me.TabPage1.Controls.Add(Me.Label21)
        Me.TabPage1.Controls.Add(Me.Label8)
        Me.TabPage1.Controls.Add(Me.Label3)
        Me.TabPage1.Controls.Add(Me.Label2)
        Me.TabPage1.Controls.Add(Me.txtTel1)
        Me.TabPage1.Controls.Add(Me.Label9)
        Me.TabPage1.Controls.Add(Me.txtDrzava)
        Me.TabPage1.Controls.Add(Me.txtKucniBroj)
        Me.TabPage1.Controls.Add(Me.Label22)
        Me.TabPage1.Controls.Add(Me.txtNaziv)
        Me.TabPage1.Controls.Add(Me.Label23)
        resources.ApplyResources(Me.TabPage1, "TabPage1")
        Me.TabPage1.Name = "TabPage1"
        '
        'txtPokretna
        '
        resources.ApplyResources(Me.txtPokretna, "txtPokretna")
        Me.txtPokretna.Name = "txtPokretna"
        '
        'lblPokretna
        '
        resources.ApplyResources(Me.lblPokretna, "lblPokretna")
        Me.lblPokretna.BackColor = System.Drawing.Color.Transparent
        Me.lblPokretna.ForeColor = System.Drawing.Color.White
        Me.lblPokretna.Name = "lblPokretna"
        '
        'txtPodCestica
        '
        resources.ApplyResources(Me.txtPodCestica, "txtPodCestica")
        Me.txtPodCestica.Name = "txtPodCestica"
        '
        'lblPodCestica
        '
        resources.ApplyResources(Me.lblPodCestica, "lblPodCestica")
        Me.lblPodCestica.BackColor = System.Drawing.Color.Transparent
        Me.lblPodCestica.ForeColor = System.Drawing.Color.White
        Me.lblPodCestica.Name = "lblPodCestica"
        '
        'txtCestica
        '
        resources.ApplyResources(Me.txtCestica, "txtCestica")
        Me.txtCestica.Name = "txtCestica"
        '
        'lblCestica
        '
        resources.ApplyResources(Me.lblCestica, "lblCestica")
        Me.lblCestica.BackColor = System.Drawing.Color.Transparent
        Me.lblCestica.ForeColor = System.Drawing.Color.White
        Me.lblCestica.Name = "lblCestica"
        '
        'txtkatOpcina
        '
        resources.ApplyResources(Me.txtkatOpcina, "txtkatOpcina")
        Me.txtkatOpcina.Name = "txtkatOpcina"
        '
        'lblKatOpcina
        '
        resources.ApplyResources(Me.lblKatOpcina, "lblKatOpcina")
        Me.lblKatOpcina.BackColor = System.Drawing.Color.Transparent
        Me.lblKatOpcina.ForeColor = System.Drawing.Color.White
        Me.lblKatOpcina.Name = "lblKatOpcina"
        '
        'txtFiskalnaOznaka
        '
        resources.ApplyResources(Me.txtFiskalnaOznaka, "txtFiskalnaOznaka")
        Me.txtFiskalnaOznaka.Name = "txtFiskalnaOznaka"
        '
        'Label63
        '
        resources.ApplyResources(Me.Label63, "Label63")
        Me.Label63.BackColor = System.Drawing.Color.Transparent
        Me.Label63.ForeColor = System.Drawing.Color.White
        Me.Label63.Name = "Label63"
        '
        'chkUgovorPUPP
        '
        resources.ApplyResources(Me.chkUgovorPUPP, "chkUgovorPUPP")
        Me.chkUgovorPUPP.ForeColor = System.Drawing.Color.White
        Me.chkUgovorPUPP.Name = "chkUgovorPUPP"
        Me.chkUgovorPUPP.TabStop = False
        Me.chkUgovorPUPP.UseVisualStyleBackColor = True
        '
        'txtSifraOpcinaGrad
        '
        resources.ApplyResources(Me.txtSifraOpcinaGrad, "txtSifraOpcinaGrad")
        Me.txtSifraOpcinaGrad.Name = "txtSifraOpcinaGrad"
        '
        'Label62
        '
        resources.ApplyResources(Me.Label62, "Label62")
        Me.Label62.BackColor = System.Drawing.Color.Transparent
        Me.Label62.ForeColor = System.Drawing.Color.White
        Me.Label62.Name = "Label62"
        '
        'txtIspostava
        '
        resources.ApplyResources(Me.txtIspostava, "txtIspostava")
        Me.txtIspostava.Name = "txtIspostava"
        '
        'Label46
        '
        resources.ApplyResources(Me.Label46, "Label46")
        Me.Label46.ForeColor = System.Drawing.Color.White
        Me.Label46.Name = "Label46"
        '
        'txtPodrucniUred
        '
        resources.ApplyResources(Me.txtPodrucniUred, "txtPodrucniUred")
        Me.txtPodrucniUred.Name = "txtPodrucniUred"
        '
        'Label47
        '
        resources.ApplyResources(Me.Label47, "Label47")
        Me.Label47.ForeColor = System.Drawing.Color.White
        Me.Label47.Name = "Label47"
        '
        'chkCjenikLokalno
        '
        resources.ApplyResources(Me.chkCjenikLokalno, "chkCjenikLokalno")
        Me.chkCjenikLokalno.BackColor = System.Drawing.Color.Transparent
        Me.chkCjenikLokalno.Cursor = System.Windows.Forms.Cursors.Hand
        Me.chkCjenikLokalno.ForeColor = System.Drawing.Color.White
        Me.chkCjenikLokalno.Name = "chkCjenikLokalno"
        Me.chkCjenikLokalno.TabStop = False
        Me.chkCjenikLokalno.UseVisualStyleBackColor = False
        '
        'chkOstaliTipovi
        '
        resources.ApplyResources(Me.chkOstaliTipovi, "chkOstaliTipovi")
        Me.chkOstaliTipovi.ForeColor = System.Drawing.Color.White
        Me.chkOstaliTipovi.Name = "chkOstaliTipovi"
        Me.chkOstaliTipovi.UseVisualStyleBackColor = True
        '
        'txtOpcina
        '
        resources.ApplyResources(Me.txtOpcina, "txtOpcina")
        Me.txtOpcina.Name = "txtOpcina"
        '
        'Label25
        '
        resources.ApplyResources(Me.Label25, "Label25")
        Me.Label25.BackColor = System.Drawing.Color.Transparent
        Me.Label25.ForeColor = System.Drawing.Color.White
        Me.Label25.Name = "Label25"
        '
        'txtDodatakKucnomBroju
        '
        resources.ApplyResources(Me.txtDodatakKucnomBroju, "txtDodatakKucnomBroju")
        Me.txtDodatakKucnomBroju.Name = "txtDodatakKucnomBroju"
        '
        'Label21
        '
        resources.ApplyResources(Me.Label21, "Label21")
        Me.Label21.BackColor = System.Drawing.Color.Transparent
        Me.Label21.ForeColor = System.Drawing.Color.White
        Me.Label21.Name = "Label21"
        '
        'txtKucniBroj
        '
        resources.ApplyResources(Me.txtKucniBroj, "txtKucniBroj")
        Me.txtKucniBroj.Name = "txtKucniBroj"
        '
        'Label22
        '
        Me.Label22.BackColor = System.Drawing.Color.Transparent
        Me.Label22.ForeColor = System.Drawing.Color.White
        resources.ApplyResources(Me.Label22, "Label22")
        Me.Label22.Name = "Label22"
        '
        'Label23
        '
        resources.ApplyResources(Me.Label23, "Label23")
        Me.Label23.BackColor = System.Drawing.Color.Transparent
        Me.Label23.ForeColor = System.Drawing.Color.White
        Me.Label23.Name = "Label23"
        '
        'TabPage2
        '
        Me.TabPage2.BackColor = System.Drawing.Color.LightSlateGray
        Me.TabPage2.Controls.Add(Me.Label24)
        Me.TabPage2.Controls.Add(Me.txtOpisRadnoVrijeme)
        Me.TabPage2.Controls.Add(Me.Label34)
        Me.TabPage2.Controls.Add(Me.Label33)
        Me.TabPage2.Controls.Add(Me.dtpNedDo)
        Me.TabPage2.Controls.Add(Me.dtpNedOd)
        Me.TabPage2.Controls.Add(Me.dtpSubDo)
        Me.TabPage2.Controls.Add(Me.dtpSubOd)
        Me.TabPage2.Controls.Add(Me.dtpPetDo)
        Me.TabPage2.Controls.Add(Me.dtpPetOd)
        Me.TabPage2.Controls.Add(Me.dtpCetDo)
        Me.TabPage2.Controls.Add(Me.dtpCetOd)
        Me.TabPage2.Controls.Add(Me.dtpSriDo)
        Me.TabPage2.Controls.Add(Me.dtpSriOd)
        Me.TabPage2.Controls.Add(Me.dtpUtoDo)
        Me.TabPage2.Controls.Add(Me.dtpUtoOd)
        Me.TabPage2.Controls.Add(Me.dtpPonDo)
        Me.TabPage2.Controls.Add(Me.dtpPonOd)
        Me.TabPage2.Controls.Add(Me.Label32)
        Me.TabPage2.Controls.Add(Me.Label31)
        Me.TabPage2.Controls.Add(Me.Label30)
        Me.TabPage2.Controls.Add(Me.Label29)
        Me.TabPage2.Controls.Add(Me.Label28)
        Me.TabPage2.Controls.Add(Me.Label27)
        Me.TabPage2.Controls.Add(Me.Label26)
        resources.ApplyResources(Me.TabPage2, "TabPage2")
        Me.TabPage2.Name = "TabPage2"
        '
        'Label24
        '
        resources.ApplyResources(Me.Label24, "Label24")
        Me.Label24.BackColor = System.Drawing.Color.Transparent
        Me.Label24.ForeColor = System.Drawing.Color.White
        Me.Label24.Name = "Label24"
        '
        'txtOpisRadnoVrijeme
        '
        Me.txtOpisRadnoVrijeme.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        resources.ApplyResources(Me.txtOpisRadnoVrijeme, "txtOpisRadnoVrijeme")
        Me.txtOpisRadnoVrijeme.Name = "txtOpisRadnoVrijeme"
        '
        'Label34
        '
        resources.ApplyResources(Me.Label34, "Label34")
        Me.Label34.BackColor = System.Drawing.Color.Transparent
        Me.Label34.ForeColor = System.Drawing.Color.White
        Me.Label34.Name = "Label34"
        '
        'Label33
        '
        resources.ApplyResources(Me.Label33, "Label33")
        Me.Label33.BackColor = System.Drawing.Color.Transparent
        Me.Label33.ForeColor = System.Drawing.Color.White
        Me.Label33.Name = "Label33"
        '
        'dtpNedDo
        '
        Me.dtpNedDo.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.dtpNedDo, "dtpNedDo")
        Me.dtpNedDo.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpNedDo.Name = "dtpNedDo"
        Me.dtpNedDo.ShowUpDown = True
        Me.dtpNedDo.Value = New Date(2012, 10, 16, 23, 0, 0, 0)
        '
        'dtpNedOd
        '
        Me.dtpNedOd.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.dtpNedOd, "dtpNedOd")
        Me.dtpNedOd.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpNedOd.Name = "dtpNedOd"
        Me.dtpNedOd.ShowUpDown = True
        Me.dtpNedOd.Value = New Date(2012, 10, 16, 6, 0, 0, 0)
        '
        'dtpSubDo
        '
        Me.dtpSubDo.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.dtpSubDo, "dtpSubDo")
        Me.dtpSubDo.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpSubDo.Name = "dtpSubDo"
        Me.dtpSubDo.ShowUpDown = True
        Me.dtpSubDo.Value = New Date(2012, 10, 16, 23, 0, 0, 0)
        '
        'dtpSubOd
        '
        Me.dtpSubOd.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.dtpSubOd, "dtpSubOd")
        Me.dtpSubOd.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpSubOd.Name = "dtpSubOd"
        Me.dtpSubOd.ShowUpDown = True
        Me.dtpSubOd.Value = New Date(2012, 10, 16, 6, 0, 0, 0)
        '
        'dtpPetDo
        '
        Me.dtpPetDo.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.dtpPetDo, "dtpPetDo")
        Me.dtpPetDo.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpPetDo.Name = "dtpPetDo"
        Me.dtpPetDo.ShowUpDown = True
        Me.dtpPetDo.Value = New Date(2012, 10, 16, 23, 0, 0, 0)
        '
        'dtpPetOd
        '
        Me.dtpPetOd.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.dtpPetOd, "dtpPetOd")
        Me.dtpPetOd.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpPetOd.Name = "dtpPetOd"
        Me.dtpPetOd.ShowUpDown = True
        Me.dtpPetOd.Value = New Date(2012, 10, 16, 6, 0, 0, 0)
        '
        'dtpCetDo
        '
        Me.dtpCetDo.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.dtpCetDo, "dtpCetDo")
        Me.dtpCetDo.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpCetDo.Name = "dtpCetDo"
        Me.dtpCetDo.ShowUpDown = True
        Me.dtpCetDo.Value = New Date(2012, 10, 16, 23, 0, 0, 0)
        '
        'dtpCetOd
        '
        Me.dtpCetOd.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.dtpCetOd, "dtpCetOd")
        Me.dtpCetOd.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpCetOd.Name = "dtpCetOd"
        Me.dtpCetOd.ShowUpDown = True
        Me.dtpCetOd.Value = New Date(2012, 10, 16, 6, 0, 0, 0)
        '
        'dtpSriDo
        '
        Me.dtpSriDo.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.dtpSriDo, "dtpSriDo")
        Me.dtpSriDo.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpSriDo.Name = "dtpSriDo"
        Me.dtpSriDo.ShowUpDown = True
        Me.dtpSriDo.Value = New Date(2012, 10, 16, 23, 0, 0, 0)
        '
        'dtpSriOd
        '
        Me.dtpSriOd.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.dtpSriOd, "dtpSriOd")
        Me.dtpSriOd.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpSriOd.Name = "dtpSriOd"
        Me.dtpSriOd.ShowUpDown = True
        Me.dtpSriOd.Value = New Date(2012, 10, 16, 6, 0, 0, 0)
        '
        'dtpUtoDo
        '
        Me.dtpUtoDo.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.dtpUtoDo, "dtpUtoDo")
        Me.dtpUtoDo.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpUtoDo.Name = "dtpUtoDo"
        Me.dtpUtoDo.ShowUpDown = True
        Me.dtpUtoDo.Value = New Date(2012, 10, 16, 23, 0, 0, 0)
        '
        'dtpUtoOd
        '
        Me.dtpUtoOd.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.dtpUtoOd, "dtpUtoOd")
        Me.dtpUtoOd.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpUtoOd.Name = "dtpUtoOd"
        Me.dtpUtoOd.ShowUpDown = True
        Me.dtpUtoOd.Value = New Date(2012, 10, 16, 6, 0, 0, 0)
        '
        'dtpPonDo
        '
        Me.dtpPonDo.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.dtpPonDo, "dtpPonDo")
        Me.dtpPonDo.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpPonDo.Name = "dtpPonDo"
        Me.dtpPonDo.ShowUpDown = True
        Me.dtpPonDo.Value = New Date(2012, 10, 16, 23, 0, 0, 0)
        '
        'dtpPonOd
        '
        Me.dtpPonOd.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.dtpPonOd, "dtpPonOd")
        Me.dtpPonOd.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpPonOd.Name = "dtpPonOd"
        Me.dtpPonOd.ShowUpDown = True
        Me.dtpPonOd.Value = New Date(2012, 10, 16, 6, 0, 0, 0)
        '
        'Label32
        '
        resources.ApplyResources(Me.Label32, "Label32")
        Me.Label32.BackColor = System.Drawing.Color.Transparent
        Me.Label32.ForeColor = System.Drawing.Color.White
        Me.Label32.Name = "Label32"
        '
        'Label31
        '
        resources.ApplyResources(Me.Label31, "Label31")
        Me.Label31.BackColor = System.Drawing.Color.Transparent
        Me.Label31.ForeColor = System.Drawing.Color.White
        Me.Label31.Name = "Label31"
        '
        'Label30
        '
        resources.ApplyResources(Me.Label30, "Label30")
        Me.Label30.BackColor = System.Drawing.Color.Transparent
        Me.Label30.ForeColor = System.Drawing.Color.White
        Me.Label30.Name = "Label30"
        '
        'Label29
        '
        resources.ApplyResources(Me.Label29, "Label29")
        Me.Label29.BackColor = System.Drawing.Color.Transparent
        Me.Label29.ForeColor = System.Drawing.Color.White
        Me.Label29.Name = "Label29"
        '
        'Label28
        '
        resources.ApplyResources(Me.Label28, "Label28")
        Me.Label28.BackColor = System.Drawing.Color.Transparent
        Me.Label28.ForeColor = System.Drawing.Color.White
        Me.Label28.Name = "Label28"
        '
        'Label27
        '
        resources.ApplyResources(Me.Label27, "Label27")
        Me.Label27.BackColor = System.Drawing.Color.Transparent
        Me.Label27.ForeColor = System.Drawing.Color.White
        Me.Label27.Name = "Label27"
        '
        'Label26
        '
        resources.ApplyResources(Me.Label26, "Label26")
        Me.Label26.BackColor = System.Drawing.Color.Transparent
        Me.Label26.ForeColor = System.Drawing.Color.White
        Me.Label26.Name = "Label26"
        '
        'TabPage3
        '
        Me.TabPage3.BackColor = System.Drawing.Color.LightSlateGray
        Me.TabPage3.Controls.Add(Me.txtFooterCjenik6)
        Me.TabPage3.Controls.Add(Me.Label43)
        Me.TabPage3.Controls.Add(Me.Label44)
        Me.TabPage3.Controls.Add(Me.txtFooterCjenik4)
        Me.TabPage3.Controls.Add(Me.txtFooterCjenik5)
        Me.TabPage3.Controls.Add(Me.Label45)
        Me.TabPage3.Controls.Add(Me.txtFooterCjenik3)
        Me.TabPage3.Controls.Add(Me.Label40)
        Me.TabPage3.Controls.Add(Me.Label41)
        Me.TabPage3.Controls.Add(Me.txtFooterCjenik1)
        Me.TabPage3.Controls.Add(Me.txtFooterCjenik2)
        Me.TabPage3.Controls.Add(Me.Label42)
        Me.TabPage3.Controls.Add(Me.txtPodaciORegi)
        Me.TabPage3.Controls.Add(Me.Label39)
        Me.TabPage3.Controls.Add(Me.txtNazivMTCjenik)
        Me.TabPage3.Controls.Add(Me.Label4)
        Me.TabPage3.Controls.Add(Me.txtFooter3)
        Me.TabPage3.Controls.Add(Me.txtPorukaRacun)
        Me.TabPage3.Controls.Add(Me.Label20)
        Me.TabPage3.Controls.Add(Me.Label18)
        Me.TabPage3.Controls.Add(Me.txtFooter1)
        Me.TabPage3.Controls.Add(Me.txtFooter2)
        Me.TabPage3.Controls.Add(Me.Label12)
        Me.TabPage3.Controls.Add(Me.Label19)
        resources.ApplyResources(Me.TabPage3, "TabPage3")
        Me.TabPage3.Name = "TabPage3"
        '
        'txtFooterCjenik6
        '
        resources.ApplyResources(Me.txtFooterCjenik6, "txtFooterCjenik6")
        Me.txtFooterCjenik6.Name = "txtFooterCjenik6"
        '
        'Label43
        '
        resources.ApplyResources(Me.Label43, "Label43")
        Me.Label43.BackColor = System.Drawing.Color.Transparent
        Me.Label43.ForeColor = System.Drawing.Color.White
        Me.Label43.Name = "Label43"
        '
        'Label44
        '
        resources.ApplyResources(Me.Label44, "Label44")
        Me.Label44.BackColor = System.Drawing.Color.Transparent
        Me.Label44.ForeColor = System.Drawing.Color.White
        Me.Label44.Name = "Label44"
        '
        'txtFooterCjenik4
        '
        resources.ApplyResources(Me.txtFooterCjenik4, "txtFooterCjenik4")
        Me.txtFooterCjenik4.Name = "txtFooterCjenik4"
        '
        'txtFooterCjenik5
        '
        resources.ApplyResources(Me.txtFooterCjenik5, "txtFooterCjenik5")
        Me.txtFooterCjenik5.Name = "txtFooterCjenik5"
        '
        'Label45
        '
        resources.ApplyResources(Me.Label45, "Label45")
        Me.Label45.BackColor = System.Drawing.Color.Transparent
        Me.Label45.ForeColor = System.Drawing.Color.White
        Me.Label45.Name = "Label45"
        '
        'txtFooterCjenik3
        '
        resources.ApplyResources(Me.txtFooterCjenik3, "txtFooterCjenik3")
        Me.txtFooterCjenik3.Name = "txtFooterCjenik3"
        '
        'Label40
        '
        resources.ApplyResources(Me.Label40, "Label40")
        Me.Label40.BackColor = System.Drawing.Color.Transparent
        Me.Label40.ForeColor = System.Drawing.Color.White
        Me.Label40.Name = "Label40"
        '
        'Label41
        '
        resources.ApplyResources(Me.Label41, "Label41")
        Me.Label41.BackColor = System.Drawing.Color.Transparent
        Me.Label41.ForeColor = System.Drawing.Color.White
        Me.Label41.Name = "Label41"
        '
        'txtFooterCjenik1
        '
        resources.ApplyResources(Me.txtFooterCjenik1, "txtFooterCjenik1")
        Me.txtFooterCjenik1.Name = "txtFooterCjenik1"
        '
        'txtFooterCjenik2
        '
        resources.ApplyResources(Me.txtFooterCjenik2, "txtFooterCjenik2")
        Me.txtFooterCjenik2.Name = "txtFooterCjenik2"
        '
        'Label42
        '
        resources.ApplyResources(Me.Label42, "Label42")
        Me.Label42.BackColor = System.Drawing.Color.Transparent
        Me.Label42.ForeColor = System.Drawing.Color.White
        Me.Label42.Name = "Label42"
        '
        'txtPodaciORegi
        '
        resources.ApplyResources(Me.txtPodaciORegi, "txtPodaciORegi")
        Me.txtPodaciORegi.Name = "txtPodaciORegi"
        Me.txtPodaciORegi.TabStop = False
        '
        'Label39
        '
        Me.Label39.BackColor = System.Drawing.Color.Transparent
        Me.Label39.ForeColor = System.Drawing.Color.White
        resources.ApplyResources(Me.Label39, "Label39")
        Me.Label39.Name = "Label39"
        '
        'txtNazivMTCjenik
        '
        resources.ApplyResources(Me.txtNazivMTCjenik, "txtNazivMTCjenik")
        Me.txtNazivMTCjenik.Name = "txtNazivMTCjenik"
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.ForeColor = System.Drawing.Color.White
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.Name = "Label4"
        '
        'TabPage4
        '
        Me.TabPage4.BackColor = System.Drawing.Color.LightSlateGray
        Me.TabPage4.Controls.Add(Me.nudIDPopust)
        Me.TabPage4.Controls.Add(Me.Label38)
        Me.TabPage4.Controls.Add(Me.nudPopust)
        Me.TabPage4.Controls.Add(Me.Label37)
        Me.TabPage4.Controls.Add(Me.btnBrisiMTPopust)
        Me.TabPage4.Controls.Add(Me.btnSpremiMTPopust)
        Me.TabPage4.Controls.Add(Me.dgvPopust)
        Me.TabPage4.Controls.Add(Me.nudMax)
        Me.TabPage4.Controls.Add(Me.Label36)
        Me.TabPage4.Controls.Add(Me.chkAktivno)
        Me.TabPage4.Controls.Add(Me.nudMin)
        Me.TabPage4.Controls.Add(Me.Label35)
        resources.ApplyResources(Me.TabPage4, "TabPage4")
        Me.TabPage4.Name = "TabPage4"
        '
        'nudIDPopust
        '
        resources.ApplyResources(Me.nudIDPopust, "nudIDPopust")
        Me.nudIDPopust.Maximum = New Decimal(New Integer() {-1486618625, 232830643, 0, 0})
        Me.nudIDPopust.Name = "nudIDPopust"
        '
        'Label38
        '
        resources.ApplyResources(Me.Label38, "Label38")
        Me.Label38.BackColor = System.Drawing.Color.Transparent
        Me.Label38.ForeColor = System.Drawing.Color.White
        Me.Label38.Name = "Label38"
        '
        'nudPopust
        '
        Me.nudPopust.DecimalPlaces = 2
        resources.ApplyResources(Me.nudPopust, "nudPopust")
        Me.nudPopust.Name = "nudPopust"
        '
        'Label37
        '
        resources.ApplyResources(Me.Label37, "Label37")
        Me.Label37.BackColor = System.Drawing.Color.Transparent
        Me.Label37.ForeColor = System.Drawing.Color.White
        Me.Label37.Name = "Label37"
        '
        'btnBrisiMTPopust
        '
        Me.btnBrisiMTPopust.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnBrisiMTPopust.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnBrisiMTPopust.ForeColor = System.Drawing.Color.Navy
        resources.ApplyResources(Me.btnBrisiMTPopust, "btnBrisiMTPopust")
        Me.btnBrisiMTPopust.Name = "btnBrisiMTPopust"
        Me.btnBrisiMTPopust.TabStop = False
        Me.btnBrisiMTPopust.UseVisualStyleBackColor = True
        '
        'btnSpremiMTPopust
        '
        Me.btnSpremiMTPopust.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnSpremiMTPopust.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnSpremiMTPopust.ForeColor = System.Drawing.Color.Navy
        Me.btnSpremiMTPopust.Image = My.Resources.Resources.Actions_save_all_icon
        resources.ApplyResources(Me.btnSpremiMTPopust, "btnSpremiMTPopust")
        Me.btnSpremiMTPopust.Name = "btnSpremiMTPopust"
        Me.btnSpremiMTPopust.UseVisualStyleBackColor = True
        '
        'dgvPopust
        '
        Me.dgvPopust.AllowUserToAddRows = False
        Me.dgvPopust.AllowUserToDeleteRows = False
        Me.dgvPopust.AllowUserToResizeColumns = False
        Me.dgvPopust.AllowUserToResizeRows = False
        Me.dgvPopust.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvPopust.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvPopust.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvPopust.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.IDPopust, Me.Min, Me.Max, Me.Popust, Me.Aktivno})
        Me.dgvPopust.Cursor = System.Windows.Forms.Cursors.Hand
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.Color.MidnightBlue
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.Color.MidnightBlue
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvPopust.DefaultCellStyle = DataGridViewCellStyle2
        Me.dgvPopust.GridColor = System.Drawing.Color.LightSteelBlue
        resources.ApplyResources(Me.dgvPopust, "dgvPopust")
        Me.dgvPopust.MultiSelect = False
        Me.dgvPopust.Name = "dgvPopust"
        Me.dgvPopust.ReadOnly = True
        Me.dgvPopust.RowHeadersVisible = False
        Me.dgvPopust.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvPopust.TabStop = False
        '
        'IDPopust
        '
        Me.IDPopust.DataPropertyName = "IDPopust"
        resources.ApplyResources(Me.IDPopust, "IDPopust")
        Me.IDPopust.Name = "IDPopust"
        Me.IDPopust.ReadOnly = True
        '
        'Min
        '
        Me.Min.DataPropertyName = "Min"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle3.Format = "N2"
        DataGridViewCellStyle3.NullValue = "0"
        Me.Min.DefaultCellStyle = DataGridViewCellStyle3
        resources.ApplyResources(Me.Min, "Min")
        Me.Min.Name = "Min"
        Me.Min.ReadOnly = True
        Me.Min.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Max
        '
        Me.Max.DataPropertyName = "Max"
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle4.Format = "N2"
        DataGridViewCellStyle4.NullValue = "0"
        Me.Max.DefaultCellStyle = DataGridViewCellStyle4
        resources.ApplyResources(Me.Max, "Max")
        Me.Max.Name = "Max"
        Me.Max.ReadOnly = True
        Me.Max.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Popust
        '
        Me.Popust.DataPropertyName = "Popust"
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle5.Format = "N2"
        DataGridViewCellStyle5.NullValue = "0"
        Me.Popust.DefaultCellStyle = DataGridViewCellStyle5
        resources.ApplyResources(Me.Popust, "Popust")
        Me.Popust.Name = "Popust"
        Me.Popust.ReadOnly = True
        Me.Popust.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Aktivno
        '
        Me.Aktivno.DataPropertyName = "Aktivno"
        resources.ApplyResources(Me.Aktivno, "Aktivno")
        Me.Aktivno.Name = "Aktivno"
        Me.Aktivno.ReadOnly = True
        '
        'nudMax
        '
        Me.nudMax.DecimalPlaces = 2
        resources.ApplyResources(Me.nudMax, "nudMax")
        Me.nudMax.Maximum = New Decimal(New Integer() {1410065407, 2, 0, 0})
        Me.nudMax.Name = "nudMax"
        '
        'Label36
        '
        resources.ApplyResources(Me.Label36, "Label36")
        Me.Label36.BackColor = System.Drawing.Color.Transparent
        Me.Label36.ForeColor = System.Drawing.Color.White
        Me.Label36.Name = "Label36"
        '
        'chkAktivno
        '
        resources.ApplyResources(Me.chkAktivno, "chkAktivno")
        Me.chkAktivno.Cursor = System.Windows.Forms.Cursors.Hand
        Me.chkAktivno.ForeColor = System.Drawing.Color.White
        Me.chkAktivno.Name = "chkAktivno"
        Me.chkAktivno.UseVisualStyleBackColor = True
        '
        'nudMin
        '
        Me.nudMin.DecimalPlaces = 2
        resources.ApplyResources(Me.nudMin, "nudMin")
        Me.nudMin.Maximum = New Decimal(New Integer() {1410065407, 2, 0, 0})
        Me.nudMin.Name = "nudMin"
        '
        'Label35
        '
        resources.ApplyResources(Me.Label35, "Label35")
        Me.Label35.BackColor = System.Drawing.Color.Transparent
        Me.Label35.ForeColor = System.Drawing.Color.White
        Me.Label35.Name = "Label35"
        '
        'TabPage5
        '
        Me.TabPage5.BackColor = System.Drawing.Color.LightSlateGray
        Me.TabPage5.Controls.Add(Me.btnDozvole)
        Me.TabPage5.Controls.Add(Me.btn_brisiVI)
        Me.TabPage5.Controls.Add(Me.btn_spremiVI)
        Me.TabPage5.Controls.Add(Me.btn_noviVI)
        Me.TabPage5.Controls.Add(Me.grd_interface)
        Me.TabPage5.Controls.Add(Me.GroupBox3)
        resources.ApplyResources(Me.TabPage5, "TabPage5")
        Me.TabPage5.Name = "TabPage5"
        '
        'btnDozvole
        '
        Me.btnDozvole.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnDozvole.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnDozvole.ForeColor = System.Drawing.Color.Navy
        Me.btnDozvole.Image = My.Resources.Resources.branch
        resources.ApplyResources(Me.btnDozvole, "btnDozvole")
        Me.btnDozvole.Name = "btnDozvole"
        Me.btnDozvole.UseVisualStyleBackColor = True
        '
        'btn_brisiVI
        '
        Me.btn_brisiVI.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btn_brisiVI.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btn_brisiVI.ForeColor = System.Drawing.Color.Navy
        resources.ApplyResources(Me.btn_brisiVI, "btn_brisiVI")
        Me.btn_brisiVI.Name = "btn_brisiVI"
        Me.btn_brisiVI.TabStop = False
        Me.btn_brisiVI.UseVisualStyleBackColor = True
        '
        'btn_spremiVI
        '
        Me.btn_spremiVI.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btn_spremiVI.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btn_spremiVI.ForeColor = System.Drawing.Color.Navy
        Me.btn_spremiVI.Image = My.Resources.Resources.Actions_save_all_icon
        resources.ApplyResources(Me.btn_spremiVI, "btn_spremiVI")
        Me.btn_spremiVI.Name = "btn_spremiVI"
        Me.btn_spremiVI.UseVisualStyleBackColor = True
        '
        'btn_noviVI
        '
        Me.btn_noviVI.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btn_noviVI.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btn_noviVI.ForeColor = System.Drawing.Color.Navy
        Me.btn_noviVI.Image = My.Resources.Resources.add_database_32x32
        resources.ApplyResources(Me.btn_noviVI, "btn_noviVI")
        Me.btn_noviVI.Name = "btn_noviVI"
        Me.btn_noviVI.UseVisualStyleBackColor = True
        '
        'grd_interface
        '
        Me.grd_interface.AllowUserToAddRows = False
        Me.grd_interface.AllowUserToDeleteRows = False
        Me.grd_interface.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grd_interface.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Partner, Me.id_config_vi, Me.NazivInterfacea, Me.idpartner, Me.id_vi_templ, Me.server_vi, Me.korisnik_vi, Me.password_vi, Me.baza_vi, Me.putanja_vi, Me.port_vi, Me.url_vi, Me.metoda_vi})
        resources.ApplyResources(Me.grd_interface, "grd_interface")
        Me.grd_interface.Name = "grd_interface"
        Me.grd_interface.ReadOnly = True
        Me.grd_interface.RowHeadersVisible = False
        Me.grd_interface.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        '
        'Partner
        '
        Me.Partner.DataPropertyName = "partner"
        resources.ApplyResources(Me.Partner, "Partner")
        Me.Partner.Name = "Partner"
        Me.Partner.ReadOnly = True
        '
        'id_config_vi
        '
        Me.id_config_vi.DataPropertyName = "id_config_vi"
        resources.ApplyResources(Me.id_config_vi, "id_config_vi")
        Me.id_config_vi.Name = "id_config_vi"
        Me.id_config_vi.ReadOnly = True
        '
        'NazivInterfacea
        '
        Me.NazivInterfacea.DataPropertyName = "naziv_vi_templ"
        resources.ApplyResources(Me.NazivInterfacea, "NazivInterfacea")
        Me.NazivInterfacea.Name = "NazivInterfacea"
        Me.NazivInterfacea.ReadOnly = True
        '
        'idpartner
        '
        Me.idpartner.DataPropertyName = "idpartner"
        resources.ApplyResources(Me.idpartner, "idpartner")
        Me.idpartner.Name = "idpartner"
        Me.idpartner.ReadOnly = True
        '
        'id_vi_templ
        '
        Me.id_vi_templ.DataPropertyName = "id_vi_templ"
        resources.ApplyResources(Me.id_vi_templ, "id_vi_templ")
        Me.id_vi_templ.Name = "id_vi_templ"
        Me.id_vi_templ.ReadOnly = True
        '
        'server_vi
        '
        Me.server_vi.DataPropertyName = "server"
        resources.ApplyResources(Me.server_vi, "server_vi")
        Me.server_vi.Name = "server_vi"
        Me.server_vi.ReadOnly = True
        '
        'korisnik_vi
        '
        Me.korisnik_vi.DataPropertyName = "korisnik"
        resources.ApplyResources(Me.korisnik_vi, "korisnik_vi")
        Me.korisnik_vi.Name = "korisnik_vi"
        Me.korisnik_vi.ReadOnly = True
        '
        'password_vi
        '
        Me.password_vi.DataPropertyName = "password"
        resources.ApplyResources(Me.password_vi, "password_vi")
        Me.password_vi.Name = "password_vi"
        Me.password_vi.ReadOnly = True
        '
        'baza_vi
        '
        Me.baza_vi.DataPropertyName = "baza"
        resources.ApplyResources(Me.baza_vi, "baza_vi")
        Me.baza_vi.Name = "baza_vi"
        Me.baza_vi.ReadOnly = True
        '
        'putanja_vi
        '
        Me.putanja_vi.DataPropertyName = "putanja"
        resources.ApplyResources(Me.putanja_vi, "putanja_vi")
        Me.putanja_vi.Name = "putanja_vi"
        Me.putanja_vi.ReadOnly = True
        '
        'port_vi
        '
        Me.port_vi.DataPropertyName = "port"
        resources.ApplyResources(Me.port_vi, "port_vi")
        Me.port_vi.Name = "port_vi"
        Me.port_vi.ReadOnly = True
        '
        'url_vi
        '
        Me.url_vi.DataPropertyName = "url"
        resources.ApplyResources(Me.url_vi, "url_vi")
        Me.url_vi.Name = "url_vi"
        Me.url_vi.ReadOnly = True
        '
        'metoda_vi
        '
        Me.metoda_vi.DataPropertyName = "metoda"
        resources.ApplyResources(Me.metoda_vi, "metoda_vi")
        Me.metoda_vi.Name = "metoda_vi"
        Me.metoda_vi.ReadOnly = True
        '
        'TabPage6
        '
        Me.TabPage6.BackColor = System.Drawing.Color.LightSlateGray
        Me.TabPage6.Controls.Add(Me.nudRabat)
        Me.TabPage6.Controls.Add(Me.Label61)
        Me.TabPage6.Controls.Add(Me.nudIDMTMap)
        Me.TabPage6.Controls.Add(Me.cboOperateri)
        Me.TabPage6.Controls.Add(Me.Label60)
        Me.TabPage6.Controls.Add(Me.cboPorez)
        Me.TabPage6.Controls.Add(Me.Label59)
        Me.TabPage6.Controls.Add(Me.nudBrojStola)
        Me.TabPage6.Controls.Add(Me.Label58)
        Me.TabPage6.Controls.Add(Me.cboKasaZaFakturu)
        Me.TabPage6.Controls.Add(Me.cboKasaCjenika)
        Me.TabPage6.Controls.Add(Me.Label57)
        Me.TabPage6.Controls.Add(Me.Label54)
        Me.TabPage6.Controls.Add(Me.Label53)
        Me.TabPage6.Controls.Add(Me.cboDobavljac)
        Me.TabPage6.Controls.Add(Me.txtNazivpartner)
        Me.TabPage6.Controls.Add(Me.Label55)
        Me.TabPage6.Controls.Add(Me.txtIDpartner)
        Me.TabPage6.Controls.Add(Me.Label56)
        Me.TabPage6.Controls.Add(Me.btn_brisi_mapiranje)
        Me.TabPage6.Controls.Add(Me.btn_spremi_mapiranje)
        Me.TabPage6.Controls.Add(Me.btn_novo_mapiranje)
        Me.TabPage6.Controls.Add(Me.grd_mapiranja)
        resources.ApplyResources(Me.TabPage6, "TabPage6")
        Me.TabPage6.Name = "TabPage6"
        '
        'nudRabat
        '
        Me.nudRabat.Cursor = System.Windows.Forms.Cursors.Hand
        Me.nudRabat.DecimalPlaces = 2
        resources.ApplyResources(Me.nudRabat, "nudRabat")
        Me.nudRabat.Name = "nudRabat"
        '
        'Label61
        '
        resources.ApplyResources(Me.Label61, "Label61")
        Me.Label61.BackColor = System.Drawing.Color.Transparent
        Me.Label61.ForeColor = System.Drawing.Color.White
        Me.Label61.Name = "Label61"
        '
        'nudIDMTMap
        '
        resources.ApplyResources(Me.nudIDMTMap, "nudIDMTMap")
        Me.nudIDMTMap.Maximum = New Decimal(New Integer() {99999999, 0, 0, 0})
        Me.nudIDMTMap.Name = "nudIDMTMap"
        '
        'cboOperateri
        '
        Me.cboOperateri.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cboOperateri.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cboOperateri, "cboOperateri")
        Me.cboOperateri.FormattingEnabled = True
        Me.cboOperateri.Name = "cboOperateri"
        '
        'Label60
        '
        resources.ApplyResources(Me.Label60, "Label60")
        Me.Label60.BackColor = System.Drawing.Color.Transparent
        Me.Label60.ForeColor = System.Drawing.Color.White
        Me.Label60.Name = "Label60"
        '
        'cboPorez
        '
        Me.cboPorez.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cboPorez.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cboPorez, "cboPorez")
        Me.cboPorez.FormattingEnabled = True
        Me.cboPorez.Items.AddRange(New Object() {resources.GetString("cboPorez.Items"), resources.GetString("cboPorez.Items1")})
        Me.cboPorez.Name = "cboPorez"
        '
        'Label59
        '
        resources.ApplyResources(Me.Label59, "Label59")
        Me.Label59.BackColor = System.Drawing.Color.Transparent
        Me.Label59.ForeColor = System.Drawing.Color.White
        Me.Label59.Name = "Label59"
        '
        'nudBrojStola
        '
        Me.nudBrojStola.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.nudBrojStola, "nudBrojStola")
        Me.nudBrojStola.Maximum = New Decimal(New Integer() {9999, 0, 0, 0})
        Me.nudBrojStola.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudBrojStola.Name = "nudBrojStola"
        Me.nudBrojStola.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label58
        '
        resources.ApplyResources(Me.Label58, "Label58")
        Me.Label58.BackColor = System.Drawing.Color.Transparent
        Me.Label58.ForeColor = System.Drawing.Color.White
        Me.Label58.Name = "Label58"
        '
        'cboKasaZaFakturu
        '
        Me.cboKasaZaFakturu.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cboKasaZaFakturu.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cboKasaZaFakturu, "cboKasaZaFakturu")
        Me.cboKasaZaFakturu.FormattingEnabled = True
        Me.cboKasaZaFakturu.Name = "cboKasaZaFakturu"
        '
        'cboKasaCjenika
        '
        Me.cboKasaCjenika.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cboKasaCjenika.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cboKasaCjenika, "cboKasaCjenika")
        Me.cboKasaCjenika.FormattingEnabled = True
        Me.cboKasaCjenika.Name = "cboKasaCjenika"
        '
        'Label57
        '
        resources.ApplyResources(Me.Label57, "Label57")
        Me.Label57.BackColor = System.Drawing.Color.Transparent
        Me.Label57.ForeColor = System.Drawing.Color.White
        Me.Label57.Name = "Label57"
        '
        'Label54
        '
        resources.ApplyResources(Me.Label54, "Label54")
        Me.Label54.BackColor = System.Drawing.Color.Transparent
        Me.Label54.ForeColor = System.Drawing.Color.White
        Me.Label54.Name = "Label54"
        '
        'Label53
        '
        resources.ApplyResources(Me.Label53, "Label53")
        Me.Label53.BackColor = System.Drawing.Color.Transparent
        Me.Label53.ForeColor = System.Drawing.Color.White
        Me.Label53.Name = "Label53"
        '
        'cboDobavljac
        '
        Me.cboDobavljac.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cboDobavljac.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cboDobavljac, "cboDobavljac")
        Me.cboDobavljac.FormattingEnabled = True
        Me.cboDobavljac.Name = "cboDobavljac"
        '
        'txtNazivpartner
        '
        resources.ApplyResources(Me.txtNazivpartner, "txtNazivpartner")
        Me.txtNazivpartner.Name = "txtNazivpartner"
        '
        'Label55
        '
        resources.ApplyResources(Me.Label55, "Label55")
        Me.Label55.BackColor = System.Drawing.Color.Transparent
        Me.Label55.ForeColor = System.Drawing.Color.White
        Me.Label55.Name = "Label55"
        '
        'txtIDpartner
        '
        resources.ApplyResources(Me.txtIDpartner, "txtIDpartner")
        Me.txtIDpartner.Name = "txtIDpartner"
        '
        'Label56
        '
        resources.ApplyResources(Me.Label56, "Label56")
        Me.Label56.BackColor = System.Drawing.Color.Transparent
        Me.Label56.ForeColor = System.Drawing.Color.White
        Me.Label56.Name = "Label56"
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
        DataGridViewCellStyle17.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle17.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle17.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        DataGridViewCellStyle17.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle17.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle17.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle17.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grd_mapiranja.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle17
        Me.grd_mapiranja.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grd_mapiranja.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.idmt_map, Me.MTMap, Me.NazivTvrtke, Me.iddobavljac, Me.id_MTDobavljac, Me.naziv_MTDobavljac, Me.KasaFaktura, Me.KasaCjenika, Me.Stol, Me.Porez, Me.Operater, Me.Ime, Me.Rabat})
        DataGridViewCellStyle18.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle18.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle18.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        DataGridViewCellStyle18.ForeColor = System.Drawing.Color.MidnightBlue
        DataGridViewCellStyle18.SelectionBackColor = System.Drawing.Color.MidnightBlue
        DataGridViewCellStyle18.SelectionForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle18.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.grd_mapiranja.DefaultCellStyle = DataGridViewCellStyle18
        resources.ApplyResources(Me.grd_mapiranja, "grd_mapiranja")
        Me.grd_mapiranja.Name = "grd_mapiranja"
        Me.grd_mapiranja.ReadOnly = True
        Me.grd_mapiranja.RowHeadersVisible = False
        Me.grd_mapiranja.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        '
        'idmt_map
        '
        Me.idmt_map.DataPropertyName = "idmt_map"
        resources.ApplyResources(Me.idmt_map, "idmt_map")
        Me.idmt_map.Name = "idmt_map"
        Me.idmt_map.ReadOnly = True
        '
        'MTMap
        '
        Me.MTMap.DataPropertyName = "MTMap"
        resources.ApplyResources(Me.MTMap, "MTMap")
        Me.MTMap.Name = "MTMap"
        Me.MTMap.ReadOnly = True
        '
        'NazivTvrtke
        '
        Me.NazivTvrtke.DataPropertyName = "NazivTvrtke"
        DataGridViewCellStyle19.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.NazivTvrtke.DefaultCellStyle = DataGridViewCellStyle19
        resources.ApplyResources(Me.NazivTvrtke, "NazivTvrtke")
        Me.NazivTvrtke.Name = "NazivTvrtke"
        Me.NazivTvrtke.ReadOnly = True
        '
        'iddobavljac
        '
        Me.iddobavljac.DataPropertyName = "iddobavljac"
        resources.ApplyResources(Me.iddobavljac, "iddobavljac")
        Me.iddobavljac.Name = "iddobavljac"
        Me.iddobavljac.ReadOnly = True
        '
        'id_MTDobavljac
        '
        Me.id_MTDobavljac.DataPropertyName = "id_MTDobavljac"
        resources.ApplyResources(Me.id_MTDobavljac, "id_MTDobavljac")
        Me.id_MTDobavljac.Name = "id_MTDobavljac"
        Me.id_MTDobavljac.ReadOnly = True
        '
        'naziv_MTDobavljac
        '
        Me.naziv_MTDobavljac.DataPropertyName = "naziv_MTDobavljac"
        DataGridViewCellStyle20.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.naziv_MTDobavljac.DefaultCellStyle = DataGridViewCellStyle20
        resources.ApplyResources(Me.naziv_MTDobavljac, "naziv_MTDobavljac")
        Me.naziv_MTDobavljac.Name = "naziv_MTDobavljac"
        Me.naziv_MTDobavljac.ReadOnly = True
        '
        'KasaFaktura
        '
        Me.KasaFaktura.DataPropertyName = "KasaFaktura"
        DataGridViewCellStyle21.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.KasaFaktura.DefaultCellStyle = DataGridViewCellStyle21
        resources.ApplyResources(Me.KasaFaktura, "KasaFaktura")
        Me.KasaFaktura.Name = "KasaFaktura"
        Me.KasaFaktura.ReadOnly = True
        '
        'KasaCjenika
        '
        Me.KasaCjenika.DataPropertyName = "KasaCjenika"
        DataGridViewCellStyle22.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.KasaCjenika.DefaultCellStyle = DataGridViewCellStyle22
        resources.ApplyResources(Me.KasaCjenika, "KasaCjenika")
        Me.KasaCjenika.Name = "KasaCjenika"
        Me.KasaCjenika.ReadOnly = True
        '
        'Stol
        '
        Me.Stol.DataPropertyName = "Stol"
        DataGridViewCellStyle23.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Stol.DefaultCellStyle = DataGridViewCellStyle23
        resources.ApplyResources(Me.Stol, "Stol")
        Me.Stol.Name = "Stol"
        Me.Stol.ReadOnly = True
        '
        'Porez
        '
        Me.Porez.DataPropertyName = "Porez"
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Porez.DefaultCellStyle = DataGridViewCellStyle8
        resources.ApplyResources(Me.Porez, "Porez")
        Me.Porez.Name = "Porez"
        Me.Porez.ReadOnly = True
        '
        'Operater
        '
        Me.Operater.DataPropertyName = "Operater"
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Operater.DefaultCellStyle = DataGridViewCellStyle9
        resources.ApplyResources(Me.Operater, "Operater")
        Me.Operater.Name = "Operater"
        Me.Operater.ReadOnly = True
        '
        'Ime
        '
        Me.Ime.DataPropertyName = "Ime"
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.Ime.DefaultCellStyle = DataGridViewCellStyle10
        resources.ApplyResources(Me.Ime, "Ime")
        Me.Ime.Name = "Ime"
        Me.Ime.ReadOnly = True
        '
        'Rabat
        '
        Me.Rabat.DataPropertyName = "Rabat"
        resources.ApplyResources(Me.Rabat, "Rabat")
        Me.Rabat.Name = "Rabat"
        Me.Rabat.ReadOnly = True
        '
        'frmMT
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightSlateGray
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.btnNoviUnos)
        Me.Controls.Add(Me.btnSpremi)
        Me.Controls.Add(Me.btnBrisi)
        Me.Controls.Add(Me.btnOdustani)
        Me.Controls.Add(Me.lblStatus)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.Name = "frmMT"
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        CType(Me.nudIdVi, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudPort, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox19.ResumeLayout(False)
        Me.GroupBox19.PerformLayout()
        CType(Me.nudPTT, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudID, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudIDMTVanjski, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        CType(Me.dgvMT, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MTBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RenveRiaDataSet, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage3.PerformLayout()
        Me.TabPage4.ResumeLayout(False)
        Me.TabPage4.PerformLayout()
        CType(Me.nudIDPopust, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudPopust, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvPopust, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudMax, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudMin, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage5.ResumeLayout(False)
        CType(Me.grd_interface, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage6.ResumeLayout(False)
        Me.TabPage6.PerformLayout()
        CType(Me.nudRabat, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudIDMTMap, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudBrojStola, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grd_mapiranja, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
