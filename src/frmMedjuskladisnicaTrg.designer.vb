Partial Class frmMedjuskladisnicaTrg
    Inherits DevExpress.XtraEditors.XtraForm

    'NAPOMENA: Sljedeći postupak je obavezan za istraživač obrazaca sustava Windows
    'Može se mijenjati pomoću istraživača obrazaca sustava Windows.  
    'Nemojte pokušavati mijenjati upotrebom uređivača koda.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMedjuskladisnicaTrg))
        Dim DataGridViewCellStyle34 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle39 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle35 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle36 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle37 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle38 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle40 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle41 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle42 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle43 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle44 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle45 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle46 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle47 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.btnInfo = New System.Windows.Forms.Button
        Me.dtpDatumZaklj = New System.Windows.Forms.DateTimePicker
        Me.Label15 = New System.Windows.Forms.Label
        Me.lblGrid = New System.Windows.Forms.Label
        Me.nudGridIndex = New System.Windows.Forms.NumericUpDown
        Me.chkKonsignacija = New System.Windows.Forms.CheckBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.lblStatusDok = New System.Windows.Forms.Label
        Me.txtNapomena = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.nudIDMed = New System.Windows.Forms.NumericUpDown
        Me.btnUpdateGlave = New System.Windows.Forms.Button
        Me.cboDopremno = New System.Windows.Forms.ComboBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.dtpDatum = New System.Windows.Forms.DateTimePicker
        Me.Label4 = New System.Windows.Forms.Label
        Me.nudGodina = New System.Windows.Forms.NumericUpDown
        Me.Label3 = New System.Windows.Forms.Label
        Me.nudBroj = New System.Windows.Forms.NumericUpDown
        Me.Label2 = New System.Windows.Forms.Label
        Me.cboOtpremno = New System.Windows.Forms.ComboBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.btn_ambalaza = New System.Windows.Forms.Button
        Me.btnDeklaracije = New System.Windows.Forms.Button
        Me.btnGenerirajUlaz = New System.Windows.Forms.Button
        Me.btnUcitaj = New System.Windows.Forms.Button
        Me.btnZakljuci = New System.Windows.Forms.Button
        Me.btnBriši = New System.Windows.Forms.Button
        Me.btnSpremi = New System.Windows.Forms.Button
        Me.btnIspis = New System.Windows.Forms.Button
        Me.btnOdustani = New System.Windows.Forms.Button
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.lblZaliha = New System.Windows.Forms.Label
        Me.lblZalihaTXT = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.lblmarzakn = New System.Windows.Forms.Label
        Me.nudPDVID = New System.Windows.Forms.NumericUpDown
        Me.nudIDArtikla = New System.Windows.Forms.NumericUpDown
        Me.chkUlaz = New System.Windows.Forms.CheckBox
        Me.nudMPC = New System.Windows.Forms.NumericUpDown
        Me.Label14 = New System.Windows.Forms.Label
        Me.nudAmbalaza = New System.Windows.Forms.NumericUpDown
        Me.Label13 = New System.Windows.Forms.Label
        Me.nudPDV = New System.Windows.Forms.NumericUpDown
        Me.nudPDVP = New System.Windows.Forms.NumericUpDown
        Me.Label12 = New System.Windows.Forms.Label
        Me.nudMarzaP = New System.Windows.Forms.NumericUpDown
        Me.lblMarza = New System.Windows.Forms.Label
        Me.nudMarza = New System.Windows.Forms.NumericUpDown
        Me.nudNC = New System.Windows.Forms.NumericUpDown
        Me.lblNC = New System.Windows.Forms.Label
        Me.nudKolicina = New System.Windows.Forms.NumericUpDown
        Me.Label9 = New System.Windows.Forms.Label
        Me.lblNazivArtikla = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.txtEAN = New System.Windows.Forms.TextBox
        Me.nudRB = New System.Windows.Forms.NumericUpDown
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.dgvMedjuskl = New System.Windows.Forms.DataGridView
        Me.IDGlave = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.BrStavke = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.IDArtikla = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.EAN = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Naziv = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Kolicina = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.NC = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Marza = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.MarzaIznos = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.PDVID = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.PDVStopa = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.PDVIznos = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Ambalaza = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.MPC = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Iznos = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.GroupBox1.SuspendLayout()
        CType(Me.nudGridIndex, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudIDMed, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudGodina, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudBroj, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        CType(Me.nudPDVID, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudIDArtikla, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudMPC, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudAmbalaza, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudPDV, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudPDVP, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudMarzaP, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudMarza, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudNC, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudKolicina, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudRB, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox4.SuspendLayout()
        CType(Me.dgvMedjuskl, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox1.Controls.Add(Me.btnInfo)
        Me.GroupBox1.Controls.Add(Me.dtpDatumZaklj)
        Me.GroupBox1.Controls.Add(Me.Label15)
        Me.GroupBox1.Controls.Add(Me.lblGrid)
        Me.GroupBox1.Controls.Add(Me.nudGridIndex)
        Me.GroupBox1.Controls.Add(Me.chkKonsignacija)
        Me.GroupBox1.Controls.Add(Me.Label11)
        Me.GroupBox1.Controls.Add(Me.lblStatusDok)
        Me.GroupBox1.Controls.Add(Me.txtNapomena)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.nudIDMed)
        Me.GroupBox1.Controls.Add(Me.btnUpdateGlave)
        Me.GroupBox1.Controls.Add(Me.cboDopremno)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.dtpDatum)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.nudGodina)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.nudBroj)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.cboOtpremno)
        Me.GroupBox1.Controls.Add(Me.Label1)
        resources.ApplyResources(Me.GroupBox1, "GroupBox1")
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabStop = False
        '
        'btnInfo
        '
        Me.btnInfo.Image = My.Resources.Resources.info1
        resources.ApplyResources(Me.btnInfo, "btnInfo")
        Me.btnInfo.Name = "btnInfo"
        Me.btnInfo.TabStop = False
        Me.btnInfo.UseVisualStyleBackColor = True
        '
        'dtpDatumZaklj
        '
        Me.dtpDatumZaklj.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.dtpDatumZaklj, "dtpDatumZaklj")
        Me.dtpDatumZaklj.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpDatumZaklj.Name = "dtpDatumZaklj"
        '
        'Label15
        '
        resources.ApplyResources(Me.Label15, "Label15")
        Me.Label15.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label15.Name = "Label15"
        '
        'lblGrid
        '
        resources.ApplyResources(Me.lblGrid, "lblGrid")
        Me.lblGrid.Name = "lblGrid"
        '
        'nudGridIndex
        '
        resources.ApplyResources(Me.nudGridIndex, "nudGridIndex")
        Me.nudGridIndex.Maximum = New Decimal(New Integer() {-1486618625, 232830643, 0, 0})
        Me.nudGridIndex.Minimum = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.nudGridIndex.Name = "nudGridIndex"
        Me.nudGridIndex.Value = New Decimal(New Integer() {1, 0, 0, -2147483648})
        '
        'chkKonsignacija
        '
        resources.ApplyResources(Me.chkKonsignacija, "chkKonsignacija")
        Me.chkKonsignacija.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkKonsignacija.Name = "chkKonsignacija"
        Me.chkKonsignacija.UseVisualStyleBackColor = True
        '
        'Label11
        '
        resources.ApplyResources(Me.Label11, "Label11")
        Me.Label11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label11.Name = "Label11"
        '
        'lblStatusDok
        '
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
        'nudIDMed
        '
        Me.nudIDMed.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        resources.ApplyResources(Me.nudIDMed, "nudIDMed")
        Me.nudIDMed.Maximum = New Decimal(New Integer() {-1486618625, 232830643, 0, 0})
        Me.nudIDMed.Name = "nudIDMed"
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
        'cboDopremno
        '
        Me.cboDopremno.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cboDopremno.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboDopremno.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cboDopremno.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cboDopremno, "cboDopremno")
        Me.cboDopremno.FormattingEnabled = True
        Me.cboDopremno.Name = "cboDopremno"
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
        'cboOtpremno
        '
        Me.cboOtpremno.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cboOtpremno.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboOtpremno.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cboOtpremno.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cboOtpremno, "cboOtpremno")
        Me.cboOtpremno.FormattingEnabled = True
        Me.cboOtpremno.Name = "cboOtpremno"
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
        Me.GroupBox2.Controls.Add(Me.btnDeklaracije)
        Me.GroupBox2.Controls.Add(Me.btnGenerirajUlaz)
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
        'btnGenerirajUlaz
        '
        Me.btnGenerirajUlaz.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnGenerirajUlaz.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnGenerirajUlaz.ForeColor = System.Drawing.Color.MidnightBlue
        Me.btnGenerirajUlaz.Image = My.Resources.Resources.pictures
        resources.ApplyResources(Me.btnGenerirajUlaz, "btnGenerirajUlaz")
        Me.btnGenerirajUlaz.Name = "btnGenerirajUlaz"
        Me.btnGenerirajUlaz.TabStop = False
        Me.btnGenerirajUlaz.UseVisualStyleBackColor = True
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
        'GroupBox3
        '
        Me.GroupBox3.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox3.Controls.Add(Me.lblZaliha)
        Me.GroupBox3.Controls.Add(Me.lblZalihaTXT)
        Me.GroupBox3.Controls.Add(Me.Label8)
        Me.GroupBox3.Controls.Add(Me.Label10)
        Me.GroupBox3.Controls.Add(Me.lblmarzakn)
        Me.GroupBox3.Controls.Add(Me.nudPDVID)
        Me.GroupBox3.Controls.Add(Me.nudIDArtikla)
        Me.GroupBox3.Controls.Add(Me.chkUlaz)
        Me.GroupBox3.Controls.Add(Me.nudMPC)
        Me.GroupBox3.Controls.Add(Me.Label14)
        Me.GroupBox3.Controls.Add(Me.nudAmbalaza)
        Me.GroupBox3.Controls.Add(Me.Label13)
        Me.GroupBox3.Controls.Add(Me.nudPDV)
        Me.GroupBox3.Controls.Add(Me.nudPDVP)
        Me.GroupBox3.Controls.Add(Me.Label12)
        Me.GroupBox3.Controls.Add(Me.nudMarzaP)
        Me.GroupBox3.Controls.Add(Me.lblMarza)
        Me.GroupBox3.Controls.Add(Me.nudMarza)
        Me.GroupBox3.Controls.Add(Me.nudNC)
        Me.GroupBox3.Controls.Add(Me.lblNC)
        Me.GroupBox3.Controls.Add(Me.nudKolicina)
        Me.GroupBox3.Controls.Add(Me.Label9)
        Me.GroupBox3.Controls.Add(Me.lblNazivArtikla)
        Me.GroupBox3.Controls.Add(Me.Label6)
        Me.GroupBox3.Controls.Add(Me.txtEAN)
        Me.GroupBox3.Controls.Add(Me.nudRB)
        resources.ApplyResources(Me.GroupBox3, "GroupBox3")
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.TabStop = False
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
        'Label8
        '
        resources.ApplyResources(Me.Label8, "Label8")
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Name = "Label8"
        '
        'Label10
        '
        resources.ApplyResources(Me.Label10, "Label10")
        Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label10.Name = "Label10"
        '
        'lblmarzakn
        '
        resources.ApplyResources(Me.lblmarzakn, "lblmarzakn")
        Me.lblmarzakn.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblmarzakn.Name = "lblmarzakn"
        '
        'nudPDVID
        '
        resources.ApplyResources(Me.nudPDVID, "nudPDVID")
        Me.nudPDVID.Maximum = New Decimal(New Integer() {99999999, 0, 0, 0})
        Me.nudPDVID.Name = "nudPDVID"
        '
        'nudIDArtikla
        '
        Me.nudIDArtikla.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        resources.ApplyResources(Me.nudIDArtikla, "nudIDArtikla")
        Me.nudIDArtikla.Maximum = New Decimal(New Integer() {-1486618625, 232830643, 0, 0})
        Me.nudIDArtikla.Name = "nudIDArtikla"
        Me.nudIDArtikla.TabStop = False
        '
        'chkUlaz
        '
        resources.ApplyResources(Me.chkUlaz, "chkUlaz")
        Me.chkUlaz.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkUlaz.Name = "chkUlaz"
        Me.chkUlaz.UseVisualStyleBackColor = True
        '
        'nudMPC
        '
        Me.nudMPC.DecimalPlaces = 2
        resources.ApplyResources(Me.nudMPC, "nudMPC")
        Me.nudMPC.Maximum = New Decimal(New Integer() {1410065407, 2, 0, 0})
        Me.nudMPC.Minimum = New Decimal(New Integer() {1410065407, 2, 0, -2147483648})
        Me.nudMPC.Name = "nudMPC"
        '
        'Label14
        '
        resources.ApplyResources(Me.Label14, "Label14")
        Me.Label14.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label14.Name = "Label14"
        '
        'nudAmbalaza
        '
        Me.nudAmbalaza.DecimalPlaces = 2
        resources.ApplyResources(Me.nudAmbalaza, "nudAmbalaza")
        Me.nudAmbalaza.Maximum = New Decimal(New Integer() {1410065407, 2, 0, 0})
        Me.nudAmbalaza.Minimum = New Decimal(New Integer() {1410065407, 2, 0, -2147483648})
        Me.nudAmbalaza.Name = "nudAmbalaza"
        '
        'Label13
        '
        resources.ApplyResources(Me.Label13, "Label13")
        Me.Label13.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label13.Name = "Label13"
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
        'Label12
        '
        resources.ApplyResources(Me.Label12, "Label12")
        Me.Label12.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label12.Name = "Label12"
        '
        'nudMarzaP
        '
        Me.nudMarzaP.DecimalPlaces = 5
        resources.ApplyResources(Me.nudMarzaP, "nudMarzaP")
        Me.nudMarzaP.Maximum = New Decimal(New Integer() {1410065407, 2, 0, 0})
        Me.nudMarzaP.Minimum = New Decimal(New Integer() {1410065407, 2, 0, -2147483648})
        Me.nudMarzaP.Name = "nudMarzaP"
        '
        'lblMarza
        '
        resources.ApplyResources(Me.lblMarza, "lblMarza")
        Me.lblMarza.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblMarza.Name = "lblMarza"
        '
        'nudMarza
        '
        Me.nudMarza.DecimalPlaces = 5
        resources.ApplyResources(Me.nudMarza, "nudMarza")
        Me.nudMarza.Maximum = New Decimal(New Integer() {1410065407, 2, 0, 0})
        Me.nudMarza.Minimum = New Decimal(New Integer() {1410065407, 2, 0, -2147483648})
        Me.nudMarza.Name = "nudMarza"
        '
        'nudNC
        '
        Me.nudNC.DecimalPlaces = 5
        resources.ApplyResources(Me.nudNC, "nudNC")
        Me.nudNC.Maximum = New Decimal(New Integer() {1410065407, 2, 0, 0})
        Me.nudNC.Minimum = New Decimal(New Integer() {1410065407, 2, 0, -2147483648})
        Me.nudNC.Name = "nudNC"
        '
        'lblNC
        '
        resources.ApplyResources(Me.lblNC, "lblNC")
        Me.lblNC.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblNC.Name = "lblNC"
        '
        'nudKolicina
        '
        Me.nudKolicina.Cursor = System.Windows.Forms.Cursors.Hand
        Me.nudKolicina.DecimalPlaces = 3
        resources.ApplyResources(Me.nudKolicina, "nudKolicina")
        Me.nudKolicina.Maximum = New Decimal(New Integer() {1410065407, 2, 0, 0})
        Me.nudKolicina.Minimum = New Decimal(New Integer() {1410065407, 2, 0, -2147483648})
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
        Me.nudRB.Maximum = New Decimal(New Integer() {999999, 0, 0, 0})
        Me.nudRB.Name = "nudRB"
        '
        'GroupBox4
        '
        Me.GroupBox4.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox4.Controls.Add(Me.dgvMedjuskl)
        resources.ApplyResources(Me.GroupBox4, "GroupBox4")
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.TabStop = False
        '
        'dgvMedjuskl
        '
        Me.dgvMedjuskl.AllowUserToAddRows = False
        Me.dgvMedjuskl.AllowUserToDeleteRows = False
        Me.dgvMedjuskl.AllowUserToResizeColumns = False
        Me.dgvMedjuskl.AllowUserToResizeRows = False
        Me.dgvMedjuskl.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle34.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle34.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle34.Font = New System.Drawing.Font("Tahoma", 8.25!)
        DataGridViewCellStyle34.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle34.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle34.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle34.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvMedjuskl.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle34
        Me.dgvMedjuskl.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvMedjuskl.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.IDGlave, Me.BrStavke, Me.IDArtikla, Me.EAN, Me.Naziv, Me.Kolicina, Me.NC, Me.Marza, Me.MarzaIznos, Me.PDVID, Me.PDVStopa, Me.PDVIznos, Me.Ambalaza, Me.MPC, Me.Iznos})
        Me.dgvMedjuskl.Cursor = System.Windows.Forms.Cursors.Hand
        DataGridViewCellStyle39.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle39.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle39.Font = New System.Drawing.Font("Tahoma", 8.25!)
        DataGridViewCellStyle39.ForeColor = System.Drawing.Color.FromArgb(CType(CType(32, Byte), Integer), CType(CType(31, Byte), Integer), CType(CType(53, Byte), Integer))
        DataGridViewCellStyle39.SelectionBackColor = System.Drawing.Color.MidnightBlue
        DataGridViewCellStyle39.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle39.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvMedjuskl.DefaultCellStyle = DataGridViewCellStyle39
        resources.ApplyResources(Me.dgvMedjuskl, "dgvMedjuskl")
        Me.dgvMedjuskl.GridColor = System.Drawing.Color.LightSteelBlue
        Me.dgvMedjuskl.MultiSelect = False
        Me.dgvMedjuskl.Name = "dgvMedjuskl"
        Me.dgvMedjuskl.ReadOnly = True
        Me.dgvMedjuskl.RowHeadersVisible = False
        DataGridViewCellStyle35.ForeColor = System.Drawing.Color.MidnightBlue
        Me.dgvMedjuskl.RowsDefaultCellStyle = DataGridViewCellStyle35
        Me.dgvMedjuskl.RowTemplate.Height = 21
        Me.dgvMedjuskl.RowTemplate.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvMedjuskl.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvMedjuskl.TabStop = False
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
        DataGridViewCellStyle36.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle36.Format = "0"
        DataGridViewCellStyle36.NullValue = "0"
        Me.BrStavke.DefaultCellStyle = DataGridViewCellStyle36
        resources.ApplyResources(Me.BrStavke, "BrStavke")
        Me.BrStavke.Name = "BrStavke"
        Me.BrStavke.ReadOnly = True
        '
        'IDArtikla
        '
        Me.IDArtikla.DataPropertyName = "IDArtikla"
        resources.ApplyResources(Me.IDArtikla, "IDArtikla")
        Me.IDArtikla.Name = "IDArtikla"
        Me.IDArtikla.ReadOnly = True
        '
        'EAN
        '
        Me.EAN.DataPropertyName = "EAN"
        DataGridViewCellStyle37.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.EAN.DefaultCellStyle = DataGridViewCellStyle37
        resources.ApplyResources(Me.EAN, "EAN")
        Me.EAN.Name = "EAN"
        Me.EAN.ReadOnly = True
        '
        'Naziv
        '
        Me.Naziv.DataPropertyName = "Naziv"
        DataGridViewCellStyle38.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.Naziv.DefaultCellStyle = DataGridViewCellStyle38
        resources.ApplyResources(Me.Naziv, "Naziv")
        Me.Naziv.Name = "Naziv"
        Me.Naziv.ReadOnly = True
        '
        'Kolicina
        '
        Me.Kolicina.DataPropertyName = "Kolicina"
        resources.ApplyResources(Me.Kolicina, "Kolicina")
        Me.Kolicina.Name = "Kolicina"
        Me.Kolicina.ReadOnly = True
        '
        'NC
        '
        Me.NC.DataPropertyName = "NC"
        DataGridViewCellStyle40.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle40.Format = "N3"
        DataGridViewCellStyle40.NullValue = "0"
        Me.NC.DefaultCellStyle = DataGridViewCellStyle40
        resources.ApplyResources(Me.NC, "NC")
        Me.NC.Name = "NC"
        Me.NC.ReadOnly = True
        '
        'Marza
        '
        Me.Marza.DataPropertyName = "Marza"
        DataGridViewCellStyle41.Format = "N2"
        DataGridViewCellStyle41.NullValue = "0"
        Me.Marza.DefaultCellStyle = DataGridViewCellStyle41
        resources.ApplyResources(Me.Marza, "Marza")
        Me.Marza.Name = "Marza"
        Me.Marza.ReadOnly = True
        '
        'MarzaIznos
        '
        Me.MarzaIznos.DataPropertyName = "MarzaIznos"
        DataGridViewCellStyle42.Format = "N2"
        DataGridViewCellStyle42.NullValue = "0"
        Me.MarzaIznos.DefaultCellStyle = DataGridViewCellStyle42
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
        'PDVStopa
        '
        Me.PDVStopa.DataPropertyName = "PDVStopa"
        DataGridViewCellStyle43.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle43.Format = "N2"
        DataGridViewCellStyle43.NullValue = "0"
        Me.PDVStopa.DefaultCellStyle = DataGridViewCellStyle43
        resources.ApplyResources(Me.PDVStopa, "PDVStopa")
        Me.PDVStopa.Name = "PDVStopa"
        Me.PDVStopa.ReadOnly = True
        '
        'PDVIznos
        '
        Me.PDVIznos.DataPropertyName = "PDVIznos"
        DataGridViewCellStyle44.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle44.Format = "N2"
        DataGridViewCellStyle44.NullValue = "0"
        Me.PDVIznos.DefaultCellStyle = DataGridViewCellStyle44
        resources.ApplyResources(Me.PDVIznos, "PDVIznos")
        Me.PDVIznos.Name = "PDVIznos"
        Me.PDVIznos.ReadOnly = True
        '
        'Ambalaza
        '
        Me.Ambalaza.DataPropertyName = "Ambalaza"
        DataGridViewCellStyle45.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle45.Format = "N2"
        DataGridViewCellStyle45.NullValue = "0"
        Me.Ambalaza.DefaultCellStyle = DataGridViewCellStyle45
        resources.ApplyResources(Me.Ambalaza, "Ambalaza")
        Me.Ambalaza.Name = "Ambalaza"
        Me.Ambalaza.ReadOnly = True
        '
        'MPC
        '
        Me.MPC.DataPropertyName = "MPC"
        DataGridViewCellStyle46.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle46.Format = "N2"
        DataGridViewCellStyle46.NullValue = "0"
        Me.MPC.DefaultCellStyle = DataGridViewCellStyle46
        resources.ApplyResources(Me.MPC, "MPC")
        Me.MPC.Name = "MPC"
        Me.MPC.ReadOnly = True
        '
        'Iznos
        '
        Me.Iznos.DataPropertyName = "Iznos"
        DataGridViewCellStyle47.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle47.Format = "N2"
        DataGridViewCellStyle47.NullValue = "0"
        Me.Iznos.DefaultCellStyle = DataGridViewCellStyle47
        resources.ApplyResources(Me.Iznos, "Iznos")
        Me.Iznos.Name = "Iznos"
        Me.Iznos.ReadOnly = True
        '
        'frmMedjuskladisnicaTrg
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.Name = "frmMedjuskladisnicaTrg"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.nudGridIndex, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudIDMed, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudGodina, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudBroj, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        CType(Me.nudPDVID, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudIDArtikla, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudMPC, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudAmbalaza, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudPDV, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudPDVP, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudMarzaP, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudMarza, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudNC, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudKolicina, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudRB, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox4.ResumeLayout(False)
        CType(Me.dgvMedjuskl, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
