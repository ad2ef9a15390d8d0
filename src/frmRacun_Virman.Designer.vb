Imports DevExpress.XtraEditors
Partial Class frmRacun_Virman
    Inherits DevExpress.XtraEditors.XtraForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmRacun_Virman))
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle16 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle17 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle18 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle19 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle21 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle22 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle20 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.chkTrg = New System.Windows.Forms.CheckBox()
        Me.cboOslobodjenja = New System.Windows.Forms.ComboBox()
        Me.lblOslobodjenje = New System.Windows.Forms.Label()
        Me.cboMTDrugeDrzave = New System.Windows.Forms.ComboBox()
        Me.lblMTDrugeDrzave = New System.Windows.Forms.Label()
        Me.cboIsporuka = New System.Windows.Forms.ComboBox()
        Me.lblIsporuka = New System.Windows.Forms.Label()
        Me.dtpDatumZaklj = New System.Windows.Forms.DateTimePicker()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.chkKonsignacija = New System.Windows.Forms.CheckBox()
        Me.txtNapomena2 = New System.Windows.Forms.TextBox()
        Me.chkDevizni = New System.Windows.Forms.CheckBox()
        Me.lblAuto = New System.Windows.Forms.Label()
        Me.lblFakturaIzOtpremnice = New System.Windows.Forms.Label()
        Me.nudBrojOtpremnice = New System.Windows.Forms.NumericUpDown()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.gbIzvoz = New System.Windows.Forms.GroupBox()
        Me.cboValuta = New System.Windows.Forms.ComboBox()
        Me.nudTecaj = New System.Windows.Forms.NumericUpDown()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.nudVrstaKupca = New System.Windows.Forms.NumericUpDown()
        Me.nudOdgoda = New System.Windows.Forms.NumericUpDown()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.nudIDPartner = New System.Windows.Forms.NumericUpDown()
        Me.nudGodina = New System.Windows.Forms.NumericUpDown()
        Me.lblStatusDok = New System.Windows.Forms.Label()
        Me.dtpDospijece = New System.Windows.Forms.DateTimePicker()
        Me.lblDospijece = New System.Windows.Forms.Label()
        Me.nudBroj = New System.Windows.Forms.NumericUpDown()
        Me.btnUpdateGlave = New System.Windows.Forms.Button()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.nudID = New System.Windows.Forms.NumericUpDown()
        Me.nudIDOtpremnice = New System.Windows.Forms.NumericUpDown()
        Me.txtNapomena = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.lblKupac = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.cboMT = New System.Windows.Forms.ComboBox()
        Me.dtpDatum = New System.Windows.Forms.DateTimePicker()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.btn_ambalaza = New System.Windows.Forms.Button()
        Me.btn_racun_iz_ponude = New System.Windows.Forms.Button()
        Me.btnUMR = New System.Windows.Forms.Button()
        Me.btnUcitaj = New System.Windows.Forms.Button()
        Me.btnOtkljucaj = New System.Windows.Forms.Button()
        Me.btnIspisOtpremnice = New System.Windows.Forms.Button()
        Me.pnlUkupno = New System.Windows.Forms.Panel()
        Me.nudPovNaknada = New System.Windows.Forms.NumericUpDown()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.nudSumaBrutto = New System.Windows.Forms.NumericUpDown()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.nudSumaPopust = New System.Windows.Forms.NumericUpDown()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.nudSumaNettoIznos = New System.Windows.Forms.NumericUpDown()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.nudSumaNetto = New System.Windows.Forms.NumericUpDown()
        Me.btnSpremi = New System.Windows.Forms.Button()
        Me.btnIspis = New System.Windows.Forms.Button()
        Me.btnOdustani = New System.Windows.Forms.Button()
        Me.btnZakljuci = New System.Windows.Forms.Button()
        Me.btnBriši = New System.Windows.Forms.Button()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.nudIznosPP = New System.Windows.Forms.NumericUpDown()
        Me.nudPPID = New System.Windows.Forms.NumericUpDown()
        Me.nudPPStopa = New System.Windows.Forms.NumericUpDown()
        Me.pnlDodatniPorezi = New System.Windows.Forms.Panel()
        Me.chkPP = New System.Windows.Forms.CheckBox()
        Me.rbPDV2 = New System.Windows.Forms.RadioButton()
        Me.rbPDV1 = New System.Windows.Forms.RadioButton()
        Me.nudMarzaKn = New System.Windows.Forms.NumericUpDown()
        Me.lblZaliha = New System.Windows.Forms.Label()
        Me.lblZalihaTXT = New System.Windows.Forms.Label()
        Me.nudMPC = New System.Windows.Forms.NumericUpDown()
        Me.nudMarzaP = New System.Windows.Forms.NumericUpDown()
        Me.nudNC = New System.Windows.Forms.NumericUpDown()
        Me.lblOtpremnice = New System.Windows.Forms.Label()
        Me.chkOtpremnica = New System.Windows.Forms.CheckBox()
        Me.nudAmbalaza = New System.Windows.Forms.NumericUpDown()
        Me.lblAmbalaza = New System.Windows.Forms.Label()
        Me.lblFakturna = New System.Windows.Forms.Label()
        Me.lblRabatIznos = New System.Windows.Forms.Label()
        Me.nudPDVID = New System.Windows.Forms.NumericUpDown()
        Me.nudIDArtikla = New System.Windows.Forms.NumericUpDown()
        Me.txtJMJ = New System.Windows.Forms.TextBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.dgvRacuni = New System.Windows.Forms.DataGridView()
        Me.ID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.BrStavke = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.EAN = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.IDArtikla = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.NazivArtikla = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Kolicina = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.JMJ = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.NC = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.MPC = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.RabatIznos = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Marza = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.MarzaIznos = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PDVID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PDV_P = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PDVIznos = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ambalaza = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.VPC = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Rabat = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Napomena = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FakturnaCijena = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Iznos = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Vrsta = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PPID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PPStopa = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PPIznos = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Umr = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.nudRB = New System.Windows.Forms.NumericUpDown()
        Me.nudFakturna = New System.Windows.Forms.NumericUpDown()
        Me.nudIznosPDV = New System.Windows.Forms.NumericUpDown()
        Me.lblIznosPDV = New System.Windows.Forms.Label()
        Me.nudRabatIznos = New System.Windows.Forms.NumericUpDown()
        Me.nudStopa = New System.Windows.Forms.NumericUpDown()
        Me.lblStopa = New System.Windows.Forms.Label()
        Me.nudRabatPosto = New System.Windows.Forms.NumericUpDown()
        Me.lblRabatPosto = New System.Windows.Forms.Label()
        Me.nudVPC = New System.Windows.Forms.NumericUpDown()
        Me.lblVPC = New System.Windows.Forms.Label()
        Me.nudKolicina = New System.Windows.Forms.NumericUpDown()
        Me.lblKolicina = New System.Windows.Forms.Label()
        Me.txtOpis = New System.Windows.Forms.TextBox()
        Me.txtNazivArtikla = New System.Windows.Forms.TextBox()
        Me.txtEAN = New System.Windows.Forms.TextBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.GroupBox1.SuspendLayout()
        CType(Me.nudBrojOtpremnice, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbIzvoz.SuspendLayout()
        CType(Me.nudTecaj, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudVrstaKupca, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudOdgoda, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudIDPartner, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudGodina, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudBroj, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox4.SuspendLayout()
        CType(Me.nudID, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudIDOtpremnice, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        Me.pnlUkupno.SuspendLayout()
        CType(Me.nudPovNaknada, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudSumaBrutto, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudSumaPopust, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudSumaNettoIznos, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudSumaNetto, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox3.SuspendLayout()
        CType(Me.nudIznosPP, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudPPID, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudPPStopa, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlDodatniPorezi.SuspendLayout()
        CType(Me.nudMarzaKn, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudMPC, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudMarzaP, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudNC, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudAmbalaza, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudPDVID, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudIDArtikla, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvRacuni, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudRB, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudFakturna, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudIznosPDV, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudRabatIznos, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudStopa, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudRabatPosto, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudVPC, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudKolicina, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox1.Controls.Add(Me.chkTrg)
        Me.GroupBox1.Controls.Add(Me.cboOslobodjenja)
        Me.GroupBox1.Controls.Add(Me.lblOslobodjenje)
        Me.GroupBox1.Controls.Add(Me.cboMTDrugeDrzave)
        Me.GroupBox1.Controls.Add(Me.lblMTDrugeDrzave)
        Me.GroupBox1.Controls.Add(Me.cboIsporuka)
        Me.GroupBox1.Controls.Add(Me.lblIsporuka)
        Me.GroupBox1.Controls.Add(Me.dtpDatumZaklj)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.chkKonsignacija)
        Me.GroupBox1.Controls.Add(Me.txtNapomena2)
        Me.GroupBox1.Controls.Add(Me.chkDevizni)
        Me.GroupBox1.Controls.Add(Me.lblAuto)
        Me.GroupBox1.Controls.Add(Me.lblFakturaIzOtpremnice)
        Me.GroupBox1.Controls.Add(Me.nudBrojOtpremnice)
        Me.GroupBox1.Controls.Add(Me.Label26)
        Me.GroupBox1.Controls.Add(Me.gbIzvoz)
        Me.GroupBox1.Controls.Add(Me.nudVrstaKupca)
        Me.GroupBox1.Controls.Add(Me.nudOdgoda)
        Me.GroupBox1.Controls.Add(Me.Label11)
        Me.GroupBox1.Controls.Add(Me.nudIDPartner)
        Me.GroupBox1.Controls.Add(Me.nudGodina)
        Me.GroupBox1.Controls.Add(Me.lblStatusDok)
        Me.GroupBox1.Controls.Add(Me.dtpDospijece)
        Me.GroupBox1.Controls.Add(Me.lblDospijece)
        Me.GroupBox1.Controls.Add(Me.nudBroj)
        Me.GroupBox1.Controls.Add(Me.btnUpdateGlave)
        Me.GroupBox1.Controls.Add(Me.GroupBox4)
        Me.GroupBox1.Controls.Add(Me.txtNapomena)
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Controls.Add(Me.lblKupac)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.cboMT)
        Me.GroupBox1.Controls.Add(Me.dtpDatum)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.Label3)
        resources.ApplyResources(Me.GroupBox1, "GroupBox1")
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabStop = False
        '
        'chkTrg
        '
        resources.ApplyResources(Me.chkTrg, "chkTrg")
        Me.chkTrg.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkTrg.Name = "chkTrg"
        Me.chkTrg.TabStop = False
        Me.chkTrg.UseVisualStyleBackColor = True
        '
        'cboOslobodjenja
        '
        Me.cboOslobodjenja.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboOslobodjenja.FormattingEnabled = True
        Me.cboOslobodjenja.Items.AddRange(New Object() {resources.GetString("cboOslobodjenja.Items"), resources.GetString("cboOslobodjenja.Items1"), resources.GetString("cboOslobodjenja.Items2"), resources.GetString("cboOslobodjenja.Items3"), resources.GetString("cboOslobodjenja.Items4")})
        resources.ApplyResources(Me.cboOslobodjenja, "cboOslobodjenja")
        Me.cboOslobodjenja.Name = "cboOslobodjenja"
        '
        'lblOslobodjenje
        '
        resources.ApplyResources(Me.lblOslobodjenje, "lblOslobodjenje")
        Me.lblOslobodjenje.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblOslobodjenje.Name = "lblOslobodjenje"
        '
        'cboMTDrugeDrzave
        '
        Me.cboMTDrugeDrzave.AllowDrop = True
        Me.cboMTDrugeDrzave.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cboMTDrugeDrzave.DisplayMember = "Naziv"
        Me.cboMTDrugeDrzave.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cboMTDrugeDrzave, "cboMTDrugeDrzave")
        Me.cboMTDrugeDrzave.FormattingEnabled = True
        Me.cboMTDrugeDrzave.Name = "cboMTDrugeDrzave"
        Me.cboMTDrugeDrzave.ValueMember = "ID"
        '
        'lblMTDrugeDrzave
        '
        resources.ApplyResources(Me.lblMTDrugeDrzave, "lblMTDrugeDrzave")
        Me.lblMTDrugeDrzave.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblMTDrugeDrzave.Name = "lblMTDrugeDrzave"
        '
        'cboIsporuka
        '
        Me.cboIsporuka.AllowDrop = True
        Me.cboIsporuka.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cboIsporuka.DisplayMember = "Naziv"
        Me.cboIsporuka.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cboIsporuka, "cboIsporuka")
        Me.cboIsporuka.FormattingEnabled = True
        Me.cboIsporuka.Name = "cboIsporuka"
        Me.cboIsporuka.ValueMember = "ID"
        '
        'lblIsporuka
        '
        resources.ApplyResources(Me.lblIsporuka, "lblIsporuka")
        Me.lblIsporuka.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblIsporuka.Name = "lblIsporuka"
        '
        'dtpDatumZaklj
        '
        Me.dtpDatumZaklj.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.dtpDatumZaklj, "dtpDatumZaklj")
        Me.dtpDatumZaklj.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpDatumZaklj.MinDate = New Date(1900, 1, 1, 0, 0, 0, 0)
        Me.dtpDatumZaklj.Name = "dtpDatumZaklj"
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Name = "Label1"
        '
        'chkKonsignacija
        '
        resources.ApplyResources(Me.chkKonsignacija, "chkKonsignacija")
        Me.chkKonsignacija.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkKonsignacija.Name = "chkKonsignacija"
        Me.chkKonsignacija.UseVisualStyleBackColor = True
        '
        'txtNapomena2
        '
        resources.ApplyResources(Me.txtNapomena2, "txtNapomena2")
        Me.txtNapomena2.Name = "txtNapomena2"
        '
        'chkDevizni
        '
        resources.ApplyResources(Me.chkDevizni, "chkDevizni")
        Me.chkDevizni.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkDevizni.Name = "chkDevizni"
        Me.chkDevizni.UseVisualStyleBackColor = True
        '
        'lblAuto
        '
        resources.ApplyResources(Me.lblAuto, "lblAuto")
        Me.lblAuto.ForeColor = System.Drawing.Color.White
        Me.lblAuto.Name = "lblAuto"
        '
        'lblFakturaIzOtpremnice
        '
        resources.ApplyResources(Me.lblFakturaIzOtpremnice, "lblFakturaIzOtpremnice")
        Me.lblFakturaIzOtpremnice.ForeColor = System.Drawing.Color.White
        Me.lblFakturaIzOtpremnice.Name = "lblFakturaIzOtpremnice"
        '
        'nudBrojOtpremnice
        '
        Me.nudBrojOtpremnice.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.nudBrojOtpremnice, "nudBrojOtpremnice")
        Me.nudBrojOtpremnice.Maximum = New Decimal(New Integer() {-1486618625, 232830643, 0, 0})
        Me.nudBrojOtpremnice.Name = "nudBrojOtpremnice"
        '
        'Label26
        '
        resources.ApplyResources(Me.Label26, "Label26")
        Me.Label26.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label26.Name = "Label26"
        '
        'gbIzvoz
        '
        Me.gbIzvoz.Controls.Add(Me.cboValuta)
        Me.gbIzvoz.Controls.Add(Me.nudTecaj)
        Me.gbIzvoz.Controls.Add(Me.Label25)
        Me.gbIzvoz.Controls.Add(Me.Label24)
        Me.gbIzvoz.ForeColor = System.Drawing.SystemColors.ControlText
        resources.ApplyResources(Me.gbIzvoz, "gbIzvoz")
        Me.gbIzvoz.Name = "gbIzvoz"
        Me.gbIzvoz.TabStop = False
        '
        'cboValuta
        '
        Me.cboValuta.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboValuta.FormattingEnabled = True
        resources.ApplyResources(Me.cboValuta, "cboValuta")
        Me.cboValuta.Name = "cboValuta"
        '
        'nudTecaj
        '
        Me.nudTecaj.DecimalPlaces = 6
        resources.ApplyResources(Me.nudTecaj, "nudTecaj")
        Me.nudTecaj.Maximum = New Decimal(New Integer() {999999999, 0, 0, 0})
        Me.nudTecaj.Name = "nudTecaj"
        Me.nudTecaj.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label25
        '
        resources.ApplyResources(Me.Label25, "Label25")
        Me.Label25.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label25.Name = "Label25"
        '
        'Label24
        '
        resources.ApplyResources(Me.Label24, "Label24")
        Me.Label24.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label24.Name = "Label24"
        '
        'nudVrstaKupca
        '
        resources.ApplyResources(Me.nudVrstaKupca, "nudVrstaKupca")
        Me.nudVrstaKupca.Name = "nudVrstaKupca"
        '
        'nudOdgoda
        '
        Me.nudOdgoda.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.nudOdgoda.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.nudOdgoda, "nudOdgoda")
        Me.nudOdgoda.Maximum = New Decimal(New Integer() {-1486618625, 232830643, 0, 0})
        Me.nudOdgoda.Name = "nudOdgoda"
        '
        'Label11
        '
        resources.ApplyResources(Me.Label11, "Label11")
        Me.Label11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label11.Name = "Label11"
        '
        'nudIDPartner
        '
        Me.nudIDPartner.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.nudIDPartner, "nudIDPartner")
        Me.nudIDPartner.Maximum = New Decimal(New Integer() {-1486618625, 232830643, 0, 0})
        Me.nudIDPartner.Name = "nudIDPartner"
        '
        'nudGodina
        '
        Me.nudGodina.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.nudGodina, "nudGodina")
        Me.nudGodina.Maximum = New Decimal(New Integer() {9999, 0, 0, 0})
        Me.nudGodina.Minimum = New Decimal(New Integer() {2007, 0, 0, 0})
        Me.nudGodina.Name = "nudGodina"
        Me.nudGodina.Value = New Decimal(New Integer() {2007, 0, 0, 0})
        '
        'lblStatusDok
        '
        Me.lblStatusDok.BackColor = System.Drawing.Color.LightSteelBlue
        Me.lblStatusDok.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.lblStatusDok, "lblStatusDok")
        Me.lblStatusDok.ForeColor = System.Drawing.Color.MidnightBlue
        Me.lblStatusDok.Name = "lblStatusDok"
        '
        'dtpDospijece
        '
        Me.dtpDospijece.Cursor = System.Windows.Forms.Cursors.Hand
        Me.dtpDospijece.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        resources.ApplyResources(Me.dtpDospijece, "dtpDospijece")
        Me.dtpDospijece.MinDate = New Date(2007, 1, 1, 0, 0, 0, 0)
        Me.dtpDospijece.Name = "dtpDospijece"
        '
        'lblDospijece
        '
        resources.ApplyResources(Me.lblDospijece, "lblDospijece")
        Me.lblDospijece.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblDospijece.Name = "lblDospijece"
        '
        'nudBroj
        '
        Me.nudBroj.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.nudBroj, "nudBroj")
        Me.nudBroj.Maximum = New Decimal(New Integer() {-1486618625, 232830643, 0, 0})
        Me.nudBroj.Name = "nudBroj"
        '
        'btnUpdateGlave
        '
        Me.btnUpdateGlave.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnUpdateGlave.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnUpdateGlave.ForeColor = System.Drawing.Color.MidnightBlue
        Me.btnUpdateGlave.Image = My.Resources.Resources.Actions_save_all_icon
        resources.ApplyResources(Me.btnUpdateGlave, "btnUpdateGlave")
        Me.btnUpdateGlave.Name = "btnUpdateGlave"
        Me.btnUpdateGlave.TabStop = False
        Me.btnUpdateGlave.UseVisualStyleBackColor = True
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.nudID)
        Me.GroupBox4.Controls.Add(Me.nudIDOtpremnice)
        resources.ApplyResources(Me.GroupBox4, "GroupBox4")
        Me.GroupBox4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.TabStop = False
        '
        'nudID
        '
        Me.nudID.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.nudID, "nudID")
        Me.nudID.Maximum = New Decimal(New Integer() {-1486618625, 232830643, 0, 0})
        Me.nudID.Name = "nudID"
        Me.nudID.TabStop = False
        '
        'nudIDOtpremnice
        '
        Me.nudIDOtpremnice.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.nudIDOtpremnice, "nudIDOtpremnice")
        Me.nudIDOtpremnice.Maximum = New Decimal(New Integer() {-1486618625, 232830643, 0, 0})
        Me.nudIDOtpremnice.Name = "nudIDOtpremnice"
        Me.nudIDOtpremnice.TabStop = False
        '
        'txtNapomena
        '
        resources.ApplyResources(Me.txtNapomena, "txtNapomena")
        Me.txtNapomena.Name = "txtNapomena"
        '
        'Label8
        '
        resources.ApplyResources(Me.Label8, "Label8")
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Name = "Label8"
        '
        'lblKupac
        '
        Me.lblKupac.BackColor = System.Drawing.Color.LightSteelBlue
        Me.lblKupac.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.lblKupac, "lblKupac")
        Me.lblKupac.ForeColor = System.Drawing.Color.MidnightBlue
        Me.lblKupac.Name = "lblKupac"
        '
        'Label6
        '
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Name = "Label6"
        '
        'cboMT
        '
        Me.cboMT.AllowDrop = True
        Me.cboMT.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cboMT.DisplayMember = "Naziv"
        Me.cboMT.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cboMT, "cboMT")
        Me.cboMT.FormattingEnabled = True
        Me.cboMT.Name = "cboMT"
        Me.cboMT.ValueMember = "ID"
        '
        'dtpDatum
        '
        Me.dtpDatum.Cursor = System.Windows.Forms.Cursors.Hand
        Me.dtpDatum.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        resources.ApplyResources(Me.dtpDatum, "dtpDatum")
        Me.dtpDatum.MinDate = New Date(2007, 1, 1, 0, 0, 0, 0)
        Me.dtpDatum.Name = "dtpDatum"
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Name = "Label2"
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Name = "Label4"
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Name = "Label3"
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox2.Controls.Add(Me.btn_ambalaza)
        Me.GroupBox2.Controls.Add(Me.btn_racun_iz_ponude)
        Me.GroupBox2.Controls.Add(Me.btnUMR)
        Me.GroupBox2.Controls.Add(Me.btnUcitaj)
        Me.GroupBox2.Controls.Add(Me.btnOtkljucaj)
        Me.GroupBox2.Controls.Add(Me.btnIspisOtpremnice)
        Me.GroupBox2.Controls.Add(Me.pnlUkupno)
        Me.GroupBox2.Controls.Add(Me.btnSpremi)
        Me.GroupBox2.Controls.Add(Me.btnIspis)
        Me.GroupBox2.Controls.Add(Me.btnOdustani)
        Me.GroupBox2.Controls.Add(Me.btnZakljuci)
        Me.GroupBox2.Controls.Add(Me.btnBriši)
        resources.ApplyResources(Me.GroupBox2, "GroupBox2")
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.TabStop = False
        '
        'btn_ambalaza
        '
        Me.btn_ambalaza.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btn_ambalaza.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btn_ambalaza.ForeColor = System.Drawing.Color.MidnightBlue
        Me.btn_ambalaza.Image = My.Resources.Resources.Food_Wine_Bottle_icon
        resources.ApplyResources(Me.btn_ambalaza, "btn_ambalaza")
        Me.btn_ambalaza.Name = "btn_ambalaza"
        Me.btn_ambalaza.TabStop = False
        Me.btn_ambalaza.UseVisualStyleBackColor = True
        '
        'btn_racun_iz_ponude
        '
        Me.btn_racun_iz_ponude.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btn_racun_iz_ponude.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btn_racun_iz_ponude.ForeColor = System.Drawing.Color.MidnightBlue
        Me.btn_racun_iz_ponude.Image = My.Resources.Resources.last_page
        resources.ApplyResources(Me.btn_racun_iz_ponude, "btn_racun_iz_ponude")
        Me.btn_racun_iz_ponude.Name = "btn_racun_iz_ponude"
        Me.btn_racun_iz_ponude.TabStop = False
        Me.btn_racun_iz_ponude.UseVisualStyleBackColor = True
        '
        'btnUMR
        '
        Me.btnUMR.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnUMR.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnUMR.ForeColor = System.Drawing.Color.MidnightBlue
        Me.btnUMR.Image = My.Resources.Resources._print
        resources.ApplyResources(Me.btnUMR, "btnUMR")
        Me.btnUMR.Name = "btnUMR"
        Me.btnUMR.TabStop = False
        Me.btnUMR.UseVisualStyleBackColor = True
        '
        'btnUcitaj
        '
        Me.btnUcitaj.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnUcitaj.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnUcitaj.ForeColor = System.Drawing.Color.MidnightBlue
        Me.btnUcitaj.Image = My.Resources.Resources.swipe_machine_32x32
        resources.ApplyResources(Me.btnUcitaj, "btnUcitaj")
        Me.btnUcitaj.Name = "btnUcitaj"
        Me.btnUcitaj.TabStop = False
        Me.btnUcitaj.UseVisualStyleBackColor = True
        '
        'btnOtkljucaj
        '
        Me.btnOtkljucaj.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnOtkljucaj.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnOtkljucaj.ForeColor = System.Drawing.Color.MidnightBlue
        Me.btnOtkljucaj.Image = My.Resources.Resources.lock_open_icon
        resources.ApplyResources(Me.btnOtkljucaj, "btnOtkljucaj")
        Me.btnOtkljucaj.Name = "btnOtkljucaj"
        Me.btnOtkljucaj.TabStop = False
        Me.btnOtkljucaj.UseVisualStyleBackColor = True
        '
        'btnIspisOtpremnice
        '
        Me.btnIspisOtpremnice.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnIspisOtpremnice.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnIspisOtpremnice.ForeColor = System.Drawing.Color.MidnightBlue
        Me.btnIspisOtpremnice.Image = My.Resources.Resources._print
        resources.ApplyResources(Me.btnIspisOtpremnice, "btnIspisOtpremnice")
        Me.btnIspisOtpremnice.Name = "btnIspisOtpremnice"
        Me.btnIspisOtpremnice.TabStop = False
        Me.btnIspisOtpremnice.UseVisualStyleBackColor = True
        '
        'pnlUkupno
        '
        Me.pnlUkupno.Controls.Add(Me.nudPovNaknada)
        Me.pnlUkupno.Controls.Add(Me.Label5)
        Me.pnlUkupno.Controls.Add(Me.nudSumaBrutto)
        Me.pnlUkupno.Controls.Add(Me.Label18)
        Me.pnlUkupno.Controls.Add(Me.nudSumaPopust)
        Me.pnlUkupno.Controls.Add(Me.Label15)
        Me.pnlUkupno.Controls.Add(Me.nudSumaNettoIznos)
        Me.pnlUkupno.Controls.Add(Me.Label16)
        Me.pnlUkupno.Controls.Add(Me.Label17)
        Me.pnlUkupno.Controls.Add(Me.nudSumaNetto)
        resources.ApplyResources(Me.pnlUkupno, "pnlUkupno")
        Me.pnlUkupno.Name = "pnlUkupno"
        '
        'nudPovNaknada
        '
        Me.nudPovNaknada.DecimalPlaces = 2
        resources.ApplyResources(Me.nudPovNaknada, "nudPovNaknada")
        Me.nudPovNaknada.ForeColor = System.Drawing.Color.MidnightBlue
        Me.nudPovNaknada.Maximum = New Decimal(New Integer() {-1486618625, 232830643, 0, 0})
        Me.nudPovNaknada.Minimum = New Decimal(New Integer() {-1486618625, 232830643, 0, -2147483648})
        Me.nudPovNaknada.Name = "nudPovNaknada"
        Me.nudPovNaknada.TabStop = False
        '
        'Label5
        '
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Name = "Label5"
        '
        'nudSumaBrutto
        '
        Me.nudSumaBrutto.DecimalPlaces = 2
        resources.ApplyResources(Me.nudSumaBrutto, "nudSumaBrutto")
        Me.nudSumaBrutto.ForeColor = System.Drawing.Color.MidnightBlue
        Me.nudSumaBrutto.Maximum = New Decimal(New Integer() {-1486618625, 232830643, 0, 0})
        Me.nudSumaBrutto.Minimum = New Decimal(New Integer() {-1486618625, 232830643, 0, -2147483648})
        Me.nudSumaBrutto.Name = "nudSumaBrutto"
        Me.nudSumaBrutto.TabStop = False
        '
        'Label18
        '
        resources.ApplyResources(Me.Label18, "Label18")
        Me.Label18.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label18.Name = "Label18"
        '
        'nudSumaPopust
        '
        Me.nudSumaPopust.DecimalPlaces = 2
        resources.ApplyResources(Me.nudSumaPopust, "nudSumaPopust")
        Me.nudSumaPopust.Maximum = New Decimal(New Integer() {-1486618625, 232830643, 0, 0})
        Me.nudSumaPopust.Minimum = New Decimal(New Integer() {-1486618625, 232830643, 0, -2147483648})
        Me.nudSumaPopust.Name = "nudSumaPopust"
        Me.nudSumaPopust.TabStop = False
        '
        'Label15
        '
        resources.ApplyResources(Me.Label15, "Label15")
        Me.Label15.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label15.Name = "Label15"
        '
        'nudSumaNettoIznos
        '
        Me.nudSumaNettoIznos.DecimalPlaces = 2
        resources.ApplyResources(Me.nudSumaNettoIznos, "nudSumaNettoIznos")
        Me.nudSumaNettoIznos.Maximum = New Decimal(New Integer() {-1486618625, 232830643, 0, 0})
        Me.nudSumaNettoIznos.Minimum = New Decimal(New Integer() {-1486618625, 232830643, 0, -2147483648})
        Me.nudSumaNettoIznos.Name = "nudSumaNettoIznos"
        Me.nudSumaNettoIznos.TabStop = False
        '
        'Label16
        '
        resources.ApplyResources(Me.Label16, "Label16")
        Me.Label16.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label16.Name = "Label16"
        '
        'Label17
        '
        resources.ApplyResources(Me.Label17, "Label17")
        Me.Label17.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label17.Name = "Label17"
        '
        'nudSumaNetto
        '
        Me.nudSumaNetto.DecimalPlaces = 2
        resources.ApplyResources(Me.nudSumaNetto, "nudSumaNetto")
        Me.nudSumaNetto.Maximum = New Decimal(New Integer() {-1486618625, 232830643, 0, 0})
        Me.nudSumaNetto.Minimum = New Decimal(New Integer() {-1486618625, 232830643, 0, -2147483648})
        Me.nudSumaNetto.Name = "nudSumaNetto"
        Me.nudSumaNetto.TabStop = False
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
        'btnIspis
        '
        Me.btnIspis.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnIspis.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnIspis.ForeColor = System.Drawing.Color.MidnightBlue
        Me.btnIspis.Image = My.Resources.Resources._print
        resources.ApplyResources(Me.btnIspis, "btnIspis")
        Me.btnIspis.Name = "btnIspis"
        Me.btnIspis.TabStop = False
        Me.btnIspis.UseVisualStyleBackColor = True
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
        'btnZakljuci
        '
        Me.btnZakljuci.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnZakljuci.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnZakljuci.ForeColor = System.Drawing.Color.MidnightBlue
        Me.btnZakljuci.Image = My.Resources.Resources.lock_break_icon
        resources.ApplyResources(Me.btnZakljuci, "btnZakljuci")
        Me.btnZakljuci.Name = "btnZakljuci"
        Me.btnZakljuci.TabStop = False
        Me.btnZakljuci.UseVisualStyleBackColor = True
        '
        'btnBriši
        '
        Me.btnBriši.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnBriši.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnBriši.ForeColor = System.Drawing.Color.MidnightBlue
        Me.btnBriši.Image = My.Resources.Resources.obrisi
        resources.ApplyResources(Me.btnBriši, "btnBriši")
        Me.btnBriši.Name = "btnBriši"
        Me.btnBriši.TabStop = False
        Me.btnBriši.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox3.Controls.Add(Me.nudIznosPP)
        Me.GroupBox3.Controls.Add(Me.nudPPID)
        Me.GroupBox3.Controls.Add(Me.nudPPStopa)
        Me.GroupBox3.Controls.Add(Me.pnlDodatniPorezi)
        Me.GroupBox3.Controls.Add(Me.nudMarzaKn)
        Me.GroupBox3.Controls.Add(Me.lblZaliha)
        Me.GroupBox3.Controls.Add(Me.lblZalihaTXT)
        Me.GroupBox3.Controls.Add(Me.nudMPC)
        Me.GroupBox3.Controls.Add(Me.nudMarzaP)
        Me.GroupBox3.Controls.Add(Me.nudNC)
        Me.GroupBox3.Controls.Add(Me.lblOtpremnice)
        Me.GroupBox3.Controls.Add(Me.chkOtpremnica)
        Me.GroupBox3.Controls.Add(Me.nudAmbalaza)
        Me.GroupBox3.Controls.Add(Me.lblAmbalaza)
        Me.GroupBox3.Controls.Add(Me.lblFakturna)
        Me.GroupBox3.Controls.Add(Me.lblRabatIznos)
        Me.GroupBox3.Controls.Add(Me.nudPDVID)
        Me.GroupBox3.Controls.Add(Me.nudIDArtikla)
        Me.GroupBox3.Controls.Add(Me.txtJMJ)
        Me.GroupBox3.Controls.Add(Me.Label19)
        Me.GroupBox3.Controls.Add(Me.dgvRacuni)
        Me.GroupBox3.Controls.Add(Me.nudRB)
        Me.GroupBox3.Controls.Add(Me.nudFakturna)
        Me.GroupBox3.Controls.Add(Me.nudIznosPDV)
        Me.GroupBox3.Controls.Add(Me.lblIznosPDV)
        Me.GroupBox3.Controls.Add(Me.nudRabatIznos)
        Me.GroupBox3.Controls.Add(Me.nudStopa)
        Me.GroupBox3.Controls.Add(Me.lblStopa)
        Me.GroupBox3.Controls.Add(Me.nudRabatPosto)
        Me.GroupBox3.Controls.Add(Me.lblRabatPosto)
        Me.GroupBox3.Controls.Add(Me.nudVPC)
        Me.GroupBox3.Controls.Add(Me.lblVPC)
        Me.GroupBox3.Controls.Add(Me.nudKolicina)
        Me.GroupBox3.Controls.Add(Me.lblKolicina)
        Me.GroupBox3.Controls.Add(Me.txtOpis)
        Me.GroupBox3.Controls.Add(Me.txtNazivArtikla)
        Me.GroupBox3.Controls.Add(Me.txtEAN)
        Me.GroupBox3.Controls.Add(Me.Label22)
        Me.GroupBox3.Controls.Add(Me.Label23)
        resources.ApplyResources(Me.GroupBox3, "GroupBox3")
        Me.GroupBox3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.TabStop = False
        '
        'nudIznosPP
        '
        Me.nudIznosPP.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.nudIznosPP.DecimalPlaces = 5
        resources.ApplyResources(Me.nudIznosPP, "nudIznosPP")
        Me.nudIznosPP.Maximum = New Decimal(New Integer() {-1486618625, 232830643, 0, 0})
        Me.nudIznosPP.Minimum = New Decimal(New Integer() {-1486618625, 232830643, 0, -2147483648})
        Me.nudIznosPP.Name = "nudIznosPP"
        Me.nudIznosPP.TabStop = False
        '
        'nudPPID
        '
        Me.nudPPID.BackColor = System.Drawing.SystemColors.InactiveCaption
        resources.ApplyResources(Me.nudPPID, "nudPPID")
        Me.nudPPID.Maximum = New Decimal(New Integer() {-1486618625, 232830643, 0, 0})
        Me.nudPPID.Minimum = New Decimal(New Integer() {-1486618625, 232830643, 0, -2147483648})
        Me.nudPPID.Name = "nudPPID"
        Me.nudPPID.TabStop = False
        '
        'nudPPStopa
        '
        Me.nudPPStopa.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.nudPPStopa.DecimalPlaces = 2
        resources.ApplyResources(Me.nudPPStopa, "nudPPStopa")
        Me.nudPPStopa.Maximum = New Decimal(New Integer() {-1486618625, 232830643, 0, 0})
        Me.nudPPStopa.Minimum = New Decimal(New Integer() {-1486618625, 232830643, 0, -2147483648})
        Me.nudPPStopa.Name = "nudPPStopa"
        Me.nudPPStopa.TabStop = False
        '
        'pnlDodatniPorezi
        '
        Me.pnlDodatniPorezi.Controls.Add(Me.chkPP)
        Me.pnlDodatniPorezi.Controls.Add(Me.rbPDV2)
        Me.pnlDodatniPorezi.Controls.Add(Me.rbPDV1)
        resources.ApplyResources(Me.pnlDodatniPorezi, "pnlDodatniPorezi")
        Me.pnlDodatniPorezi.Name = "pnlDodatniPorezi"
        '
        'chkPP
        '
        resources.ApplyResources(Me.chkPP, "chkPP")
        Me.chkPP.Cursor = System.Windows.Forms.Cursors.Hand
        Me.chkPP.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkPP.Name = "chkPP"
        Me.chkPP.TabStop = False
        Me.chkPP.UseVisualStyleBackColor = True
        '
        'rbPDV2
        '
        resources.ApplyResources(Me.rbPDV2, "rbPDV2")
        Me.rbPDV2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.rbPDV2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.rbPDV2.Name = "rbPDV2"
        Me.rbPDV2.UseVisualStyleBackColor = True
        '
        'rbPDV1
        '
        resources.ApplyResources(Me.rbPDV1, "rbPDV1")
        Me.rbPDV1.Checked = True
        Me.rbPDV1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.rbPDV1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.rbPDV1.Name = "rbPDV1"
        Me.rbPDV1.TabStop = True
        Me.rbPDV1.UseVisualStyleBackColor = True
        '
        'nudMarzaKn
        '
        Me.nudMarzaKn.Cursor = System.Windows.Forms.Cursors.Hand
        Me.nudMarzaKn.DecimalPlaces = 5
        resources.ApplyResources(Me.nudMarzaKn, "nudMarzaKn")
        Me.nudMarzaKn.Maximum = New Decimal(New Integer() {-1486618625, 232830643, 0, 0})
        Me.nudMarzaKn.Minimum = New Decimal(New Integer() {-1486618625, 232830643, 0, -2147483648})
        Me.nudMarzaKn.Name = "nudMarzaKn"
        '
        'lblZaliha
        '
        resources.ApplyResources(Me.lblZaliha, "lblZaliha")
        Me.lblZaliha.ForeColor = System.Drawing.Color.Yellow
        Me.lblZaliha.Name = "lblZaliha"
        '
        'lblZalihaTXT
        '
        resources.ApplyResources(Me.lblZalihaTXT, "lblZalihaTXT")
        Me.lblZalihaTXT.ForeColor = System.Drawing.Color.Yellow
        Me.lblZalihaTXT.Name = "lblZalihaTXT"
        '
        'nudMPC
        '
        Me.nudMPC.Cursor = System.Windows.Forms.Cursors.Hand
        Me.nudMPC.DecimalPlaces = 2
        resources.ApplyResources(Me.nudMPC, "nudMPC")
        Me.nudMPC.Maximum = New Decimal(New Integer() {-1486618625, 232830643, 0, 0})
        Me.nudMPC.Minimum = New Decimal(New Integer() {-1486618625, 232830643, 0, -2147483648})
        Me.nudMPC.Name = "nudMPC"
        Me.nudMPC.TabStop = False
        '
        'nudMarzaP
        '
        Me.nudMarzaP.Cursor = System.Windows.Forms.Cursors.Hand
        Me.nudMarzaP.DecimalPlaces = 5
        resources.ApplyResources(Me.nudMarzaP, "nudMarzaP")
        Me.nudMarzaP.Maximum = New Decimal(New Integer() {-1486618625, 232830643, 0, 0})
        Me.nudMarzaP.Minimum = New Decimal(New Integer() {-1486618625, 232830643, 0, -2147483648})
        Me.nudMarzaP.Name = "nudMarzaP"
        '
        'nudNC
        '
        Me.nudNC.Cursor = System.Windows.Forms.Cursors.Hand
        Me.nudNC.DecimalPlaces = 3
        resources.ApplyResources(Me.nudNC, "nudNC")
        Me.nudNC.Maximum = New Decimal(New Integer() {-1486618625, 232830643, 0, 0})
        Me.nudNC.Minimum = New Decimal(New Integer() {-1486618625, 232830643, 0, -2147483648})
        Me.nudNC.Name = "nudNC"
        Me.nudNC.TabStop = False
        '
        'lblOtpremnice
        '
        resources.ApplyResources(Me.lblOtpremnice, "lblOtpremnice")
        Me.lblOtpremnice.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblOtpremnice.Name = "lblOtpremnice"
        '
        'chkOtpremnica
        '
        resources.ApplyResources(Me.chkOtpremnica, "chkOtpremnica")
        Me.chkOtpremnica.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkOtpremnica.Name = "chkOtpremnica"
        Me.chkOtpremnica.UseVisualStyleBackColor = True
        '
        'nudAmbalaza
        '
        Me.nudAmbalaza.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.nudAmbalaza.DecimalPlaces = 2
        resources.ApplyResources(Me.nudAmbalaza, "nudAmbalaza")
        Me.nudAmbalaza.Maximum = New Decimal(New Integer() {-1486618625, 232830643, 0, 0})
        Me.nudAmbalaza.Minimum = New Decimal(New Integer() {-1486618625, 232830643, 0, -2147483648})
        Me.nudAmbalaza.Name = "nudAmbalaza"
        Me.nudAmbalaza.TabStop = False
        '
        'lblAmbalaza
        '
        resources.ApplyResources(Me.lblAmbalaza, "lblAmbalaza")
        Me.lblAmbalaza.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblAmbalaza.Name = "lblAmbalaza"
        '
        'lblFakturna
        '
        resources.ApplyResources(Me.lblFakturna, "lblFakturna")
        Me.lblFakturna.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFakturna.Name = "lblFakturna"
        '
        'lblRabatIznos
        '
        resources.ApplyResources(Me.lblRabatIznos, "lblRabatIznos")
        Me.lblRabatIznos.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblRabatIznos.Name = "lblRabatIznos"
        '
        'nudPDVID
        '
        Me.nudPDVID.BackColor = System.Drawing.SystemColors.InactiveCaption
        resources.ApplyResources(Me.nudPDVID, "nudPDVID")
        Me.nudPDVID.Maximum = New Decimal(New Integer() {-1486618625, 232830643, 0, 0})
        Me.nudPDVID.Minimum = New Decimal(New Integer() {-1486618625, 232830643, 0, -2147483648})
        Me.nudPDVID.Name = "nudPDVID"
        Me.nudPDVID.TabStop = False
        '
        'nudIDArtikla
        '
        resources.ApplyResources(Me.nudIDArtikla, "nudIDArtikla")
        Me.nudIDArtikla.Maximum = New Decimal(New Integer() {-1486618625, 232830643, 0, 0})
        Me.nudIDArtikla.Name = "nudIDArtikla"
        '
        'txtJMJ
        '
        resources.ApplyResources(Me.txtJMJ, "txtJMJ")
        Me.txtJMJ.Name = "txtJMJ"
        Me.txtJMJ.TabStop = False
        '
        'Label19
        '
        resources.ApplyResources(Me.Label19, "Label19")
        Me.Label19.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label19.Name = "Label19"
        '
        'dgvRacuni
        '
        Me.dgvRacuni.AllowUserToAddRows = False
        Me.dgvRacuni.AllowUserToDeleteRows = False
        Me.dgvRacuni.AllowUserToResizeColumns = False
        Me.dgvRacuni.AllowUserToResizeRows = False
        Me.dgvRacuni.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle10.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle10.Font = New System.Drawing.Font("Tahoma", 8.25!)
        DataGridViewCellStyle10.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle10.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle10.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle10.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvRacuni.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle10
        Me.dgvRacuni.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvRacuni.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ID, Me.BrStavke, Me.EAN, Me.IDArtikla, Me.NazivArtikla, Me.Kolicina, Me.JMJ, Me.NC, Me.MPC, Me.RabatIznos, Me.Marza, Me.MarzaIznos, Me.PDVID, Me.PDV_P, Me.PDVIznos, Me.Ambalaza, Me.VPC, Me.Rabat, Me.Napomena, Me.FakturnaCijena, Me.Iznos, Me.Vrsta, Me.PPID, Me.PPStopa, Me.PPIznos, Me.Umr})
        Me.dgvRacuni.Cursor = System.Windows.Forms.Cursors.Hand
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle13.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle13.Font = New System.Drawing.Font("Tahoma", 8.25!)
        DataGridViewCellStyle13.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle13.SelectionBackColor = System.Drawing.Color.MidnightBlue
        DataGridViewCellStyle13.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle13.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvRacuni.DefaultCellStyle = DataGridViewCellStyle13
        Me.dgvRacuni.GridColor = System.Drawing.Color.LightSteelBlue
        resources.ApplyResources(Me.dgvRacuni, "dgvRacuni")
        Me.dgvRacuni.MultiSelect = False
        Me.dgvRacuni.Name = "dgvRacuni"
        Me.dgvRacuni.ReadOnly = True
        Me.dgvRacuni.RowHeadersVisible = False
        DataGridViewCellStyle16.ForeColor = System.Drawing.Color.MidnightBlue
        Me.dgvRacuni.RowsDefaultCellStyle = DataGridViewCellStyle16
        Me.dgvRacuni.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvRacuni.TabStop = False
        '
        'ID
        '
        Me.ID.DataPropertyName = "ID"
        resources.ApplyResources(Me.ID, "ID")
        Me.ID.Name = "ID"
        Me.ID.ReadOnly = True
        '
        'BrStavke
        '
        Me.BrStavke.DataPropertyName = "BrStavke"
        DataGridViewCellStyle17.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.BrStavke.DefaultCellStyle = DataGridViewCellStyle17
        resources.ApplyResources(Me.BrStavke, "BrStavke")
        Me.BrStavke.Name = "BrStavke"
        Me.BrStavke.ReadOnly = True
        '
        'EAN
        '
        Me.EAN.DataPropertyName = "EAN"
        DataGridViewCellStyle18.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.EAN.DefaultCellStyle = DataGridViewCellStyle18
        resources.ApplyResources(Me.EAN, "EAN")
        Me.EAN.Name = "EAN"
        Me.EAN.ReadOnly = True
        '
        'IDArtikla
        '
        Me.IDArtikla.DataPropertyName = "IDArtikla"
        resources.ApplyResources(Me.IDArtikla, "IDArtikla")
        Me.IDArtikla.Name = "IDArtikla"
        Me.IDArtikla.ReadOnly = True
        '
        'NazivArtikla
        '
        Me.NazivArtikla.DataPropertyName = "NazivArtikla"
        resources.ApplyResources(Me.NazivArtikla, "NazivArtikla")
        Me.NazivArtikla.Name = "NazivArtikla"
        Me.NazivArtikla.ReadOnly = True
        '
        'Kolicina
        '
        Me.Kolicina.DataPropertyName = "Kolicina"
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle11.Format = "N2"
        DataGridViewCellStyle11.NullValue = "0"
        Me.Kolicina.DefaultCellStyle = DataGridViewCellStyle11
        resources.ApplyResources(Me.Kolicina, "Kolicina")
        Me.Kolicina.Name = "Kolicina"
        Me.Kolicina.ReadOnly = True
        '
        'JMJ
        '
        Me.JMJ.DataPropertyName = "JMJ"
        DataGridViewCellStyle19.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle19.NullValue = Nothing
        Me.JMJ.DefaultCellStyle = DataGridViewCellStyle19
        resources.ApplyResources(Me.JMJ, "JMJ")
        Me.JMJ.Name = "JMJ"
        Me.JMJ.ReadOnly = True
        '
        'NC
        '
        Me.NC.DataPropertyName = "NC"
        resources.ApplyResources(Me.NC, "NC")
        Me.NC.Name = "NC"
        Me.NC.ReadOnly = True
        '
        'MPC
        '
        Me.MPC.DataPropertyName = "MPC"
        resources.ApplyResources(Me.MPC, "MPC")
        Me.MPC.Name = "MPC"
        Me.MPC.ReadOnly = True
        '
        'RabatIznos
        '
        Me.RabatIznos.DataPropertyName = "RabatIznos"
        resources.ApplyResources(Me.RabatIznos, "RabatIznos")
        Me.RabatIznos.Name = "RabatIznos"
        Me.RabatIznos.ReadOnly = True
        '
        'Marza
        '
        Me.Marza.DataPropertyName = "Marza"
        resources.ApplyResources(Me.Marza, "Marza")
        Me.Marza.Name = "Marza"
        Me.Marza.ReadOnly = True
        '
        'MarzaIznos
        '
        Me.MarzaIznos.DataPropertyName = "MarzaIznos"
        resources.ApplyResources(Me.MarzaIznos, "MarzaIznos")
        Me.MarzaIznos.Name = "MarzaIznos"
        Me.MarzaIznos.ReadOnly = True
        '
        'PDVID
        '
        Me.PDVID.DataPropertyName = "PDVID"
        resources.ApplyResources(Me.PDVID, "PDVID")
        Me.PDVID.Name = "PDVID"
        Me.PDVID.ReadOnly = True
        '
        'PDV_P
        '
        Me.PDV_P.DataPropertyName = "PDVStopa"
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle12.Format = "N2"
        DataGridViewCellStyle12.NullValue = "0"
        Me.PDV_P.DefaultCellStyle = DataGridViewCellStyle12
        resources.ApplyResources(Me.PDV_P, "PDV_P")
        Me.PDV_P.Name = "PDV_P"
        Me.PDV_P.ReadOnly = True
        '
        'PDVIznos
        '
        Me.PDVIznos.DataPropertyName = "PDVIznos"
        resources.ApplyResources(Me.PDVIznos, "PDVIznos")
        Me.PDVIznos.Name = "PDVIznos"
        Me.PDVIznos.ReadOnly = True
        '
        'Ambalaza
        '
        Me.Ambalaza.DataPropertyName = "Ambalaza"
        resources.ApplyResources(Me.Ambalaza, "Ambalaza")
        Me.Ambalaza.Name = "Ambalaza"
        Me.Ambalaza.ReadOnly = True
        '
        'VPC
        '
        Me.VPC.DataPropertyName = "VPC"
        DataGridViewCellStyle15.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle15.Format = "N2"
        DataGridViewCellStyle15.NullValue = "0"
        Me.VPC.DefaultCellStyle = DataGridViewCellStyle15
        resources.ApplyResources(Me.VPC, "VPC")
        Me.VPC.Name = "VPC"
        Me.VPC.ReadOnly = True
        '
        'Rabat
        '
        Me.Rabat.DataPropertyName = "Rabat"
        DataGridViewCellStyle21.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle21.Format = "N2"
        DataGridViewCellStyle21.NullValue = "0"
        Me.Rabat.DefaultCellStyle = DataGridViewCellStyle21
        resources.ApplyResources(Me.Rabat, "Rabat")
        Me.Rabat.Name = "Rabat"
        Me.Rabat.ReadOnly = True
        '
        'Napomena
        '
        Me.Napomena.DataPropertyName = "Napomena"
        resources.ApplyResources(Me.Napomena, "Napomena")
        Me.Napomena.Name = "Napomena"
        Me.Napomena.ReadOnly = True
        '
        'FakturnaCijena
        '
        Me.FakturnaCijena.DataPropertyName = "FakturnaCijena"
        DataGridViewCellStyle22.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle22.Format = "N2"
        DataGridViewCellStyle22.NullValue = "0"
        Me.FakturnaCijena.DefaultCellStyle = DataGridViewCellStyle22
        resources.ApplyResources(Me.FakturnaCijena, "FakturnaCijena")
        Me.FakturnaCijena.Name = "FakturnaCijena"
        Me.FakturnaCijena.ReadOnly = True
        '
        'Iznos
        '
        Me.Iznos.DataPropertyName = "Iznos"
        DataGridViewCellStyle20.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle20.Format = "N2"
        DataGridViewCellStyle20.NullValue = "0"
        Me.Iznos.DefaultCellStyle = DataGridViewCellStyle20
        resources.ApplyResources(Me.Iznos, "Iznos")
        Me.Iznos.Name = "Iznos"
        Me.Iznos.ReadOnly = True
        '
        'Vrsta
        '
        Me.Vrsta.DataPropertyName = "Vrsta"
        resources.ApplyResources(Me.Vrsta, "Vrsta")
        Me.Vrsta.Name = "Vrsta"
        Me.Vrsta.ReadOnly = True
        '
        'PPID
        '
        Me.PPID.DataPropertyName = "PPID"
        resources.ApplyResources(Me.PPID, "PPID")
        Me.PPID.Name = "PPID"
        Me.PPID.ReadOnly = True
        '
        'PPStopa
        '
        Me.PPStopa.DataPropertyName = "PPStopa"
        resources.ApplyResources(Me.PPStopa, "PPStopa")
        Me.PPStopa.Name = "PPStopa"
        Me.PPStopa.ReadOnly = True
        '
        'PPIznos
        '
        Me.PPIznos.DataPropertyName = "PPIznos"
        resources.ApplyResources(Me.PPIznos, "PPIznos")
        Me.PPIznos.Name = "PPIznos"
        Me.PPIznos.ReadOnly = True
        '
        'Umr
        '
        Me.Umr.DataPropertyName = "Umr"
        resources.ApplyResources(Me.Umr, "Umr")
        Me.Umr.Name = "Umr"
        Me.Umr.ReadOnly = True
        '
        'nudRB
        '
        resources.ApplyResources(Me.nudRB, "nudRB")
        Me.nudRB.Maximum = New Decimal(New Integer() {99999999, 0, 0, 0})
        Me.nudRB.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudRB.Name = "nudRB"
        Me.nudRB.TabStop = False
        Me.nudRB.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'nudFakturna
        '
        Me.nudFakturna.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.nudFakturna.DecimalPlaces = 5
        resources.ApplyResources(Me.nudFakturna, "nudFakturna")
        Me.nudFakturna.Maximum = New Decimal(New Integer() {-1486618625, 232830643, 0, 0})
        Me.nudFakturna.Minimum = New Decimal(New Integer() {-1486618625, 232830643, 0, -2147483648})
        Me.nudFakturna.Name = "nudFakturna"
        Me.nudFakturna.TabStop = False
        '
        'nudIznosPDV
        '
        Me.nudIznosPDV.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.nudIznosPDV.DecimalPlaces = 5
        resources.ApplyResources(Me.nudIznosPDV, "nudIznosPDV")
        Me.nudIznosPDV.Maximum = New Decimal(New Integer() {-1486618625, 232830643, 0, 0})
        Me.nudIznosPDV.Minimum = New Decimal(New Integer() {-1486618625, 232830643, 0, -2147483648})
        Me.nudIznosPDV.Name = "nudIznosPDV"
        Me.nudIznosPDV.TabStop = False
        '
        'lblIznosPDV
        '
        resources.ApplyResources(Me.lblIznosPDV, "lblIznosPDV")
        Me.lblIznosPDV.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblIznosPDV.Name = "lblIznosPDV"
        '
        'nudRabatIznos
        '
        Me.nudRabatIznos.BackColor = System.Drawing.SystemColors.Window
        Me.nudRabatIznos.Cursor = System.Windows.Forms.Cursors.Hand
        Me.nudRabatIznos.DecimalPlaces = 5
        resources.ApplyResources(Me.nudRabatIznos, "nudRabatIznos")
        Me.nudRabatIznos.Maximum = New Decimal(New Integer() {-1486618625, 232830643, 0, 0})
        Me.nudRabatIznos.Minimum = New Decimal(New Integer() {-1486618625, 232830643, 0, -2147483648})
        Me.nudRabatIznos.Name = "nudRabatIznos"
        '
        'nudStopa
        '
        Me.nudStopa.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.nudStopa.DecimalPlaces = 2
        resources.ApplyResources(Me.nudStopa, "nudStopa")
        Me.nudStopa.Maximum = New Decimal(New Integer() {-1486618625, 232830643, 0, 0})
        Me.nudStopa.Minimum = New Decimal(New Integer() {-1486618625, 232830643, 0, -2147483648})
        Me.nudStopa.Name = "nudStopa"
        Me.nudStopa.TabStop = False
        '
        'lblStopa
        '
        resources.ApplyResources(Me.lblStopa, "lblStopa")
        Me.lblStopa.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblStopa.Name = "lblStopa"
        '
        'nudRabatPosto
        '
        Me.nudRabatPosto.Cursor = System.Windows.Forms.Cursors.Hand
        Me.nudRabatPosto.DecimalPlaces = 2
        resources.ApplyResources(Me.nudRabatPosto, "nudRabatPosto")
        Me.nudRabatPosto.Maximum = New Decimal(New Integer() {-1486618625, 232830643, 0, 0})
        Me.nudRabatPosto.Minimum = New Decimal(New Integer() {-1486618625, 232830643, 0, -2147483648})
        Me.nudRabatPosto.Name = "nudRabatPosto"
        '
        'lblRabatPosto
        '
        resources.ApplyResources(Me.lblRabatPosto, "lblRabatPosto")
        Me.lblRabatPosto.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblRabatPosto.Name = "lblRabatPosto"
        '
        'nudVPC
        '
        Me.nudVPC.Cursor = System.Windows.Forms.Cursors.Hand
        Me.nudVPC.DecimalPlaces = 5
        resources.ApplyResources(Me.nudVPC, "nudVPC")
        Me.nudVPC.Maximum = New Decimal(New Integer() {-1486618625, 232830643, 0, 0})
        Me.nudVPC.Minimum = New Decimal(New Integer() {-1486618625, 232830643, 0, -2147483648})
        Me.nudVPC.Name = "nudVPC"
        '
        'lblVPC
        '
        resources.ApplyResources(Me.lblVPC, "lblVPC")
        Me.lblVPC.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblVPC.Name = "lblVPC"
        '
        'nudKolicina
        '
        Me.nudKolicina.Cursor = System.Windows.Forms.Cursors.Hand
        Me.nudKolicina.DecimalPlaces = 3
        resources.ApplyResources(Me.nudKolicina, "nudKolicina")
        Me.nudKolicina.Maximum = New Decimal(New Integer() {-1486618625, 232830643, 0, 0})
        Me.nudKolicina.Minimum = New Decimal(New Integer() {-1486618625, 232830643, 0, -2147483648})
        Me.nudKolicina.Name = "nudKolicina"
        '
        'lblKolicina
        '
        resources.ApplyResources(Me.lblKolicina, "lblKolicina")
        Me.lblKolicina.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblKolicina.Name = "lblKolicina"
        '
        'txtOpis
        '
        resources.ApplyResources(Me.txtOpis, "txtOpis")
        Me.txtOpis.Name = "txtOpis"
        Me.txtOpis.TabStop = False
        '
        'txtNazivArtikla
        '
        resources.ApplyResources(Me.txtNazivArtikla, "txtNazivArtikla")
        Me.txtNazivArtikla.Name = "txtNazivArtikla"
        Me.txtNazivArtikla.TabStop = False
        '
        'txtEAN
        '
        resources.ApplyResources(Me.txtEAN, "txtEAN")
        Me.txtEAN.Name = "txtEAN"
        '
        'Label22
        '
        resources.ApplyResources(Me.Label22, "Label22")
        Me.Label22.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label22.Name = "Label22"
        '
        'Label23
        '
        resources.ApplyResources(Me.Label23, "Label23")
        Me.Label23.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label23.Name = "Label23"
        '
        'frmRacun_Virman
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.DoubleBuffered = True
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.Name = "frmRacun_Virman"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.nudBrojOtpremnice, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbIzvoz.ResumeLayout(False)
        Me.gbIzvoz.PerformLayout()
        CType(Me.nudTecaj, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudVrstaKupca, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudOdgoda, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudIDPartner, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudGodina, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudBroj, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox4.ResumeLayout(False)
        CType(Me.nudID, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudIDOtpremnice, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.pnlUkupno.ResumeLayout(False)
        Me.pnlUkupno.PerformLayout()
        CType(Me.nudPovNaknada, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudSumaBrutto, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudSumaPopust, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudSumaNettoIznos, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudSumaNetto, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        CType(Me.nudIznosPP, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudPPID, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudPPStopa, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlDodatniPorezi.ResumeLayout(False)
        Me.pnlDodatniPorezi.PerformLayout()
        CType(Me.nudMarzaKn, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudMPC, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudMarzaP, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudNC, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudAmbalaza, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudPDVID, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudIDArtikla, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvRacuni, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudRB, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudFakturna, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudIznosPDV, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudRabatIznos, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudStopa, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudRabatPosto, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudVPC, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudKolicina, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub


End Class
