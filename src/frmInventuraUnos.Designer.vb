<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmInventuraUnos
    Inherits DevExpress.XtraEditors.XtraForm

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmInventuraUnos))
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.chkPrikaziNulu = New System.Windows.Forms.CheckBox()
        Me.nudGridIndex = New System.Windows.Forms.NumericUpDown()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.cboPriprema = New System.Windows.Forms.ComboBox()
        Me.lblStatusDok = New System.Windows.Forms.Label()
        Me.txtNapomena = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.dtpDatum = New System.Windows.Forms.DateTimePicker()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.nudGodina = New System.Windows.Forms.NumericUpDown()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.nudBroj = New System.Windows.Forms.NumericUpDown()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cboMT = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.btnIspraviKolicinuPrije = New System.Windows.Forms.Button()
        Me.btnOtkljucaj = New System.Windows.Forms.Button()
        Me.btnUčitajSKasa = New System.Windows.Forms.Button()
        Me.btnUcitaj = New System.Windows.Forms.Button()
        Me.btnZakljuci = New System.Windows.Forms.Button()
        Me.btnBriši = New System.Windows.Forms.Button()
        Me.btnSpremi = New System.Windows.Forms.Button()
        Me.btnIspis = New System.Windows.Forms.Button()
        Me.btnOdustani = New System.Windows.Forms.Button()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.lblNazivPLU = New System.Windows.Forms.Label()
        Me.pbAzuriranje = New System.Windows.Forms.ProgressBar()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.nudIDArtikla = New System.Windows.Forms.NumericUpDown()
        Me.nudMPC = New System.Windows.Forms.NumericUpDown()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.nudKolicina = New System.Windows.Forms.NumericUpDown()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.lblNazivArtikla = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtEAN = New System.Windows.Forms.TextBox()
        Me.nudRB = New System.Windows.Forms.NumericUpDown()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.dgvUnosInv = New System.Windows.Forms.DataGridView()
        Me.BrStavke = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.EAN = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Naziv = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.IDArtikla = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.KolicinaPrije = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.KolicinaPoslije = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PDVStopa = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PDVIznos = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ambalaza = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.MPC = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Iznos = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.InventuraBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.RenveRiaDataSet = New SmartOffice.RenveRiaDataSet()
        Me.InventuraTableAdapter = New SmartOffice.RenveRiaDataSetTableAdapters.InventuraTableAdapter()
        Me.GroupBox1.SuspendLayout()
        CType(Me.nudGridIndex, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        CType(Me.nudGodina, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudBroj, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        CType(Me.nudIDArtikla, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudMPC, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudKolicina, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudRB, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox5.SuspendLayout()
        CType(Me.dgvUnosInv, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.InventuraBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RenveRiaDataSet, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox1.Controls.Add(Me.chkPrikaziNulu)
        Me.GroupBox1.Controls.Add(Me.nudGridIndex)
        Me.GroupBox1.Controls.Add(Me.GroupBox2)
        Me.GroupBox1.Controls.Add(Me.lblStatusDok)
        Me.GroupBox1.Controls.Add(Me.txtNapomena)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.dtpDatum)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.nudGodina)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.nudBroj)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.cboMT)
        Me.GroupBox1.Controls.Add(Me.Label1)
        resources.ApplyResources(Me.GroupBox1, "GroupBox1")
        Me.GroupBox1.ForeColor = System.Drawing.Color.White
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabStop = False
        '
        'chkPrikaziNulu
        '
        resources.ApplyResources(Me.chkPrikaziNulu, "chkPrikaziNulu")
        Me.chkPrikaziNulu.BackColor = System.Drawing.Color.LightSlateGray
        Me.chkPrikaziNulu.Cursor = System.Windows.Forms.Cursors.Hand
        Me.chkPrikaziNulu.ForeColor = System.Drawing.Color.White
        Me.chkPrikaziNulu.Name = "chkPrikaziNulu"
        Me.chkPrikaziNulu.TabStop = False
        Me.chkPrikaziNulu.UseVisualStyleBackColor = False
        '
        'nudGridIndex
        '
        resources.ApplyResources(Me.nudGridIndex, "nudGridIndex")
        Me.nudGridIndex.Maximum = New Decimal(New Integer() {-1486618625, 232830643, 0, 0})
        Me.nudGridIndex.Minimum = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.nudGridIndex.Name = "nudGridIndex"
        Me.nudGridIndex.Value = New Decimal(New Integer() {1, 0, 0, -2147483648})
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.cboPriprema)
        Me.GroupBox2.ForeColor = System.Drawing.SystemColors.ControlText
        resources.ApplyResources(Me.GroupBox2, "GroupBox2")
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.TabStop = False
        '
        'cboPriprema
        '
        Me.cboPriprema.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cboPriprema.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboPriprema.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cboPriprema.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cboPriprema, "cboPriprema")
        Me.cboPriprema.FormattingEnabled = True
        Me.cboPriprema.Name = "cboPriprema"
        '
        'lblStatusDok
        '
        Me.lblStatusDok.AutoEllipsis = True
        Me.lblStatusDok.BackColor = System.Drawing.Color.LightSteelBlue
        resources.ApplyResources(Me.lblStatusDok, "lblStatusDok")
        Me.lblStatusDok.ForeColor = System.Drawing.Color.MidnightBlue
        Me.lblStatusDok.Name = "lblStatusDok"
        '
        'txtNapomena
        '
        resources.ApplyResources(Me.txtNapomena, "txtNapomena")
        Me.txtNapomena.Name = "txtNapomena"
        '
        'Label7
        '
        resources.ApplyResources(Me.Label7, "Label7")
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Name = "Label7"
        '
        'dtpDatum
        '
        Me.dtpDatum.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.dtpDatum, "dtpDatum")
        Me.dtpDatum.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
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
        'GroupBox3
        '
        Me.GroupBox3.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox3.Controls.Add(Me.btnIspraviKolicinuPrije)
        Me.GroupBox3.Controls.Add(Me.btnOtkljucaj)
        Me.GroupBox3.Controls.Add(Me.btnUčitajSKasa)
        Me.GroupBox3.Controls.Add(Me.btnUcitaj)
        Me.GroupBox3.Controls.Add(Me.btnZakljuci)
        Me.GroupBox3.Controls.Add(Me.btnBriši)
        Me.GroupBox3.Controls.Add(Me.btnSpremi)
        Me.GroupBox3.Controls.Add(Me.btnIspis)
        Me.GroupBox3.Controls.Add(Me.btnOdustani)
        resources.ApplyResources(Me.GroupBox3, "GroupBox3")
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.TabStop = False
        '
        'btnIspraviKolicinuPrije
        '
        Me.btnIspraviKolicinuPrije.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnIspraviKolicinuPrije.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnIspraviKolicinuPrije.ForeColor = System.Drawing.Color.MidnightBlue
        Me.btnIspraviKolicinuPrije.Image = My.Resources.Resources.help_32x32
        resources.ApplyResources(Me.btnIspraviKolicinuPrije, "btnIspraviKolicinuPrije")
        Me.btnIspraviKolicinuPrije.Name = "btnIspraviKolicinuPrije"
        Me.btnIspraviKolicinuPrije.TabStop = False
        Me.btnIspraviKolicinuPrije.UseVisualStyleBackColor = True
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
        'btnUčitajSKasa
        '
        Me.btnUčitajSKasa.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnUčitajSKasa.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnUčitajSKasa.ForeColor = System.Drawing.Color.MidnightBlue
        Me.btnUčitajSKasa.Image = My.Resources.Resources.share_32x32
        resources.ApplyResources(Me.btnUčitajSKasa, "btnUčitajSKasa")
        Me.btnUčitajSKasa.Name = "btnUčitajSKasa"
        Me.btnUčitajSKasa.TabStop = False
        Me.btnUčitajSKasa.UseVisualStyleBackColor = True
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
        'GroupBox4
        '
        Me.GroupBox4.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox4.Controls.Add(Me.lblNazivPLU)
        Me.GroupBox4.Controls.Add(Me.pbAzuriranje)
        Me.GroupBox4.Controls.Add(Me.Label8)
        Me.GroupBox4.Controls.Add(Me.nudIDArtikla)
        Me.GroupBox4.Controls.Add(Me.nudMPC)
        Me.GroupBox4.Controls.Add(Me.Label14)
        Me.GroupBox4.Controls.Add(Me.nudKolicina)
        Me.GroupBox4.Controls.Add(Me.Label9)
        Me.GroupBox4.Controls.Add(Me.lblNazivArtikla)
        Me.GroupBox4.Controls.Add(Me.Label6)
        Me.GroupBox4.Controls.Add(Me.txtEAN)
        Me.GroupBox4.Controls.Add(Me.nudRB)
        resources.ApplyResources(Me.GroupBox4, "GroupBox4")
        Me.GroupBox4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.TabStop = False
        '
        'lblNazivPLU
        '
        resources.ApplyResources(Me.lblNazivPLU, "lblNazivPLU")
        Me.lblNazivPLU.ForeColor = System.Drawing.Color.Red
        Me.lblNazivPLU.Name = "lblNazivPLU"
        '
        'pbAzuriranje
        '
        resources.ApplyResources(Me.pbAzuriranje, "pbAzuriranje")
        Me.pbAzuriranje.Name = "pbAzuriranje"
        Me.pbAzuriranje.Style = System.Windows.Forms.ProgressBarStyle.Continuous
        '
        'Label8
        '
        resources.ApplyResources(Me.Label8, "Label8")
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Name = "Label8"
        '
        'nudIDArtikla
        '
        Me.nudIDArtikla.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        resources.ApplyResources(Me.nudIDArtikla, "nudIDArtikla")
        Me.nudIDArtikla.Maximum = New Decimal(New Integer() {-1486618625, 232830643, 0, 0})
        Me.nudIDArtikla.Name = "nudIDArtikla"
        Me.nudIDArtikla.TabStop = False
        '
        'nudMPC
        '
        Me.nudMPC.DecimalPlaces = 2
        resources.ApplyResources(Me.nudMPC, "nudMPC")
        Me.nudMPC.Maximum = New Decimal(New Integer() {1874919423, 2328306, 0, 0})
        Me.nudMPC.Minimum = New Decimal(New Integer() {1874919423, 2328306, 0, -2147483648})
        Me.nudMPC.Name = "nudMPC"
        '
        'Label14
        '
        resources.ApplyResources(Me.Label14, "Label14")
        Me.Label14.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label14.Name = "Label14"
        '
        'nudKolicina
        '
        Me.nudKolicina.Cursor = System.Windows.Forms.Cursors.Hand
        Me.nudKolicina.DecimalPlaces = 3
        resources.ApplyResources(Me.nudKolicina, "nudKolicina")
        Me.nudKolicina.Maximum = New Decimal(New Integer() {1874919423, 2328306, 0, 0})
        Me.nudKolicina.Minimum = New Decimal(New Integer() {1874919423, 2328306, 0, -2147483648})
        Me.nudKolicina.Name = "nudKolicina"
        '
        'Label9
        '
        resources.ApplyResources(Me.Label9, "Label9")
        Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label9.Name = "Label9"
        '
        'lblNazivArtikla
        '
        Me.lblNazivArtikla.BackColor = System.Drawing.Color.LightSteelBlue
        Me.lblNazivArtikla.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.lblNazivArtikla, "lblNazivArtikla")
        Me.lblNazivArtikla.ForeColor = System.Drawing.Color.Red
        Me.lblNazivArtikla.Name = "lblNazivArtikla"
        '
        'Label6
        '
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Name = "Label6"
        '
        'txtEAN
        '
        resources.ApplyResources(Me.txtEAN, "txtEAN")
        Me.txtEAN.Name = "txtEAN"
        '
        'nudRB
        '
        resources.ApplyResources(Me.nudRB, "nudRB")
        Me.nudRB.Maximum = New Decimal(New Integer() {99999999, 0, 0, 0})
        Me.nudRB.Name = "nudRB"
        '
        'GroupBox5
        '
        Me.GroupBox5.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox5.Controls.Add(Me.dgvUnosInv)
        resources.ApplyResources(Me.GroupBox5, "GroupBox5")
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.TabStop = False
        '
        'dgvUnosInv
        '
        Me.dgvUnosInv.AllowUserToAddRows = False
        Me.dgvUnosInv.AllowUserToDeleteRows = False
        Me.dgvUnosInv.AllowUserToResizeColumns = False
        Me.dgvUnosInv.AllowUserToResizeRows = False
        Me.dgvUnosInv.AutoGenerateColumns = False
        Me.dgvUnosInv.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.dgvUnosInv.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvUnosInv.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.BrStavke, Me.EAN, Me.Naziv, Me.IDArtikla, Me.KolicinaPrije, Me.KolicinaPoslije, Me.PDVStopa, Me.PDVIznos, Me.Ambalaza, Me.MPC, Me.Iznos})
        Me.dgvUnosInv.Cursor = System.Windows.Forms.Cursors.Hand
        Me.dgvUnosInv.DataSource = Me.InventuraBindingSource
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle9.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle9.Font = New System.Drawing.Font("Tahoma", 8.25!)
        DataGridViewCellStyle9.ForeColor = System.Drawing.Color.FromArgb(CType(CType(32, Byte), Integer), CType(CType(31, Byte), Integer), CType(CType(53, Byte), Integer))
        DataGridViewCellStyle9.SelectionBackColor = System.Drawing.Color.MidnightBlue
        DataGridViewCellStyle9.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle9.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvUnosInv.DefaultCellStyle = DataGridViewCellStyle9
        resources.ApplyResources(Me.dgvUnosInv, "dgvUnosInv")
        Me.dgvUnosInv.GridColor = System.Drawing.Color.LightSteelBlue
        Me.dgvUnosInv.MultiSelect = False
        Me.dgvUnosInv.Name = "dgvUnosInv"
        Me.dgvUnosInv.ReadOnly = True
        Me.dgvUnosInv.RowHeadersVisible = False
        DataGridViewCellStyle10.ForeColor = System.Drawing.Color.MidnightBlue
        Me.dgvUnosInv.RowsDefaultCellStyle = DataGridViewCellStyle10
        Me.dgvUnosInv.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvUnosInv.TabStop = False
        '
        'BrStavke
        '
        Me.BrStavke.DataPropertyName = "BrStavke"
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.BrStavke.DefaultCellStyle = DataGridViewCellStyle1
        resources.ApplyResources(Me.BrStavke, "BrStavke")
        Me.BrStavke.Name = "BrStavke"
        Me.BrStavke.ReadOnly = True
        '
        'EAN
        '
        Me.EAN.DataPropertyName = "EAN"
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.EAN.DefaultCellStyle = DataGridViewCellStyle2
        resources.ApplyResources(Me.EAN, "EAN")
        Me.EAN.Name = "EAN"
        Me.EAN.ReadOnly = True
        '
        'Naziv
        '
        Me.Naziv.DataPropertyName = "Naziv"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.Naziv.DefaultCellStyle = DataGridViewCellStyle3
        resources.ApplyResources(Me.Naziv, "Naziv")
        Me.Naziv.Name = "Naziv"
        Me.Naziv.ReadOnly = True
        '
        'IDArtikla
        '
        Me.IDArtikla.DataPropertyName = "IDArtikla"
        resources.ApplyResources(Me.IDArtikla, "IDArtikla")
        Me.IDArtikla.Name = "IDArtikla"
        Me.IDArtikla.ReadOnly = True
        '
        'KolicinaPrije
        '
        Me.KolicinaPrije.DataPropertyName = "KolicinaPrije"
        resources.ApplyResources(Me.KolicinaPrije, "KolicinaPrije")
        Me.KolicinaPrije.Name = "KolicinaPrije"
        Me.KolicinaPrije.ReadOnly = True
        '
        'KolicinaPoslije
        '
        Me.KolicinaPoslije.DataPropertyName = "KolicinaPoslije"
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.KolicinaPoslije.DefaultCellStyle = DataGridViewCellStyle4
        resources.ApplyResources(Me.KolicinaPoslije, "KolicinaPoslije")
        Me.KolicinaPoslije.Name = "KolicinaPoslije"
        Me.KolicinaPoslije.ReadOnly = True
        '
        'PDVStopa
        '
        Me.PDVStopa.DataPropertyName = "PDVStopa"
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.PDVStopa.DefaultCellStyle = DataGridViewCellStyle5
        resources.ApplyResources(Me.PDVStopa, "PDVStopa")
        Me.PDVStopa.Name = "PDVStopa"
        Me.PDVStopa.ReadOnly = True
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
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.Ambalaza.DefaultCellStyle = DataGridViewCellStyle6
        resources.ApplyResources(Me.Ambalaza, "Ambalaza")
        Me.Ambalaza.Name = "Ambalaza"
        Me.Ambalaza.ReadOnly = True
        '
        'MPC
        '
        Me.MPC.DataPropertyName = "MPC"
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.MPC.DefaultCellStyle = DataGridViewCellStyle7
        resources.ApplyResources(Me.MPC, "MPC")
        Me.MPC.Name = "MPC"
        Me.MPC.ReadOnly = True
        '
        'Iznos
        '
        Me.Iznos.DataPropertyName = "Iznos"
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle8.Format = "N2"
        DataGridViewCellStyle8.NullValue = Nothing
        Me.Iznos.DefaultCellStyle = DataGridViewCellStyle8
        resources.ApplyResources(Me.Iznos, "Iznos")
        Me.Iznos.Name = "Iznos"
        Me.Iznos.ReadOnly = True
        '
        'InventuraBindingSource
        '
        Me.InventuraBindingSource.DataMember = "Inventura"
        Me.InventuraBindingSource.DataSource = Me.RenveRiaDataSet
        '
        'RenveRiaDataSet
        '
        Me.RenveRiaDataSet.DataSetName = "RenveRiaDataSet"
        Me.RenveRiaDataSet.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'InventuraTableAdapter
        '
        Me.InventuraTableAdapter.ClearBeforeFill = True
        '
        'frmInventuraUnos
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.GroupBox5)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.Name = "frmInventuraUnos"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.nudGridIndex, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        CType(Me.nudGodina, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudBroj, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        CType(Me.nudIDArtikla, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudMPC, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudKolicina, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudRB, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox5.ResumeLayout(False)
        CType(Me.dgvUnosInv, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.InventuraBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RenveRiaDataSet, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents cboPriprema As System.Windows.Forms.ComboBox
    Friend WithEvents lblStatusDok As System.Windows.Forms.Label
    Friend WithEvents txtNapomena As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents dtpDatum As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents nudGodina As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents nudBroj As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cboMT As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents btnUcitaj As System.Windows.Forms.Button
    Friend WithEvents btnZakljuci As System.Windows.Forms.Button
    Friend WithEvents btnBriši As System.Windows.Forms.Button
    Friend WithEvents btnSpremi As System.Windows.Forms.Button
    Friend WithEvents btnIspis As System.Windows.Forms.Button
    Friend WithEvents btnOdustani As System.Windows.Forms.Button
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents nudIDArtikla As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudMPC As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents nudKolicina As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents lblNazivArtikla As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtEAN As System.Windows.Forms.TextBox
    Friend WithEvents nudRB As System.Windows.Forms.NumericUpDown
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents KolicinaPrijeDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents KolicinaPoslijeDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents NCDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents MarzaDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents MarzaIznosDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PDVIDDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents AmbalazaDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents RazlikaDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvUnosInv As System.Windows.Forms.DataGridView
    Friend WithEvents InventuraBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents RenveRiaDataSet As SmartOffice.RenveRiaDataSet
    Friend WithEvents InventuraTableAdapter As SmartOffice.RenveRiaDataSetTableAdapters.InventuraTableAdapter
    Friend WithEvents btnUčitajSKasa As System.Windows.Forms.Button
    Friend WithEvents BrStavke As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents EAN As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Naziv As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents IDArtikla As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents KolicinaPrije As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents KolicinaPoslije As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PDVStopa As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PDVIznos As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ambalaza As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents MPC As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Iznos As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents lblNazivPLU As System.Windows.Forms.Label
    Friend WithEvents pbAzuriranje As System.Windows.Forms.ProgressBar
    Friend WithEvents btnOtkljucaj As System.Windows.Forms.Button
    Friend WithEvents nudGridIndex As System.Windows.Forms.NumericUpDown
    Friend WithEvents btnIspraviKolicinuPrije As System.Windows.Forms.Button
    Friend WithEvents chkPrikaziNulu As System.Windows.Forms.CheckBox
End Class
