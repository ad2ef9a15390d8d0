Partial Class frmPrimkaTrg
    Inherits DevExpress.XtraEditors.XtraForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle19 As System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle16 As System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle17 As System.Windows.Forms.DataGridViewCellStyle
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPrimkaTrg))
        DataGridViewCellStyle19 = New System.Windows.Forms.DataGridViewCellStyle()
        DataGridViewCellStyle2 = New System.Windows.Forms.DataGridViewCellStyle()
        DataGridViewCellStyle1 = New System.Windows.Forms.DataGridViewCellStyle()
        DataGridViewCellStyle3 = New System.Windows.Forms.DataGridViewCellStyle()
        DataGridViewCellStyle4 = New System.Windows.Forms.DataGridViewCellStyle()
        DataGridViewCellStyle5 = New System.Windows.Forms.DataGridViewCellStyle()
        DataGridViewCellStyle6 = New System.Windows.Forms.DataGridViewCellStyle()
        DataGridViewCellStyle7 = New System.Windows.Forms.DataGridViewCellStyle()
        DataGridViewCellStyle8 = New System.Windows.Forms.DataGridViewCellStyle()
        DataGridViewCellStyle9 = New System.Windows.Forms.DataGridViewCellStyle()
        DataGridViewCellStyle10 = New System.Windows.Forms.DataGridViewCellStyle()
        DataGridViewCellStyle11 = New System.Windows.Forms.DataGridViewCellStyle()
        DataGridViewCellStyle12 = New System.Windows.Forms.DataGridViewCellStyle()
        DataGridViewCellStyle13 = New System.Windows.Forms.DataGridViewCellStyle()
        DataGridViewCellStyle14 = New System.Windows.Forms.DataGridViewCellStyle()
        DataGridViewCellStyle15 = New System.Windows.Forms.DataGridViewCellStyle()
        DataGridViewCellStyle16 = New System.Windows.Forms.DataGridViewCellStyle()
        DataGridViewCellStyle17 = New System.Windows.Forms.DataGridViewCellStyle()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.nudBruttoIznosDokumenta = New System.Windows.Forms.NumericUpDown()
        Me.dtpDatumZaklj = New System.Windows.Forms.DateTimePicker()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.chkKonsignacija = New System.Windows.Forms.CheckBox()
        Me.nudGridIndex = New System.Windows.Forms.NumericUpDown()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.lblStatusDok = New System.Windows.Forms.Label()
        Me.txtDokument = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.nudIDArtikla = New System.Windows.Forms.NumericUpDown()
        Me.nudIDPrimke = New System.Windows.Forms.NumericUpDown()
        Me.btnUpdateGlave = New System.Windows.Forms.Button()
        Me.cboDobavljac = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.dtpDatum = New System.Windows.Forms.DateTimePicker()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.nudGodina = New System.Windows.Forms.NumericUpDown()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.nudBroj = New System.Windows.Forms.NumericUpDown()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cboMT = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.btn_ambalaza = New System.Windows.Forms.Button()
        Me.btnUlazniPDV = New System.Windows.Forms.Button()
        Me.btnNoviUnos = New System.Windows.Forms.Button()
        Me.btnOtkljucaj = New System.Windows.Forms.Button()
        Me.btnDeklaracije = New System.Windows.Forms.Button()
        Me.btnUcitaj = New System.Windows.Forms.Button()
        Me.btnZakljuci = New System.Windows.Forms.Button()
        Me.btnBriši = New System.Windows.Forms.Button()
        Me.btnSpremi = New System.Windows.Forms.Button()
        Me.btnIspis = New System.Windows.Forms.Button()
        Me.btnOdustani = New System.Windows.Forms.Button()
        Me.gbPrimkeStavke = New System.Windows.Forms.GroupBox()
        Me.pnlUdio = New System.Windows.Forms.Panel()
        Me.nudUdioJMJ = New System.Windows.Forms.NumericUpDown()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.nudUnesenaKolicina = New System.Windows.Forms.NumericUpDown()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.lblZaliha = New System.Windows.Forms.Label()
        Me.lblZalihaTXT = New System.Windows.Forms.Label()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.dgvPrimke = New System.Windows.Forms.DataGridView()
        Me.IDGlave = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.BrStavke = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.EAN = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.IDArtikla = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Naziv = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Kolicina = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.NC = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FakturnaCijena = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Rabat = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.RabatIznos = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Marza = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.MarzaIznos = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PDVID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PDVStopa = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PDVIznos = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ambalaza = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.MPC = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Iznos = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PrimkeGridBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.RenveRiaDataSet = New SmartOffice.RenveRiaDataSet()
        Me.nudKolicina = New System.Windows.Forms.NumericUpDown()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.nudRB = New System.Windows.Forms.NumericUpDown()
        Me.lblNazivArtikla = New System.Windows.Forms.Label()
        Me.txtEAN = New System.Windows.Forms.TextBox()
        Me.gbKalkulacija = New System.Windows.Forms.GroupBox()
        Me.nudRabatKN = New System.Windows.Forms.NumericUpDown()
        Me.nudRabatP = New System.Windows.Forms.NumericUpDown()
        Me.nudFakturna = New System.Windows.Forms.NumericUpDown()
        Me.chkKalkulacijaOK = New System.Windows.Forms.CheckBox()
        Me.nudPDVID = New System.Windows.Forms.NumericUpDown()
        Me.dtpDatumKalk = New System.Windows.Forms.DateTimePicker()
        Me.nudMPC = New System.Windows.Forms.NumericUpDown()
        Me.nudAmbalaza = New System.Windows.Forms.NumericUpDown()
        Me.nudPDV = New System.Windows.Forms.NumericUpDown()
        Me.nudPDVP = New System.Windows.Forms.NumericUpDown()
        Me.nudMarza = New System.Windows.Forms.NumericUpDown()
        Me.nudMarzaP = New System.Windows.Forms.NumericUpDown()
        Me.nudNabava = New System.Windows.Forms.NumericUpDown()
        Me.nudBrojKalk = New System.Windows.Forms.NumericUpDown()
        Me.nudGodinaKalk = New System.Windows.Forms.NumericUpDown()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.PrimkeGridTableAdapter = New SmartOffice.RenveRiaDataSetTableAdapters.PrimkeGridTableAdapter()
        Me.TableAdapterManager = New SmartOffice.RenveRiaDataSetTableAdapters.TableAdapterManager()
        Me.GroupBox1.SuspendLayout()
        CType(Me.nudBruttoIznosDokumenta, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudGridIndex, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudIDArtikla, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudIDPrimke, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudGodina, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudBroj, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        Me.gbPrimkeStavke.SuspendLayout()
        Me.pnlUdio.SuspendLayout()
        CType(Me.nudUdioJMJ, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudUnesenaKolicina, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvPrimke, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PrimkeGridBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RenveRiaDataSet, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudKolicina, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudRB, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbKalkulacija.SuspendLayout()
        CType(Me.nudRabatKN, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudRabatP, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudFakturna, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudPDVID, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudMPC, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudAmbalaza, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudPDV, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudPDVP, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudMarza, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudMarzaP, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudNabava, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudBrojKalk, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudGodinaKalk, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox1.Controls.Add(Me.Label22)
        Me.GroupBox1.Controls.Add(Me.nudBruttoIznosDokumenta)
        Me.GroupBox1.Controls.Add(Me.dtpDatumZaklj)
        Me.GroupBox1.Controls.Add(Me.Label20)
        Me.GroupBox1.Controls.Add(Me.chkKonsignacija)
        Me.GroupBox1.Controls.Add(Me.nudGridIndex)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.lblStatusDok)
        Me.GroupBox1.Controls.Add(Me.txtDokument)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.nudIDArtikla)
        Me.GroupBox1.Controls.Add(Me.nudIDPrimke)
        Me.GroupBox1.Controls.Add(Me.btnUpdateGlave)
        Me.GroupBox1.Controls.Add(Me.cboDobavljac)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.dtpDatum)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.nudGodina)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.nudBroj)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.cboMT)
        Me.GroupBox1.Controls.Add(Me.Label1)
        resources.ApplyResources(Me.GroupBox1, "GroupBox1")
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabStop = False
        '
        'Label22
        '
        resources.ApplyResources(Me.Label22, "Label22")
        Me.Label22.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label22.Name = "Label22"
        '
        'nudBruttoIznosDokumenta
        '
        Me.nudBruttoIznosDokumenta.Cursor = System.Windows.Forms.Cursors.Hand
        Me.nudBruttoIznosDokumenta.DecimalPlaces = 2
        resources.ApplyResources(Me.nudBruttoIznosDokumenta, "nudBruttoIznosDokumenta")
        Me.nudBruttoIznosDokumenta.Maximum = New Decimal(New Integer() {-1486618625, 232830643, 0, 0})
        Me.nudBruttoIznosDokumenta.Minimum = New Decimal(New Integer() {-1486618625, 232830643, 0, -2147483648})
        Me.nudBruttoIznosDokumenta.Name = "nudBruttoIznosDokumenta"
        '
        'dtpDatumZaklj
        '
        Me.dtpDatumZaklj.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.dtpDatumZaklj, "dtpDatumZaklj")
        Me.dtpDatumZaklj.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpDatumZaklj.Name = "dtpDatumZaklj"
        '
        'Label20
        '
        resources.ApplyResources(Me.Label20, "Label20")
        Me.Label20.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label20.Name = "Label20"
        '
        'chkKonsignacija
        '
        resources.ApplyResources(Me.chkKonsignacija, "chkKonsignacija")
        Me.chkKonsignacija.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkKonsignacija.Name = "chkKonsignacija"
        Me.chkKonsignacija.UseVisualStyleBackColor = True
        '
        'nudGridIndex
        '
        resources.ApplyResources(Me.nudGridIndex, "nudGridIndex")
        Me.nudGridIndex.Maximum = New Decimal(New Integer() {-1486618625, 232830643, 0, 0})
        Me.nudGridIndex.Minimum = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.nudGridIndex.Name = "nudGridIndex"
        Me.nudGridIndex.Value = New Decimal(New Integer() {1, 0, 0, -2147483648})
        '
        'Label6
        '
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Name = "Label6"
        '
        'lblStatusDok
        '
        Me.lblStatusDok.BackColor = System.Drawing.Color.LightSteelBlue
        Me.lblStatusDok.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.lblStatusDok, "lblStatusDok")
        Me.lblStatusDok.ForeColor = System.Drawing.Color.MidnightBlue
        Me.lblStatusDok.Name = "lblStatusDok"
        '
        'txtDokument
        '
        resources.ApplyResources(Me.txtDokument, "txtDokument")
        Me.txtDokument.Name = "txtDokument"
        '
        'Label7
        '
        resources.ApplyResources(Me.Label7, "Label7")
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Name = "Label7"
        '
        'nudIDArtikla
        '
        Me.nudIDArtikla.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        resources.ApplyResources(Me.nudIDArtikla, "nudIDArtikla")
        Me.nudIDArtikla.Maximum = New Decimal(New Integer() {-1486618625, 232830643, 0, 0})
        Me.nudIDArtikla.Name = "nudIDArtikla"
        Me.nudIDArtikla.TabStop = False
        '
        'nudIDPrimke
        '
        Me.nudIDPrimke.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        resources.ApplyResources(Me.nudIDPrimke, "nudIDPrimke")
        Me.nudIDPrimke.Maximum = New Decimal(New Integer() {-1486618625, 232830643, 0, 0})
        Me.nudIDPrimke.Name = "nudIDPrimke"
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
        'cboDobavljac
        '
        Me.cboDobavljac.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cboDobavljac.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboDobavljac.BackColor = System.Drawing.Color.White
        Me.cboDobavljac.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cboDobavljac.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cboDobavljac, "cboDobavljac")
        Me.cboDobavljac.FormattingEnabled = True
        Me.cboDobavljac.Name = "cboDobavljac"
        '
        'Label5
        '
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Name = "Label5"
        '
        'dtpDatum
        '
        Me.dtpDatum.Cursor = System.Windows.Forms.Cursors.Hand
        Me.dtpDatum.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        resources.ApplyResources(Me.dtpDatum, "dtpDatum")
        Me.dtpDatum.Name = "dtpDatum"
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Name = "Label4"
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
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Name = "Label3"
        '
        'nudBroj
        '
        Me.nudBroj.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.nudBroj, "nudBroj")
        Me.nudBroj.Maximum = New Decimal(New Integer() {-1486618625, 232830643, 0, 0})
        Me.nudBroj.Name = "nudBroj"
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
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
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Name = "Label1"
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox2.Controls.Add(Me.btn_ambalaza)
        Me.GroupBox2.Controls.Add(Me.btnUlazniPDV)
        Me.GroupBox2.Controls.Add(Me.btnNoviUnos)
        Me.GroupBox2.Controls.Add(Me.btnOtkljucaj)
        Me.GroupBox2.Controls.Add(Me.btnDeklaracije)
        Me.GroupBox2.Controls.Add(Me.btnUcitaj)
        Me.GroupBox2.Controls.Add(Me.btnZakljuci)
        Me.GroupBox2.Controls.Add(Me.btnBriši)
        Me.GroupBox2.Controls.Add(Me.btnSpremi)
        Me.GroupBox2.Controls.Add(Me.btnIspis)
        Me.GroupBox2.Controls.Add(Me.btnOdustani)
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
        'btnUlazniPDV
        '
        Me.btnUlazniPDV.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnUlazniPDV.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnUlazniPDV.ForeColor = System.Drawing.Color.MidnightBlue
        Me.btnUlazniPDV.Image = My.Resources.Resources.annexed
        resources.ApplyResources(Me.btnUlazniPDV, "btnUlazniPDV")
        Me.btnUlazniPDV.Name = "btnUlazniPDV"
        Me.btnUlazniPDV.TabStop = False
        Me.btnUlazniPDV.UseVisualStyleBackColor = True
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
        'btnOtkljucaj
        '
        Me.btnOtkljucaj.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnOtkljucaj.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnOtkljucaj.ForeColor = System.Drawing.Color.MidnightBlue
        Me.btnOtkljucaj.Image = My.Resources.Resources.unlock
        resources.ApplyResources(Me.btnOtkljucaj, "btnOtkljucaj")
        Me.btnOtkljucaj.Name = "btnOtkljucaj"
        Me.btnOtkljucaj.TabStop = False
        Me.btnOtkljucaj.UseVisualStyleBackColor = True
        '
        'btnDeklaracije
        '
        Me.btnDeklaracije.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnDeklaracije.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnDeklaracije.ForeColor = System.Drawing.Color.MidnightBlue
        Me.btnDeklaracije.Image = My.Resources.Resources.cut_2_32x32
        resources.ApplyResources(Me.btnDeklaracije, "btnDeklaracije")
        Me.btnDeklaracije.Name = "btnDeklaracije"
        Me.btnDeklaracije.TabStop = False
        Me.btnDeklaracije.UseVisualStyleBackColor = True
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
        'gbPrimkeStavke
        '
        Me.gbPrimkeStavke.BackColor = System.Drawing.Color.Transparent
        Me.gbPrimkeStavke.Controls.Add(Me.pnlUdio)
        Me.gbPrimkeStavke.Controls.Add(Me.lblZaliha)
        Me.gbPrimkeStavke.Controls.Add(Me.lblZalihaTXT)
        Me.gbPrimkeStavke.Controls.Add(Me.Label28)
        Me.gbPrimkeStavke.Controls.Add(Me.dgvPrimke)
        Me.gbPrimkeStavke.Controls.Add(Me.nudKolicina)
        Me.gbPrimkeStavke.Controls.Add(Me.Label19)
        Me.gbPrimkeStavke.Controls.Add(Me.nudRB)
        Me.gbPrimkeStavke.Controls.Add(Me.lblNazivArtikla)
        Me.gbPrimkeStavke.Controls.Add(Me.txtEAN)
        resources.ApplyResources(Me.gbPrimkeStavke, "gbPrimkeStavke")
        Me.gbPrimkeStavke.Name = "gbPrimkeStavke"
        Me.gbPrimkeStavke.TabStop = False
        '
        'pnlUdio
        '
        Me.pnlUdio.Controls.Add(Me.nudUdioJMJ)
        Me.pnlUdio.Controls.Add(Me.Label23)
        Me.pnlUdio.Controls.Add(Me.nudUnesenaKolicina)
        Me.pnlUdio.Controls.Add(Me.Label21)
        resources.ApplyResources(Me.pnlUdio, "pnlUdio")
        Me.pnlUdio.Name = "pnlUdio"
        '
        'nudUdioJMJ
        '
        Me.nudUdioJMJ.Cursor = System.Windows.Forms.Cursors.Hand
        Me.nudUdioJMJ.DecimalPlaces = 3
        resources.ApplyResources(Me.nudUdioJMJ, "nudUdioJMJ")
        Me.nudUdioJMJ.Maximum = New Decimal(New Integer() {-1486618625, 232830643, 0, 0})
        Me.nudUdioJMJ.Minimum = New Decimal(New Integer() {-1486618625, 232830643, 0, -2147483648})
        Me.nudUdioJMJ.Name = "nudUdioJMJ"
        Me.nudUdioJMJ.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label23
        '
        resources.ApplyResources(Me.Label23, "Label23")
        Me.Label23.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label23.Name = "Label23"
        '
        'nudUnesenaKolicina
        '
        Me.nudUnesenaKolicina.Cursor = System.Windows.Forms.Cursors.Hand
        Me.nudUnesenaKolicina.DecimalPlaces = 3
        resources.ApplyResources(Me.nudUnesenaKolicina, "nudUnesenaKolicina")
        Me.nudUnesenaKolicina.Maximum = New Decimal(New Integer() {-1486618625, 232830643, 0, 0})
        Me.nudUnesenaKolicina.Minimum = New Decimal(New Integer() {-1486618625, 232830643, 0, -2147483648})
        Me.nudUnesenaKolicina.Name = "nudUnesenaKolicina"
        '
        'Label21
        '
        resources.ApplyResources(Me.Label21, "Label21")
        Me.Label21.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label21.Name = "Label21"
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
        'Label28
        '
        resources.ApplyResources(Me.Label28, "Label28")
        Me.Label28.BackColor = System.Drawing.Color.Transparent
        Me.Label28.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label28.Name = "Label28"
        '
        'dgvPrimke
        '
        Me.dgvPrimke.AllowUserToAddRows = False
        Me.dgvPrimke.AllowUserToDeleteRows = False
        Me.dgvPrimke.AllowUserToResizeColumns = False
        Me.dgvPrimke.AllowUserToResizeRows = False
        resources.ApplyResources(Me.dgvPrimke, "dgvPrimke")
        Me.dgvPrimke.AutoGenerateColumns = False
        Me.dgvPrimke.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.dgvPrimke.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgvPrimke.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.IDGlave, Me.BrStavke, Me.EAN, Me.IDArtikla, Me.Naziv, Me.Kolicina, Me.NC, Me.FakturnaCijena, Me.Rabat, Me.RabatIznos, Me.Marza, Me.MarzaIznos, Me.PDVID, Me.PDVStopa, Me.PDVIznos, Me.Ambalaza, Me.MPC, Me.Iznos})
        Me.dgvPrimke.Cursor = System.Windows.Forms.Cursors.Hand
        Me.dgvPrimke.DataSource = Me.PrimkeGridBindingSource
        DataGridViewCellStyle19.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopRight
        DataGridViewCellStyle19.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle19.Font = New System.Drawing.Font("Tahoma", 8.25!)
        DataGridViewCellStyle19.ForeColor = System.Drawing.Color.FromArgb(CType(CType(32, Byte), Integer), CType(CType(31, Byte), Integer), CType(CType(53, Byte), Integer))
        DataGridViewCellStyle19.SelectionBackColor = System.Drawing.Color.MidnightBlue
        DataGridViewCellStyle19.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle19.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvPrimke.DefaultCellStyle = DataGridViewCellStyle19
        Me.dgvPrimke.GridColor = System.Drawing.Color.LightSteelBlue
        Me.dgvPrimke.MultiSelect = False
        Me.dgvPrimke.Name = "dgvPrimke"
        Me.dgvPrimke.ReadOnly = True
        Me.dgvPrimke.RowHeadersVisible = False
        Me.dgvPrimke.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        DataGridViewCellStyle2.ForeColor = System.Drawing.Color.MidnightBlue
        Me.dgvPrimke.RowsDefaultCellStyle = DataGridViewCellStyle2
        Me.dgvPrimke.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvPrimke.TabStop = False
        '
        'IDGlave
        '
        Me.IDGlave.DataPropertyName = "IDGlave"
        resources.ApplyResources(Me.IDGlave, "IDGlave")
        Me.IDGlave.Name = "IDGlave"
        Me.IDGlave.ReadOnly = True
        '
        'BrStavke
        '
        Me.BrStavke.DataPropertyName = "BrStavke"
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle1.Format = "0"
        DataGridViewCellStyle1.NullValue = "0"
        Me.BrStavke.DefaultCellStyle = DataGridViewCellStyle1
        resources.ApplyResources(Me.BrStavke, "BrStavke")
        Me.BrStavke.Name = "BrStavke"
        Me.BrStavke.ReadOnly = True
        '
        'EAN
        '
        Me.EAN.DataPropertyName = "EAN"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.EAN.DefaultCellStyle = DataGridViewCellStyle3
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
        'Naziv
        '
        Me.Naziv.DataPropertyName = "Naziv"
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.Naziv.DefaultCellStyle = DataGridViewCellStyle4
        resources.ApplyResources(Me.Naziv, "Naziv")
        Me.Naziv.Name = "Naziv"
        Me.Naziv.ReadOnly = True
        '
        'Kolicina
        '
        Me.Kolicina.DataPropertyName = "Kolicina"
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle5.Format = "N3"
        DataGridViewCellStyle5.NullValue = "0"
        Me.Kolicina.DefaultCellStyle = DataGridViewCellStyle5
        resources.ApplyResources(Me.Kolicina, "Kolicina")
        Me.Kolicina.Name = "Kolicina"
        Me.Kolicina.ReadOnly = True
        '
        'NC
        '
        Me.NC.DataPropertyName = "NC"
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle6.Format = "N2"
        DataGridViewCellStyle6.NullValue = "0"
        Me.NC.DefaultCellStyle = DataGridViewCellStyle6
        resources.ApplyResources(Me.NC, "NC")
        Me.NC.Name = "NC"
        Me.NC.ReadOnly = True
        '
        'FakturnaCijena
        '
        Me.FakturnaCijena.DataPropertyName = "FakturnaCijena"
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle7.Format = "N2"
        DataGridViewCellStyle7.NullValue = "0"
        Me.FakturnaCijena.DefaultCellStyle = DataGridViewCellStyle7
        resources.ApplyResources(Me.FakturnaCijena, "FakturnaCijena")
        Me.FakturnaCijena.Name = "FakturnaCijena"
        Me.FakturnaCijena.ReadOnly = True
        '
        'Rabat
        '
        Me.Rabat.DataPropertyName = "Rabat"
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle8.Format = "N2"
        DataGridViewCellStyle8.NullValue = "0"
        Me.Rabat.DefaultCellStyle = DataGridViewCellStyle8
        resources.ApplyResources(Me.Rabat, "Rabat")
        Me.Rabat.Name = "Rabat"
        Me.Rabat.ReadOnly = True
        '
        'RabatIznos
        '
        Me.RabatIznos.DataPropertyName = "RabatIznos"
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle9.Format = "N2"
        DataGridViewCellStyle9.NullValue = "0"
        Me.RabatIznos.DefaultCellStyle = DataGridViewCellStyle9
        resources.ApplyResources(Me.RabatIznos, "RabatIznos")
        Me.RabatIznos.Name = "RabatIznos"
        Me.RabatIznos.ReadOnly = True
        '
        'Marza
        '
        Me.Marza.DataPropertyName = "Marza"
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle10.Format = "N2"
        DataGridViewCellStyle10.NullValue = "0"
        Me.Marza.DefaultCellStyle = DataGridViewCellStyle10
        resources.ApplyResources(Me.Marza, "Marza")
        Me.Marza.Name = "Marza"
        Me.Marza.ReadOnly = True
        '
        'MarzaIznos
        '
        Me.MarzaIznos.DataPropertyName = "MarzaIznos"
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle11.Format = "N2"
        DataGridViewCellStyle11.NullValue = "0"
        Me.MarzaIznos.DefaultCellStyle = DataGridViewCellStyle11
        resources.ApplyResources(Me.MarzaIznos, "MarzaIznos")
        Me.MarzaIznos.Name = "MarzaIznos"
        Me.MarzaIznos.ReadOnly = True
        '
        'PDVID
        '
        Me.PDVID.DataPropertyName = "PDVID"
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle12.Format = "0"
        DataGridViewCellStyle12.NullValue = "0"
        Me.PDVID.DefaultCellStyle = DataGridViewCellStyle12
        resources.ApplyResources(Me.PDVID, "PDVID")
        Me.PDVID.Name = "PDVID"
        Me.PDVID.ReadOnly = True
        '
        'PDVStopa
        '
        Me.PDVStopa.DataPropertyName = "PDVStopa"
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle13.Format = "N2"
        DataGridViewCellStyle13.NullValue = "0"
        Me.PDVStopa.DefaultCellStyle = DataGridViewCellStyle13
        resources.ApplyResources(Me.PDVStopa, "PDVStopa")
        Me.PDVStopa.Name = "PDVStopa"
        Me.PDVStopa.ReadOnly = True
        '
        'PDVIznos
        '
        Me.PDVIznos.DataPropertyName = "PDVIznos"
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle14.Format = "N2"
        DataGridViewCellStyle14.NullValue = "0"
        Me.PDVIznos.DefaultCellStyle = DataGridViewCellStyle14
        resources.ApplyResources(Me.PDVIznos, "PDVIznos")
        Me.PDVIznos.Name = "PDVIznos"
        Me.PDVIznos.ReadOnly = True
        '
        'Ambalaza
        '
        Me.Ambalaza.DataPropertyName = "Ambalaza"
        DataGridViewCellStyle15.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle15.Format = "N2"
        DataGridViewCellStyle15.NullValue = "0"
        Me.Ambalaza.DefaultCellStyle = DataGridViewCellStyle15
        resources.ApplyResources(Me.Ambalaza, "Ambalaza")
        Me.Ambalaza.Name = "Ambalaza"
        Me.Ambalaza.ReadOnly = True
        '
        'MPC
        '
        Me.MPC.DataPropertyName = "MPC"
        DataGridViewCellStyle16.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle16.Format = "N2"
        DataGridViewCellStyle16.NullValue = "0"
        Me.MPC.DefaultCellStyle = DataGridViewCellStyle16
        resources.ApplyResources(Me.MPC, "MPC")
        Me.MPC.Name = "MPC"
        Me.MPC.ReadOnly = True
        '
        'Iznos
        '
        Me.Iznos.DataPropertyName = "Iznos"
        DataGridViewCellStyle17.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle17.Format = "N2"
        DataGridViewCellStyle17.NullValue = "0"
        Me.Iznos.DefaultCellStyle = DataGridViewCellStyle17
        resources.ApplyResources(Me.Iznos, "Iznos")
        Me.Iznos.Name = "Iznos"
        Me.Iznos.ReadOnly = True
        '
        'PrimkeGridBindingSource
        '
        Me.PrimkeGridBindingSource.DataMember = "PrimkeGrid"
        Me.PrimkeGridBindingSource.DataSource = Me.RenveRiaDataSet
        '
        'RenveRiaDataSet
        '
        Me.RenveRiaDataSet.DataSetName = "RenveRiaDataSet"
        Me.RenveRiaDataSet.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'nudKolicina
        '
        resources.ApplyResources(Me.nudKolicina, "nudKolicina")
        Me.nudKolicina.Cursor = System.Windows.Forms.Cursors.Hand
        Me.nudKolicina.DecimalPlaces = 3
        Me.nudKolicina.Maximum = New Decimal(New Integer() {1410065407, 2, 0, 0})
        Me.nudKolicina.Minimum = New Decimal(New Integer() {1410065407, 2, 0, -2147483648})
        Me.nudKolicina.Name = "nudKolicina"
        '
        'Label19
        '
        resources.ApplyResources(Me.Label19, "Label19")
        Me.Label19.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label19.Name = "Label19"
        '
        'nudRB
        '
        resources.ApplyResources(Me.nudRB, "nudRB")
        Me.nudRB.Maximum = New Decimal(New Integer() {999999, 0, 0, 0})
        Me.nudRB.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudRB.Name = "nudRB"
        Me.nudRB.TabStop = False
        Me.nudRB.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'lblNazivArtikla
        '
        Me.lblNazivArtikla.BackColor = System.Drawing.Color.LightSteelBlue
        Me.lblNazivArtikla.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.lblNazivArtikla, "lblNazivArtikla")
        Me.lblNazivArtikla.ForeColor = System.Drawing.Color.Red
        Me.lblNazivArtikla.Name = "lblNazivArtikla"
        '
        'txtEAN
        '
        resources.ApplyResources(Me.txtEAN, "txtEAN")
        Me.txtEAN.Name = "txtEAN"
        '
        'gbKalkulacija
        '
        Me.gbKalkulacija.BackColor = System.Drawing.Color.Transparent
        Me.gbKalkulacija.Controls.Add(Me.nudRabatKN)
        Me.gbKalkulacija.Controls.Add(Me.nudRabatP)
        Me.gbKalkulacija.Controls.Add(Me.nudFakturna)
        Me.gbKalkulacija.Controls.Add(Me.chkKalkulacijaOK)
        Me.gbKalkulacija.Controls.Add(Me.nudPDVID)
        Me.gbKalkulacija.Controls.Add(Me.dtpDatumKalk)
        Me.gbKalkulacija.Controls.Add(Me.nudMPC)
        Me.gbKalkulacija.Controls.Add(Me.nudAmbalaza)
        Me.gbKalkulacija.Controls.Add(Me.nudPDV)
        Me.gbKalkulacija.Controls.Add(Me.nudPDVP)
        Me.gbKalkulacija.Controls.Add(Me.nudMarza)
        Me.gbKalkulacija.Controls.Add(Me.nudMarzaP)
        Me.gbKalkulacija.Controls.Add(Me.nudNabava)
        Me.gbKalkulacija.Controls.Add(Me.nudBrojKalk)
        Me.gbKalkulacija.Controls.Add(Me.nudGodinaKalk)
        Me.gbKalkulacija.Controls.Add(Me.Label18)
        Me.gbKalkulacija.Controls.Add(Me.Label17)
        Me.gbKalkulacija.Controls.Add(Me.Label16)
        Me.gbKalkulacija.Controls.Add(Me.Label15)
        Me.gbKalkulacija.Controls.Add(Me.Label14)
        Me.gbKalkulacija.Controls.Add(Me.Label13)
        Me.gbKalkulacija.Controls.Add(Me.Label12)
        Me.gbKalkulacija.Controls.Add(Me.Label11)
        Me.gbKalkulacija.Controls.Add(Me.Label10)
        Me.gbKalkulacija.Controls.Add(Me.Label9)
        Me.gbKalkulacija.Controls.Add(Me.Label8)
        resources.ApplyResources(Me.gbKalkulacija, "gbKalkulacija")
        Me.gbKalkulacija.Name = "gbKalkulacija"
        Me.gbKalkulacija.TabStop = False
        '
        'nudRabatKN
        '
        Me.nudRabatKN.DecimalPlaces = 5
        resources.ApplyResources(Me.nudRabatKN, "nudRabatKN")
        Me.nudRabatKN.Maximum = New Decimal(New Integer() {1410065407, 2, 0, 0})
        Me.nudRabatKN.Minimum = New Decimal(New Integer() {1410065407, 2, 0, -2147483648})
        Me.nudRabatKN.Name = "nudRabatKN"
        '
        'nudRabatP
        '
        Me.nudRabatP.DecimalPlaces = 5
        resources.ApplyResources(Me.nudRabatP, "nudRabatP")
        Me.nudRabatP.Maximum = New Decimal(New Integer() {1410065407, 2, 0, 0})
        Me.nudRabatP.Minimum = New Decimal(New Integer() {1410065407, 2, 0, -2147483648})
        Me.nudRabatP.Name = "nudRabatP"
        '
        'nudFakturna
        '
        Me.nudFakturna.DecimalPlaces = 5
        resources.ApplyResources(Me.nudFakturna, "nudFakturna")
        Me.nudFakturna.Maximum = New Decimal(New Integer() {1410065407, 2, 0, 0})
        Me.nudFakturna.Minimum = New Decimal(New Integer() {1410065407, 2, 0, -2147483648})
        Me.nudFakturna.Name = "nudFakturna"
        '
        'chkKalkulacijaOK
        '
        resources.ApplyResources(Me.chkKalkulacijaOK, "chkKalkulacijaOK")
        Me.chkKalkulacijaOK.Cursor = System.Windows.Forms.Cursors.Hand
        Me.chkKalkulacijaOK.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkKalkulacijaOK.Name = "chkKalkulacijaOK"
        Me.chkKalkulacijaOK.UseVisualStyleBackColor = True
        '
        'nudPDVID
        '
        resources.ApplyResources(Me.nudPDVID, "nudPDVID")
        Me.nudPDVID.Maximum = New Decimal(New Integer() {99999999, 0, 0, 0})
        Me.nudPDVID.Name = "nudPDVID"
        '
        'dtpDatumKalk
        '
        Me.dtpDatumKalk.Cursor = System.Windows.Forms.Cursors.Hand
        Me.dtpDatumKalk.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        resources.ApplyResources(Me.dtpDatumKalk, "dtpDatumKalk")
        Me.dtpDatumKalk.Name = "dtpDatumKalk"
        Me.dtpDatumKalk.Value = New Date(2008, 12, 1, 0, 0, 0, 0)
        '
        'nudMPC
        '
        Me.nudMPC.DecimalPlaces = 2
        resources.ApplyResources(Me.nudMPC, "nudMPC")
        Me.nudMPC.Maximum = New Decimal(New Integer() {1410065407, 2, 0, 0})
        Me.nudMPC.Minimum = New Decimal(New Integer() {1410065407, 2, 0, -2147483648})
        Me.nudMPC.Name = "nudMPC"
        '
        'nudAmbalaza
        '
        Me.nudAmbalaza.DecimalPlaces = 2
        resources.ApplyResources(Me.nudAmbalaza, "nudAmbalaza")
        Me.nudAmbalaza.Maximum = New Decimal(New Integer() {1410065407, 2, 0, 0})
        Me.nudAmbalaza.Minimum = New Decimal(New Integer() {1410065407, 2, 0, -2147483648})
        Me.nudAmbalaza.Name = "nudAmbalaza"
        '
        'nudPDV
        '
        Me.nudPDV.DecimalPlaces = 2
        resources.ApplyResources(Me.nudPDV, "nudPDV")
        Me.nudPDV.Maximum = New Decimal(New Integer() {1410065407, 2, 0, 0})
        Me.nudPDV.Minimum = New Decimal(New Integer() {1410065407, 2, 0, -2147483648})
        Me.nudPDV.Name = "nudPDV"
        '
        'nudPDVP
        '
        Me.nudPDVP.DecimalPlaces = 2
        resources.ApplyResources(Me.nudPDVP, "nudPDVP")
        Me.nudPDVP.Maximum = New Decimal(New Integer() {1410065407, 2, 0, 0})
        Me.nudPDVP.Minimum = New Decimal(New Integer() {1410065407, 2, 0, -2147483648})
        Me.nudPDVP.Name = "nudPDVP"
        '
        'nudMarza
        '
        Me.nudMarza.DecimalPlaces = 5
        resources.ApplyResources(Me.nudMarza, "nudMarza")
        Me.nudMarza.Maximum = New Decimal(New Integer() {1410065407, 2, 0, 0})
        Me.nudMarza.Minimum = New Decimal(New Integer() {1410065407, 2, 0, -2147483648})
        Me.nudMarza.Name = "nudMarza"
        '
        'nudMarzaP
        '
        Me.nudMarzaP.DecimalPlaces = 5
        resources.ApplyResources(Me.nudMarzaP, "nudMarzaP")
        Me.nudMarzaP.Maximum = New Decimal(New Integer() {1410065407, 2, 0, 0})
        Me.nudMarzaP.Minimum = New Decimal(New Integer() {1410065407, 2, 0, -2147483648})
        Me.nudMarzaP.Name = "nudMarzaP"
        '
        'nudNabava
        '
        Me.nudNabava.DecimalPlaces = 5
        resources.ApplyResources(Me.nudNabava, "nudNabava")
        Me.nudNabava.Maximum = New Decimal(New Integer() {1410065407, 2, 0, 0})
        Me.nudNabava.Minimum = New Decimal(New Integer() {1410065407, 2, 0, -2147483648})
        Me.nudNabava.Name = "nudNabava"
        '
        'nudBrojKalk
        '
        resources.ApplyResources(Me.nudBrojKalk, "nudBrojKalk")
        Me.nudBrojKalk.Maximum = New Decimal(New Integer() {-1486618625, 232830643, 0, 0})
        Me.nudBrojKalk.Name = "nudBrojKalk"
        '
        'nudGodinaKalk
        '
        resources.ApplyResources(Me.nudGodinaKalk, "nudGodinaKalk")
        Me.nudGodinaKalk.Maximum = New Decimal(New Integer() {9999, 0, 0, 0})
        Me.nudGodinaKalk.Minimum = New Decimal(New Integer() {2007, 0, 0, 0})
        Me.nudGodinaKalk.Name = "nudGodinaKalk"
        Me.nudGodinaKalk.Value = New Decimal(New Integer() {2007, 0, 0, 0})
        '
        'Label18
        '
        resources.ApplyResources(Me.Label18, "Label18")
        Me.Label18.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label18.Name = "Label18"
        '
        'Label17
        '
        resources.ApplyResources(Me.Label17, "Label17")
        Me.Label17.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label17.Name = "Label17"
        '
        'Label16
        '
        resources.ApplyResources(Me.Label16, "Label16")
        Me.Label16.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label16.Name = "Label16"
        '
        'Label15
        '
        resources.ApplyResources(Me.Label15, "Label15")
        Me.Label15.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label15.Name = "Label15"
        '
        'Label14
        '
        resources.ApplyResources(Me.Label14, "Label14")
        Me.Label14.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label14.Name = "Label14"
        '
        'Label13
        '
        resources.ApplyResources(Me.Label13, "Label13")
        Me.Label13.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label13.Name = "Label13"
        '
        'Label12
        '
        resources.ApplyResources(Me.Label12, "Label12")
        Me.Label12.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label12.Name = "Label12"
        '
        'Label11
        '
        resources.ApplyResources(Me.Label11, "Label11")
        Me.Label11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label11.Name = "Label11"
        '
        'Label10
        '
        resources.ApplyResources(Me.Label10, "Label10")
        Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label10.Name = "Label10"
        '
        'Label9
        '
        resources.ApplyResources(Me.Label9, "Label9")
        Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label9.Name = "Label9"
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label8, "Label8")
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Name = "Label8"
        '
        'PrimkeGridTableAdapter
        '
        Me.PrimkeGridTableAdapter.ClearBeforeFill = True
        '
        'TableAdapterManager
        '
        Me.TableAdapterManager.BackupDataSetBeforeUpdate = False
        Me.TableAdapterManager.Connection = Nothing
        Me.TableAdapterManager.UpdateOrder = SmartOffice.RenveRiaDataSetTableAdapters.TableAdapterManager.UpdateOrderOption.InsertUpdateDelete
        '
        'frmPrimkaTrg
        '
        Me.Appearance.ForeColor = CType(resources.GetObject("frmPrimkaTrg.Appearance.ForeColor"), System.Drawing.Color)
        Me.Appearance.Options.UseForeColor = True
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.gbKalkulacija)
        Me.Controls.Add(Me.gbPrimkeStavke)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.Name = "frmPrimkaTrg"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.nudBruttoIznosDokumenta, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudGridIndex, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudIDArtikla, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudIDPrimke, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudGodina, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudBroj, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.gbPrimkeStavke.ResumeLayout(False)
        Me.gbPrimkeStavke.PerformLayout()
        Me.pnlUdio.ResumeLayout(False)
        Me.pnlUdio.PerformLayout()
        CType(Me.nudUdioJMJ, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudUnesenaKolicina, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvPrimke, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PrimkeGridBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RenveRiaDataSet, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudKolicina, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudRB, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbKalkulacija.ResumeLayout(False)
        Me.gbKalkulacija.PerformLayout()
        CType(Me.nudRabatKN, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudRabatP, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudFakturna, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudPDVID, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudMPC, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudAmbalaza, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudPDV, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudPDVP, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudMarza, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudMarzaP, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudNabava, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudBrojKalk, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudGodinaKalk, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
