Partial Class frmCjenikUgo
    Inherits DevExpress.XtraEditors.XtraForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCjenikUgo))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.rbSortIDArtikla = New System.Windows.Forms.RadioButton()
        Me.rbSortNaziv = New System.Windows.Forms.RadioButton()
        Me.chkCjenikLokalno = New System.Windows.Forms.CheckBox()
        Me.nudGridIndex = New System.Windows.Forms.NumericUpDown()
        Me.rbCjenikPriprema = New System.Windows.Forms.RadioButton()
        Me.btnPrikaži = New System.Windows.Forms.Button()
        Me.rbCjenikAktivni = New System.Windows.Forms.RadioButton()
        Me.cboKasa = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cboMT = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.btnIspis = New System.Windows.Forms.Button()
        Me.lblTekst = New System.Windows.Forms.Label()
        Me.prog1 = New System.Windows.Forms.ProgressBar()
        Me.btnBrisi = New System.Windows.Forms.Button()
        Me.btnOdustani = New System.Windows.Forms.Button()
        Me.chkZamjenaCjenika = New System.Windows.Forms.CheckBox()
        Me.chkOznaciSve = New System.Windows.Forms.CheckBox()
        Me.btnAktiviraj = New System.Windows.Forms.Button()
        Me.btnDeaktiviraj = New System.Windows.Forms.Button()
        Me.gbArtikli = New System.Windows.Forms.GroupBox()
        Me.nudVrsta = New System.Windows.Forms.NumericUpDown()
        Me.lblVrijediOd = New System.Windows.Forms.Label()
        Me.dtpVrijediOd = New System.Windows.Forms.DateTimePicker()
        Me.chkOtvorenaCijena = New System.Windows.Forms.CheckBox()
        Me.btnInitPripreme = New System.Windows.Forms.Button()
        Me.lblNazivArtikla = New System.Windows.Forms.Label()
        Me.nudIDArtikla = New System.Windows.Forms.NumericUpDown()
        Me.btnSpremi = New System.Windows.Forms.Button()
        Me.nudCijena1 = New System.Windows.Forms.NumericUpDown()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtEAN = New System.Windows.Forms.TextBox()
        Me.nudCijena5 = New System.Windows.Forms.NumericUpDown()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.nudCijena4 = New System.Windows.Forms.NumericUpDown()
        Me.nudCijena3 = New System.Windows.Forms.NumericUpDown()
        Me.nudCijena2 = New System.Windows.Forms.NumericUpDown()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.dgvCjenik = New System.Windows.Forms.DataGridView()
        Me.Odabir = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.Naziv = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DatumOd = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.MPC1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.MPC2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.MPC3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.MPC4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.MPC5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.NC = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Rabat = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.MT = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Kasa = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.IDArtikla = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.UserKreiranja = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DatumKreiranja = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.UserAktiviranja = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DatumAktiviranja = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.OtvorenaCijena = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.CjenikBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.RenveRiaDataSet = New SmartOffice.RenveRiaDataSet()
        Me.btn_vidljivost = New System.Windows.Forms.Button()
        Me.GroupBox1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.nudGridIndex, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox3.SuspendLayout()
        Me.gbArtikli.SuspendLayout()
        CType(Me.nudVrsta, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudIDArtikla, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudCijena1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudCijena5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudCijena4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudCijena3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudCijena2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox4.SuspendLayout()
        CType(Me.dgvCjenik, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CjenikBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RenveRiaDataSet, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.LightSlateGray
        Me.GroupBox1.Controls.Add(Me.btn_vidljivost)
        Me.GroupBox1.Controls.Add(Me.Panel1)
        Me.GroupBox1.Controls.Add(Me.chkCjenikLokalno)
        Me.GroupBox1.Controls.Add(Me.nudGridIndex)
        Me.GroupBox1.Controls.Add(Me.rbCjenikPriprema)
        Me.GroupBox1.Controls.Add(Me.btnPrikaži)
        Me.GroupBox1.Controls.Add(Me.rbCjenikAktivni)
        Me.GroupBox1.Controls.Add(Me.cboKasa)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.cboMT)
        Me.GroupBox1.Controls.Add(Me.Label1)
        resources.ApplyResources(Me.GroupBox1, "GroupBox1")
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabStop = False
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.rbSortIDArtikla)
        Me.Panel1.Controls.Add(Me.rbSortNaziv)
        resources.ApplyResources(Me.Panel1, "Panel1")
        Me.Panel1.Name = "Panel1"
        '
        'rbSortIDArtikla
        '
        resources.ApplyResources(Me.rbSortIDArtikla, "rbSortIDArtikla")
        Me.rbSortIDArtikla.Cursor = System.Windows.Forms.Cursors.Hand
        Me.rbSortIDArtikla.ForeColor = System.Drawing.Color.White
        Me.rbSortIDArtikla.Name = "rbSortIDArtikla"
        Me.rbSortIDArtikla.UseVisualStyleBackColor = True
        '
        'rbSortNaziv
        '
        resources.ApplyResources(Me.rbSortNaziv, "rbSortNaziv")
        Me.rbSortNaziv.Checked = True
        Me.rbSortNaziv.Cursor = System.Windows.Forms.Cursors.Hand
        Me.rbSortNaziv.ForeColor = System.Drawing.Color.White
        Me.rbSortNaziv.Name = "rbSortNaziv"
        Me.rbSortNaziv.TabStop = True
        Me.rbSortNaziv.UseVisualStyleBackColor = True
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
        'nudGridIndex
        '
        resources.ApplyResources(Me.nudGridIndex, "nudGridIndex")
        Me.nudGridIndex.Maximum = New Decimal(New Integer() {-1486618625, 232830643, 0, 0})
        Me.nudGridIndex.Minimum = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.nudGridIndex.Name = "nudGridIndex"
        Me.nudGridIndex.Value = New Decimal(New Integer() {1, 0, 0, -2147483648})
        '
        'rbCjenikPriprema
        '
        resources.ApplyResources(Me.rbCjenikPriprema, "rbCjenikPriprema")
        Me.rbCjenikPriprema.Cursor = System.Windows.Forms.Cursors.Hand
        Me.rbCjenikPriprema.ForeColor = System.Drawing.Color.White
        Me.rbCjenikPriprema.Name = "rbCjenikPriprema"
        Me.rbCjenikPriprema.UseVisualStyleBackColor = True
        '
        'btnPrikaži
        '
        Me.btnPrikaži.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnPrikaži.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnPrikaži.ForeColor = System.Drawing.Color.MidnightBlue
        Me.btnPrikaži.Image = My.Resources.Resources.window_column_32x32
        resources.ApplyResources(Me.btnPrikaži, "btnPrikaži")
        Me.btnPrikaži.Name = "btnPrikaži"
        Me.btnPrikaži.TabStop = False
        Me.btnPrikaži.UseVisualStyleBackColor = True
        '
        'rbCjenikAktivni
        '
        resources.ApplyResources(Me.rbCjenikAktivni, "rbCjenikAktivni")
        Me.rbCjenikAktivni.Cursor = System.Windows.Forms.Cursors.Hand
        Me.rbCjenikAktivni.ForeColor = System.Drawing.Color.White
        Me.rbCjenikAktivni.Name = "rbCjenikAktivni"
        Me.rbCjenikAktivni.UseVisualStyleBackColor = True
        '
        'cboKasa
        '
        Me.cboKasa.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cboKasa.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboKasa.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cboKasa.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cboKasa, "cboKasa")
        Me.cboKasa.FormattingEnabled = True
        Me.cboKasa.Name = "cboKasa"
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.ForeColor = System.Drawing.Color.White
        Me.Label2.Name = "Label2"
        '
        'cboMT
        '
        Me.cboMT.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cboMT.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboMT.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cboMT.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cboMT, "cboMT")
        Me.cboMT.FormattingEnabled = True
        Me.cboMT.Name = "cboMT"
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Name = "Label1"
        '
        'GroupBox3
        '
        Me.GroupBox3.BackColor = System.Drawing.Color.LightSlateGray
        Me.GroupBox3.Controls.Add(Me.btnIspis)
        Me.GroupBox3.Controls.Add(Me.lblTekst)
        Me.GroupBox3.Controls.Add(Me.prog1)
        Me.GroupBox3.Controls.Add(Me.btnBrisi)
        Me.GroupBox3.Controls.Add(Me.btnOdustani)
        Me.GroupBox3.Controls.Add(Me.chkZamjenaCjenika)
        Me.GroupBox3.Controls.Add(Me.chkOznaciSve)
        Me.GroupBox3.Controls.Add(Me.btnAktiviraj)
        Me.GroupBox3.Controls.Add(Me.btnDeaktiviraj)
        resources.ApplyResources(Me.GroupBox3, "GroupBox3")
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.TabStop = False
        '
        'btnIspis
        '
        Me.btnIspis.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnIspis.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.btnIspis, "btnIspis")
        Me.btnIspis.ForeColor = System.Drawing.Color.MidnightBlue
        Me.btnIspis.Image = My.Resources.Resources._print
        Me.btnIspis.Name = "btnIspis"
        Me.btnIspis.TabStop = False
        Me.btnIspis.UseVisualStyleBackColor = True
        '
        'lblTekst
        '
        resources.ApplyResources(Me.lblTekst, "lblTekst")
        Me.lblTekst.ForeColor = System.Drawing.Color.Yellow
        Me.lblTekst.Name = "lblTekst"
        '
        'prog1
        '
        resources.ApplyResources(Me.prog1, "prog1")
        Me.prog1.Name = "prog1"
        '
        'btnBrisi
        '
        Me.btnBrisi.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnBrisi.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.btnBrisi, "btnBrisi")
        Me.btnBrisi.ForeColor = System.Drawing.Color.MidnightBlue
        Me.btnBrisi.Image = My.Resources.Resources.obrisi
        Me.btnBrisi.Name = "btnBrisi"
        Me.btnBrisi.TabStop = False
        Me.btnBrisi.UseVisualStyleBackColor = True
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
        'chkZamjenaCjenika
        '
        resources.ApplyResources(Me.chkZamjenaCjenika, "chkZamjenaCjenika")
        Me.chkZamjenaCjenika.Cursor = System.Windows.Forms.Cursors.Hand
        Me.chkZamjenaCjenika.ForeColor = System.Drawing.Color.White
        Me.chkZamjenaCjenika.Name = "chkZamjenaCjenika"
        Me.chkZamjenaCjenika.TabStop = False
        Me.chkZamjenaCjenika.UseVisualStyleBackColor = True
        '
        'chkOznaciSve
        '
        resources.ApplyResources(Me.chkOznaciSve, "chkOznaciSve")
        Me.chkOznaciSve.Cursor = System.Windows.Forms.Cursors.Hand
        Me.chkOznaciSve.ForeColor = System.Drawing.Color.White
        Me.chkOznaciSve.Name = "chkOznaciSve"
        Me.chkOznaciSve.TabStop = False
        Me.chkOznaciSve.UseVisualStyleBackColor = True
        '
        'btnAktiviraj
        '
        Me.btnAktiviraj.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnAktiviraj.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.btnAktiviraj, "btnAktiviraj")
        Me.btnAktiviraj.ForeColor = System.Drawing.Color.MidnightBlue
        Me.btnAktiviraj.Image = My.Resources.Resources.green_button_32x32
        Me.btnAktiviraj.Name = "btnAktiviraj"
        Me.btnAktiviraj.TabStop = False
        Me.btnAktiviraj.UseVisualStyleBackColor = True
        '
        'btnDeaktiviraj
        '
        Me.btnDeaktiviraj.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnDeaktiviraj.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.btnDeaktiviraj, "btnDeaktiviraj")
        Me.btnDeaktiviraj.ForeColor = System.Drawing.Color.MidnightBlue
        Me.btnDeaktiviraj.Image = My.Resources.Resources.red_button_32x32
        Me.btnDeaktiviraj.Name = "btnDeaktiviraj"
        Me.btnDeaktiviraj.TabStop = False
        Me.btnDeaktiviraj.UseVisualStyleBackColor = True
        '
        'gbArtikli
        '
        Me.gbArtikli.BackColor = System.Drawing.Color.LightSlateGray
        Me.gbArtikli.Controls.Add(Me.nudVrsta)
        Me.gbArtikli.Controls.Add(Me.lblVrijediOd)
        Me.gbArtikli.Controls.Add(Me.dtpVrijediOd)
        Me.gbArtikli.Controls.Add(Me.chkOtvorenaCijena)
        Me.gbArtikli.Controls.Add(Me.btnInitPripreme)
        Me.gbArtikli.Controls.Add(Me.lblNazivArtikla)
        Me.gbArtikli.Controls.Add(Me.nudIDArtikla)
        Me.gbArtikli.Controls.Add(Me.btnSpremi)
        Me.gbArtikli.Controls.Add(Me.nudCijena1)
        Me.gbArtikli.Controls.Add(Me.Label3)
        Me.gbArtikli.Controls.Add(Me.Label4)
        Me.gbArtikli.Controls.Add(Me.Label5)
        Me.gbArtikli.Controls.Add(Me.Label6)
        Me.gbArtikli.Controls.Add(Me.txtEAN)
        Me.gbArtikli.Controls.Add(Me.nudCijena5)
        Me.gbArtikli.Controls.Add(Me.Label7)
        Me.gbArtikli.Controls.Add(Me.Label10)
        Me.gbArtikli.Controls.Add(Me.nudCijena4)
        Me.gbArtikli.Controls.Add(Me.nudCijena3)
        Me.gbArtikli.Controls.Add(Me.nudCijena2)
        resources.ApplyResources(Me.gbArtikli, "gbArtikli")
        Me.gbArtikli.Name = "gbArtikli"
        Me.gbArtikli.TabStop = False
        '
        'nudVrsta
        '
        resources.ApplyResources(Me.nudVrsta, "nudVrsta")
        Me.nudVrsta.Maximum = New Decimal(New Integer() {1410065407, 2, 0, 0})
        Me.nudVrsta.Name = "nudVrsta"
        '
        'lblVrijediOd
        '
        resources.ApplyResources(Me.lblVrijediOd, "lblVrijediOd")
        Me.lblVrijediOd.ForeColor = System.Drawing.Color.White
        Me.lblVrijediOd.Name = "lblVrijediOd"
        '
        'dtpVrijediOd
        '
        Me.dtpVrijediOd.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.dtpVrijediOd, "dtpVrijediOd")
        Me.dtpVrijediOd.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpVrijediOd.Name = "dtpVrijediOd"
        '
        'chkOtvorenaCijena
        '
        Me.chkOtvorenaCijena.ForeColor = System.Drawing.Color.White
        resources.ApplyResources(Me.chkOtvorenaCijena, "chkOtvorenaCijena")
        Me.chkOtvorenaCijena.Name = "chkOtvorenaCijena"
        Me.chkOtvorenaCijena.UseVisualStyleBackColor = True
        '
        'btnInitPripreme
        '
        Me.btnInitPripreme.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnInitPripreme.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnInitPripreme.ForeColor = System.Drawing.Color.MidnightBlue
        Me.btnInitPripreme.Image = My.Resources.Resources.edit_script_32x32
        resources.ApplyResources(Me.btnInitPripreme, "btnInitPripreme")
        Me.btnInitPripreme.Name = "btnInitPripreme"
        Me.btnInitPripreme.TabStop = False
        Me.btnInitPripreme.UseVisualStyleBackColor = True
        '
        'lblNazivArtikla
        '
        Me.lblNazivArtikla.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.lblNazivArtikla, "lblNazivArtikla")
        Me.lblNazivArtikla.ForeColor = System.Drawing.Color.MidnightBlue
        Me.lblNazivArtikla.Name = "lblNazivArtikla"
        '
        'nudIDArtikla
        '
        Me.nudIDArtikla.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        resources.ApplyResources(Me.nudIDArtikla, "nudIDArtikla")
        Me.nudIDArtikla.Maximum = New Decimal(New Integer() {-1486618625, 232830643, 0, 0})
        Me.nudIDArtikla.Name = "nudIDArtikla"
        Me.nudIDArtikla.TabStop = False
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
        'nudCijena1
        '
        Me.nudCijena1.DecimalPlaces = 2
        resources.ApplyResources(Me.nudCijena1, "nudCijena1")
        Me.nudCijena1.Maximum = New Decimal(New Integer() {1410065407, 2, 0, 0})
        Me.nudCijena1.Name = "nudCijena1"
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.ForeColor = System.Drawing.Color.White
        Me.Label3.Name = "Label3"
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.ForeColor = System.Drawing.Color.White
        Me.Label4.Name = "Label4"
        '
        'Label5
        '
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.ForeColor = System.Drawing.Color.White
        Me.Label5.Name = "Label5"
        '
        'Label6
        '
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.ForeColor = System.Drawing.Color.White
        Me.Label6.Name = "Label6"
        '
        'txtEAN
        '
        resources.ApplyResources(Me.txtEAN, "txtEAN")
        Me.txtEAN.Name = "txtEAN"
        '
        'nudCijena5
        '
        Me.nudCijena5.DecimalPlaces = 2
        resources.ApplyResources(Me.nudCijena5, "nudCijena5")
        Me.nudCijena5.Maximum = New Decimal(New Integer() {1410065407, 2, 0, 0})
        Me.nudCijena5.Name = "nudCijena5"
        '
        'Label7
        '
        resources.ApplyResources(Me.Label7, "Label7")
        Me.Label7.ForeColor = System.Drawing.Color.White
        Me.Label7.Name = "Label7"
        '
        'Label10
        '
        resources.ApplyResources(Me.Label10, "Label10")
        Me.Label10.ForeColor = System.Drawing.Color.White
        Me.Label10.Name = "Label10"
        '
        'nudCijena4
        '
        Me.nudCijena4.DecimalPlaces = 2
        resources.ApplyResources(Me.nudCijena4, "nudCijena4")
        Me.nudCijena4.Maximum = New Decimal(New Integer() {1410065407, 2, 0, 0})
        Me.nudCijena4.Name = "nudCijena4"
        '
        'nudCijena3
        '
        Me.nudCijena3.DecimalPlaces = 2
        resources.ApplyResources(Me.nudCijena3, "nudCijena3")
        Me.nudCijena3.Maximum = New Decimal(New Integer() {1410065407, 2, 0, 0})
        Me.nudCijena3.Name = "nudCijena3"
        '
        'nudCijena2
        '
        Me.nudCijena2.DecimalPlaces = 2
        resources.ApplyResources(Me.nudCijena2, "nudCijena2")
        Me.nudCijena2.Maximum = New Decimal(New Integer() {1410065407, 2, 0, 0})
        Me.nudCijena2.Name = "nudCijena2"
        '
        'GroupBox4
        '
        Me.GroupBox4.BackColor = System.Drawing.Color.LightSlateGray
        Me.GroupBox4.Controls.Add(Me.dgvCjenik)
        resources.ApplyResources(Me.GroupBox4, "GroupBox4")
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.TabStop = False
        '
        'dgvCjenik
        '
        Me.dgvCjenik.AllowUserToAddRows = False
        Me.dgvCjenik.AllowUserToDeleteRows = False
        Me.dgvCjenik.AllowUserToResizeColumns = False
        Me.dgvCjenik.AllowUserToResizeRows = False
        Me.dgvCjenik.AutoGenerateColumns = False
        Me.dgvCjenik.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.dgvCjenik.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvCjenik.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Odabir, Me.Naziv, Me.DatumOd, Me.MPC1, Me.MPC2, Me.MPC3, Me.MPC4, Me.MPC5, Me.NC, Me.Rabat, Me.MT, Me.Kasa, Me.IDArtikla, Me.UserKreiranja, Me.DatumKreiranja, Me.UserAktiviranja, Me.DatumAktiviranja, Me.OtvorenaCijena})
        Me.dgvCjenik.Cursor = System.Windows.Forms.Cursors.Hand
        Me.dgvCjenik.DataSource = Me.CjenikBindingSource
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.Color.MidnightBlue
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.Color.MidnightBlue
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvCjenik.DefaultCellStyle = DataGridViewCellStyle2
        resources.ApplyResources(Me.dgvCjenik, "dgvCjenik")
        Me.dgvCjenik.GridColor = System.Drawing.Color.LightSteelBlue
        Me.dgvCjenik.MultiSelect = False
        Me.dgvCjenik.Name = "dgvCjenik"
        Me.dgvCjenik.ReadOnly = True
        Me.dgvCjenik.RowHeadersVisible = False
        DataGridViewCellStyle3.ForeColor = System.Drawing.Color.MidnightBlue
        Me.dgvCjenik.RowsDefaultCellStyle = DataGridViewCellStyle3
        Me.dgvCjenik.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.dgvCjenik.TabStop = False
        '
        'Odabir
        '
        resources.ApplyResources(Me.Odabir, "Odabir")
        Me.Odabir.Name = "Odabir"
        Me.Odabir.ReadOnly = True
        '
        'Naziv
        '
        Me.Naziv.DataPropertyName = "Naziv"
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.Naziv.DefaultCellStyle = DataGridViewCellStyle10
        resources.ApplyResources(Me.Naziv, "Naziv")
        Me.Naziv.Name = "Naziv"
        Me.Naziv.ReadOnly = True
        '
        'DatumOd
        '
        Me.DatumOd.DataPropertyName = "DatumOd"
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle4.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle4.Format = "d"
        DataGridViewCellStyle4.NullValue = Nothing
        Me.DatumOd.DefaultCellStyle = DataGridViewCellStyle4
        resources.ApplyResources(Me.DatumOd, "DatumOd")
        Me.DatumOd.Name = "DatumOd"
        Me.DatumOd.ReadOnly = True
        '
        'MPC1
        '
        Me.MPC1.DataPropertyName = "MPC1"
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle5.Format = "N2"
        DataGridViewCellStyle5.NullValue = "0"
        Me.MPC1.DefaultCellStyle = DataGridViewCellStyle5
        resources.ApplyResources(Me.MPC1, "MPC1")
        Me.MPC1.Name = "MPC1"
        Me.MPC1.ReadOnly = True
        '
        'MPC2
        '
        Me.MPC2.DataPropertyName = "MPC2"
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle6.Format = "N2"
        DataGridViewCellStyle6.NullValue = "0"
        Me.MPC2.DefaultCellStyle = DataGridViewCellStyle6
        resources.ApplyResources(Me.MPC2, "MPC2")
        Me.MPC2.Name = "MPC2"
        Me.MPC2.ReadOnly = True
        '
        'MPC3
        '
        Me.MPC3.DataPropertyName = "MPC3"
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle7.Format = "N2"
        DataGridViewCellStyle7.NullValue = "0"
        Me.MPC3.DefaultCellStyle = DataGridViewCellStyle7
        resources.ApplyResources(Me.MPC3, "MPC3")
        Me.MPC3.Name = "MPC3"
        Me.MPC3.ReadOnly = True
        '
        'MPC4
        '
        Me.MPC4.DataPropertyName = "MPC4"
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle8.Format = "N2"
        DataGridViewCellStyle8.NullValue = "0"
        Me.MPC4.DefaultCellStyle = DataGridViewCellStyle8
        resources.ApplyResources(Me.MPC4, "MPC4")
        Me.MPC4.Name = "MPC4"
        Me.MPC4.ReadOnly = True
        '
        'MPC5
        '
        Me.MPC5.DataPropertyName = "MPC5"
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle9.Format = "N2"
        DataGridViewCellStyle9.NullValue = "0"
        Me.MPC5.DefaultCellStyle = DataGridViewCellStyle9
        resources.ApplyResources(Me.MPC5, "MPC5")
        Me.MPC5.Name = "MPC5"
        Me.MPC5.ReadOnly = True
        '
        'NC
        '
        Me.NC.DataPropertyName = "NC"
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle11.Format = "N2"
        DataGridViewCellStyle11.NullValue = "0"
        Me.NC.DefaultCellStyle = DataGridViewCellStyle11
        resources.ApplyResources(Me.NC, "NC")
        Me.NC.Name = "NC"
        Me.NC.ReadOnly = True
        '
        'Rabat
        '
        Me.Rabat.DataPropertyName = "Rabat"
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle12.Format = "N2"
        DataGridViewCellStyle12.NullValue = "0"
        Me.Rabat.DefaultCellStyle = DataGridViewCellStyle12
        resources.ApplyResources(Me.Rabat, "Rabat")
        Me.Rabat.Name = "Rabat"
        Me.Rabat.ReadOnly = True
        '
        'MT
        '
        Me.MT.DataPropertyName = "MT"
        resources.ApplyResources(Me.MT, "MT")
        Me.MT.Name = "MT"
        Me.MT.ReadOnly = True
        '
        'Kasa
        '
        Me.Kasa.DataPropertyName = "Kasa"
        resources.ApplyResources(Me.Kasa, "Kasa")
        Me.Kasa.Name = "Kasa"
        Me.Kasa.ReadOnly = True
        '
        'IDArtikla
        '
        Me.IDArtikla.DataPropertyName = "IDArtikla"
        resources.ApplyResources(Me.IDArtikla, "IDArtikla")
        Me.IDArtikla.Name = "IDArtikla"
        Me.IDArtikla.ReadOnly = True
        '
        'UserKreiranja
        '
        Me.UserKreiranja.DataPropertyName = "UserKreiranja"
        resources.ApplyResources(Me.UserKreiranja, "UserKreiranja")
        Me.UserKreiranja.Name = "UserKreiranja"
        Me.UserKreiranja.ReadOnly = True
        '
        'DatumKreiranja
        '
        Me.DatumKreiranja.DataPropertyName = "DatumKreiranja"
        resources.ApplyResources(Me.DatumKreiranja, "DatumKreiranja")
        Me.DatumKreiranja.Name = "DatumKreiranja"
        Me.DatumKreiranja.ReadOnly = True
        '
        'UserAktiviranja
        '
        Me.UserAktiviranja.DataPropertyName = "UserAktiviranja"
        resources.ApplyResources(Me.UserAktiviranja, "UserAktiviranja")
        Me.UserAktiviranja.Name = "UserAktiviranja"
        Me.UserAktiviranja.ReadOnly = True
        '
        'DatumAktiviranja
        '
        Me.DatumAktiviranja.DataPropertyName = "DatumAktiviranja"
        resources.ApplyResources(Me.DatumAktiviranja, "DatumAktiviranja")
        Me.DatumAktiviranja.Name = "DatumAktiviranja"
        Me.DatumAktiviranja.ReadOnly = True
        '
        'OtvorenaCijena
        '
        Me.OtvorenaCijena.DataPropertyName = "OtvorenaCijena"
        resources.ApplyResources(Me.OtvorenaCijena, "OtvorenaCijena")
        Me.OtvorenaCijena.Name = "OtvorenaCijena"
        Me.OtvorenaCijena.ReadOnly = True
        '
        'CjenikBindingSource
        '
        Me.CjenikBindingSource.DataMember = "Cjenik"
        Me.CjenikBindingSource.DataSource = Me.RenveRiaDataSet
        '
        'RenveRiaDataSet
        '
        Me.RenveRiaDataSet.DataSetName = "RenveRiaDataSet"
        Me.RenveRiaDataSet.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'btn_vidljivost
        '
        resources.ApplyResources(Me.btn_vidljivost, "btn_vidljivost")
        Me.btn_vidljivost.Name = "btn_vidljivost"
        Me.btn_vidljivost.UseVisualStyleBackColor = True
        '
        'frmCjenikUgo
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightSlateGray
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.gbArtikli)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.Name = "frmCjenikUgo"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.nudGridIndex, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.gbArtikli.ResumeLayout(False)
        Me.gbArtikli.PerformLayout()
        CType(Me.nudVrsta, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudIDArtikla, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudCijena1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudCijena5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudCijena4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudCijena3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudCijena2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox4.ResumeLayout(False)
        CType(Me.dgvCjenik, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CjenikBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RenveRiaDataSet, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
