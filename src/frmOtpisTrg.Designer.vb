Partial Class frmOtpisTrg
    Inherits DevExpress.XtraEditors.XtraForm

    '''<summary>
    '''Required method for Designer support - do not modify
    '''the contents of this method with the code editor.
    '''</summary>
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmOtpisTrg))
        Dim DataGridViewCellStyle46 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle47 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle22 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle35 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle36 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle29 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle30 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle31 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle32 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle33 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle34 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle37 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle38 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle39 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.chkDonacija = New System.Windows.Forms.CheckBox()
        Me.btnInfo = New System.Windows.Forms.Button()
        Me.dtpDatumZaklj = New System.Windows.Forms.DateTimePicker()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.lblStatusDok = New System.Windows.Forms.Label()
        Me.txtNapomena = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.nudIDOtp = New System.Windows.Forms.NumericUpDown()
        Me.btnUpdateGlave = New System.Windows.Forms.Button()
        Me.dtpDatum = New System.Windows.Forms.DateTimePicker()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.nudGodina = New System.Windows.Forms.NumericUpDown()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.nudBroj = New System.Windows.Forms.NumericUpDown()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cboMT = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.lblZaliha = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.lblZalihaTXT = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.lblmarzakn = New System.Windows.Forms.Label()
        Me.nudIDArtikla = New System.Windows.Forms.NumericUpDown()
        Me.nudPDVID = New System.Windows.Forms.NumericUpDown()
        Me.nudMPC = New System.Windows.Forms.NumericUpDown()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.nudAmbalaza = New System.Windows.Forms.NumericUpDown()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.nudPDV = New System.Windows.Forms.NumericUpDown()
        Me.nudPDVP = New System.Windows.Forms.NumericUpDown()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.nudMarzaP = New System.Windows.Forms.NumericUpDown()
        Me.lblmarza = New System.Windows.Forms.Label()
        Me.nudMarza = New System.Windows.Forms.NumericUpDown()
        Me.nudNC = New System.Windows.Forms.NumericUpDown()
        Me.lblnc = New System.Windows.Forms.Label()
        Me.nudKolicina = New System.Windows.Forms.NumericUpDown()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.lblNazivArtikla = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtEAN = New System.Windows.Forms.TextBox()
        Me.nudRB = New System.Windows.Forms.NumericUpDown()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.btnOtkljucaj = New System.Windows.Forms.Button()
        Me.btnUcitaj = New System.Windows.Forms.Button()
        Me.btnZakljuci = New System.Windows.Forms.Button()
        Me.btnBriši = New System.Windows.Forms.Button()
        Me.btnSpremi = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.btnIspis = New System.Windows.Forms.Button()
        Me.btnOdustani = New System.Windows.Forms.Button()
        Me.ComboBox1 = New System.Windows.Forms.ComboBox()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.dgvOtpis = New System.Windows.Forms.DataGridView()
        Me.IDGlave = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.BrStavke = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.EAN = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.IDArtikla = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Naziv = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Kolicina = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.NC = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Marza = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.MarzaIznos = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PDVID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PDVStopa = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PDVIznos = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ambalaza = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.MPC = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.OtpisBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.RenveRiaDataSet = (New SmartOffice.RenveRiaDataSet())
        Me.OtpisTableAdapter = New SmartOffice.RenveRiaDataSetTableAdapters.OtpisTableAdapter()
        Me.btn_ambalaza = New System.Windows.Forms.Button()
        Me.GroupBox1.SuspendLayout()
        CType(Me.nudIDOtp, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudGodina, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudBroj, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox3.SuspendLayout()
        CType(Me.nudIDArtikla, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudPDVID, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudMPC, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudAmbalaza, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudPDV, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudPDVP, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudMarzaP, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudMarza, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudNC, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudKolicina, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudRB, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        CType(Me.dgvOtpis, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.OtpisBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RenveRiaDataSet, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox1.Controls.Add(Me.chkDonacija)
        Me.GroupBox1.Controls.Add(Me.btnInfo)
        Me.GroupBox1.Controls.Add(Me.dtpDatumZaklj)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.Label11)
        Me.GroupBox1.Controls.Add(Me.lblStatusDok)
        Me.GroupBox1.Controls.Add(Me.txtNapomena)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.nudIDOtp)
        Me.GroupBox1.Controls.Add(Me.btnUpdateGlave)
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
        'chkDonacija
        '
        resources.ApplyResources(Me.chkDonacija, "chkDonacija")
        Me.chkDonacija.Name = "chkDonacija"
        Me.chkDonacija.UseVisualStyleBackColor = True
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
        'Label5
        '
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Name = "Label5"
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
        'nudIDOtp
        '
        Me.nudIDOtp.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        resources.ApplyResources(Me.nudIDOtp, "nudIDOtp")
        Me.nudIDOtp.Maximum = New Decimal(New Integer() {-1486618625, 232830643, 0, 0})
        Me.nudIDOtp.Name = "nudIDOtp"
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
        'GroupBox3
        '
        Me.GroupBox3.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox3.Controls.Add(Me.lblZaliha)
        Me.GroupBox3.Controls.Add(Me.Label8)
        Me.GroupBox3.Controls.Add(Me.lblZalihaTXT)
        Me.GroupBox3.Controls.Add(Me.Label10)
        Me.GroupBox3.Controls.Add(Me.lblmarzakn)
        Me.GroupBox3.Controls.Add(Me.nudIDArtikla)
        Me.GroupBox3.Controls.Add(Me.nudPDVID)
        Me.GroupBox3.Controls.Add(Me.nudMPC)
        Me.GroupBox3.Controls.Add(Me.Label14)
        Me.GroupBox3.Controls.Add(Me.nudAmbalaza)
        Me.GroupBox3.Controls.Add(Me.Label13)
        Me.GroupBox3.Controls.Add(Me.nudPDV)
        Me.GroupBox3.Controls.Add(Me.nudPDVP)
        Me.GroupBox3.Controls.Add(Me.Label12)
        Me.GroupBox3.Controls.Add(Me.nudMarzaP)
        Me.GroupBox3.Controls.Add(Me.lblmarza)
        Me.GroupBox3.Controls.Add(Me.nudMarza)
        Me.GroupBox3.Controls.Add(Me.nudNC)
        Me.GroupBox3.Controls.Add(Me.lblnc)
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
        'Label8
        '
        resources.ApplyResources(Me.Label8, "Label8")
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Name = "Label8"
        '
        'lblZalihaTXT
        '
        resources.ApplyResources(Me.lblZalihaTXT, "lblZalihaTXT")
        Me.lblZalihaTXT.ForeColor = System.Drawing.Color.Yellow
        Me.lblZalihaTXT.Name = "lblZalihaTXT"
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
        'nudIDArtikla
        '
        Me.nudIDArtikla.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        resources.ApplyResources(Me.nudIDArtikla, "nudIDArtikla")
        Me.nudIDArtikla.Maximum = New Decimal(New Integer() {-1486618625, 232830643, 0, 0})
        Me.nudIDArtikla.Name = "nudIDArtikla"
        Me.nudIDArtikla.TabStop = False
        '
        'nudPDVID
        '
        resources.ApplyResources(Me.nudPDVID, "nudPDVID")
        Me.nudPDVID.Maximum = New Decimal(New Integer() {99999999, 0, 0, 0})
        Me.nudPDVID.Name = "nudPDVID"
        '
        'nudMPC
        '
        Me.nudMPC.Cursor = System.Windows.Forms.Cursors.Hand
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
        Me.nudAmbalaza.Cursor = System.Windows.Forms.Cursors.Hand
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
        Me.nudPDV.Cursor = System.Windows.Forms.Cursors.Hand
        Me.nudPDV.DecimalPlaces = 2
        resources.ApplyResources(Me.nudPDV, "nudPDV")
        Me.nudPDV.Maximum = New Decimal(New Integer() {1410065407, 2, 0, 0})
        Me.nudPDV.Minimum = New Decimal(New Integer() {1410065407, 2, 0, -2147483648})
        Me.nudPDV.Name = "nudPDV"
        '
        'nudPDVP
        '
        Me.nudPDVP.Cursor = System.Windows.Forms.Cursors.Hand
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
        Me.nudMarzaP.Cursor = System.Windows.Forms.Cursors.Hand
        Me.nudMarzaP.DecimalPlaces = 5
        resources.ApplyResources(Me.nudMarzaP, "nudMarzaP")
        Me.nudMarzaP.Maximum = New Decimal(New Integer() {1410065407, 2, 0, 0})
        Me.nudMarzaP.Minimum = New Decimal(New Integer() {1410065407, 2, 0, -2147483648})
        Me.nudMarzaP.Name = "nudMarzaP"
        '
        'lblmarza
        '
        resources.ApplyResources(Me.lblmarza, "lblmarza")
        Me.lblmarza.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblmarza.Name = "lblmarza"
        '
        'nudMarza
        '
        Me.nudMarza.Cursor = System.Windows.Forms.Cursors.Hand
        Me.nudMarza.DecimalPlaces = 5
        resources.ApplyResources(Me.nudMarza, "nudMarza")
        Me.nudMarza.Maximum = New Decimal(New Integer() {1410065407, 2, 0, 0})
        Me.nudMarza.Minimum = New Decimal(New Integer() {1410065407, 2, 0, -2147483648})
        Me.nudMarza.Name = "nudMarza"
        '
        'nudNC
        '
        Me.nudNC.Cursor = System.Windows.Forms.Cursors.Hand
        Me.nudNC.DecimalPlaces = 5
        resources.ApplyResources(Me.nudNC, "nudNC")
        Me.nudNC.Maximum = New Decimal(New Integer() {1410065407, 2, 0, 0})
        Me.nudNC.Minimum = New Decimal(New Integer() {1410065407, 2, 0, -2147483648})
        Me.nudNC.Name = "nudNC"
        '
        'lblnc
        '
        resources.ApplyResources(Me.lblnc, "lblnc")
        Me.lblnc.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblnc.Name = "lblnc"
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
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox2.Controls.Add(Me.btn_ambalaza)
        Me.GroupBox2.Controls.Add(Me.btnOtkljucaj)
        Me.GroupBox2.Controls.Add(Me.btnUcitaj)
        Me.GroupBox2.Controls.Add(Me.btnZakljuci)
        Me.GroupBox2.Controls.Add(Me.btnBriši)
        Me.GroupBox2.Controls.Add(Me.btnSpremi)
        Me.GroupBox2.Controls.Add(Me.Button1)
        Me.GroupBox2.Controls.Add(Me.btnIspis)
        Me.GroupBox2.Controls.Add(Me.btnOdustani)
        Me.GroupBox2.Controls.Add(Me.ComboBox1)
        resources.ApplyResources(Me.GroupBox2, "GroupBox2")
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.TabStop = False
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
        'Button1
        '
        Me.Button1.ForeColor = System.Drawing.Color.MidnightBlue
        Me.Button1.Image = My.Resources.Resources.Actions_save_all_icon
        resources.ApplyResources(Me.Button1, "Button1")
        Me.Button1.Name = "Button1"
        Me.Button1.TabStop = False
        Me.Button1.UseVisualStyleBackColor = True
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
        'ComboBox1
        '
        Me.ComboBox1.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.ComboBox1.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.ComboBox1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.ComboBox1, "ComboBox1")
        Me.ComboBox1.FormattingEnabled = True
        Me.ComboBox1.Name = "ComboBox1"
        '
        'GroupBox4
        '
        Me.GroupBox4.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox4.Controls.Add(Me.dgvOtpis)
        resources.ApplyResources(Me.GroupBox4, "GroupBox4")
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.TabStop = False
        '
        'dgvOtpis
        '
        Me.dgvOtpis.AllowUserToAddRows = False
        Me.dgvOtpis.AllowUserToDeleteRows = False
        Me.dgvOtpis.AllowUserToResizeColumns = False
        Me.dgvOtpis.AllowUserToResizeRows = False
        Me.dgvOtpis.AutoGenerateColumns = False
        Me.dgvOtpis.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.dgvOtpis.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvOtpis.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.IDGlave, Me.BrStavke, Me.EAN, Me.IDArtikla, Me.Naziv, Me.Kolicina, Me.NC, Me.Marza, Me.MarzaIznos, Me.PDVID, Me.PDVStopa, Me.PDVIznos, Me.Ambalaza, Me.MPC})
        Me.dgvOtpis.Cursor = System.Windows.Forms.Cursors.Hand
        Me.dgvOtpis.DataSource = Me.OtpisBindingSource
        DataGridViewCellStyle46.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle46.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle46.Font = New System.Drawing.Font("Tahoma", 8.25!)
        DataGridViewCellStyle46.ForeColor = System.Drawing.Color.FromArgb(CType(CType(32, Byte), Integer), CType(CType(31, Byte), Integer), CType(CType(53, Byte), Integer))
        DataGridViewCellStyle46.SelectionBackColor = System.Drawing.Color.MidnightBlue
        DataGridViewCellStyle46.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle46.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvOtpis.DefaultCellStyle = DataGridViewCellStyle46
        resources.ApplyResources(Me.dgvOtpis, "dgvOtpis")
        Me.dgvOtpis.GridColor = System.Drawing.Color.LightSteelBlue
        Me.dgvOtpis.MultiSelect = False
        Me.dgvOtpis.Name = "dgvOtpis"
        Me.dgvOtpis.ReadOnly = True
        Me.dgvOtpis.RowHeadersVisible = False
        DataGridViewCellStyle47.ForeColor = System.Drawing.Color.MidnightBlue
        Me.dgvOtpis.RowsDefaultCellStyle = DataGridViewCellStyle47
        Me.dgvOtpis.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvOtpis.TabStop = False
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
        DataGridViewCellStyle22.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle22.Format = "0"
        DataGridViewCellStyle22.NullValue = "0"
        Me.BrStavke.DefaultCellStyle = DataGridViewCellStyle22
        resources.ApplyResources(Me.BrStavke, "BrStavke")
        Me.BrStavke.Name = "BrStavke"
        Me.BrStavke.ReadOnly = True
        '
        'EAN
        '
        Me.EAN.DataPropertyName = "EAN"
        DataGridViewCellStyle35.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.EAN.DefaultCellStyle = DataGridViewCellStyle35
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
        DataGridViewCellStyle36.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.Naziv.DefaultCellStyle = DataGridViewCellStyle36
        resources.ApplyResources(Me.Naziv, "Naziv")
        Me.Naziv.Name = "Naziv"
        Me.Naziv.ReadOnly = True
        '
        'Kolicina
        '
        Me.Kolicina.DataPropertyName = "Kolicina"
        DataGridViewCellStyle29.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle29.Format = "N3"
        DataGridViewCellStyle29.NullValue = "0"
        Me.Kolicina.DefaultCellStyle = DataGridViewCellStyle29
        resources.ApplyResources(Me.Kolicina, "Kolicina")
        Me.Kolicina.Name = "Kolicina"
        Me.Kolicina.ReadOnly = True
        '
        'NC
        '
        Me.NC.DataPropertyName = "NC"
        DataGridViewCellStyle30.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle30.Format = "N2"
        DataGridViewCellStyle30.NullValue = "0"
        Me.NC.DefaultCellStyle = DataGridViewCellStyle30
        resources.ApplyResources(Me.NC, "NC")
        Me.NC.Name = "NC"
        Me.NC.ReadOnly = True
        '
        'Marza
        '
        Me.Marza.DataPropertyName = "Marza"
        DataGridViewCellStyle31.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle31.Format = "N2"
        DataGridViewCellStyle31.NullValue = "0"
        Me.Marza.DefaultCellStyle = DataGridViewCellStyle31
        resources.ApplyResources(Me.Marza, "Marza")
        Me.Marza.Name = "Marza"
        Me.Marza.ReadOnly = True
        '
        'MarzaIznos
        '
        Me.MarzaIznos.DataPropertyName = "MarzaIznos"
        DataGridViewCellStyle32.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle32.Format = "N2"
        DataGridViewCellStyle32.NullValue = "0"
        Me.MarzaIznos.DefaultCellStyle = DataGridViewCellStyle32
        resources.ApplyResources(Me.MarzaIznos, "MarzaIznos")
        Me.MarzaIznos.Name = "MarzaIznos"
        Me.MarzaIznos.ReadOnly = True
        '
        'PDVID
        '
        Me.PDVID.DataPropertyName = "PDVID"
        DataGridViewCellStyle33.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle33.Format = "0"
        DataGridViewCellStyle33.NullValue = "0"
        Me.PDVID.DefaultCellStyle = DataGridViewCellStyle33
        resources.ApplyResources(Me.PDVID, "PDVID")
        Me.PDVID.Name = "PDVID"
        Me.PDVID.ReadOnly = True
        '
        'PDVStopa
        '
        Me.PDVStopa.DataPropertyName = "PDVStopa"
        DataGridViewCellStyle34.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle34.Format = "N2"
        DataGridViewCellStyle34.NullValue = "0"
        Me.PDVStopa.DefaultCellStyle = DataGridViewCellStyle34
        resources.ApplyResources(Me.PDVStopa, "PDVStopa")
        Me.PDVStopa.Name = "PDVStopa"
        Me.PDVStopa.ReadOnly = True
        '
        'PDVIznos
        '
        Me.PDVIznos.DataPropertyName = "PDVIznos"
        DataGridViewCellStyle37.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle37.Format = "N2"
        DataGridViewCellStyle37.NullValue = "0"
        Me.PDVIznos.DefaultCellStyle = DataGridViewCellStyle37
        resources.ApplyResources(Me.PDVIznos, "PDVIznos")
        Me.PDVIznos.Name = "PDVIznos"
        Me.PDVIznos.ReadOnly = True
        '
        'Ambalaza
        '
        Me.Ambalaza.DataPropertyName = "Ambalaza"
        DataGridViewCellStyle38.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle38.Format = "N2"
        DataGridViewCellStyle38.NullValue = "0"
        Me.Ambalaza.DefaultCellStyle = DataGridViewCellStyle38
        resources.ApplyResources(Me.Ambalaza, "Ambalaza")
        Me.Ambalaza.Name = "Ambalaza"
        Me.Ambalaza.ReadOnly = True
        '
        'MPC
        '
        Me.MPC.DataPropertyName = "MPC"
        DataGridViewCellStyle39.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle39.Format = "N2"
        DataGridViewCellStyle39.NullValue = "0"
        Me.MPC.DefaultCellStyle = DataGridViewCellStyle39
        resources.ApplyResources(Me.MPC, "MPC")
        Me.MPC.Name = "MPC"
        Me.MPC.ReadOnly = True
        '
        'OtpisBindingSource
        '
        Me.OtpisBindingSource.DataMember = "Otpis"
        Me.OtpisBindingSource.DataSource = Me.RenveRiaDataSet
        '
        'RenveRiaDataSet
        '
        Me.RenveRiaDataSet.DataSetName = "RenveRiaDataSet"
        Me.RenveRiaDataSet.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'OtpisTableAdapter
        '
        Me.OtpisTableAdapter.ClearBeforeFill = True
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
        'frmOtpisTrg
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.Name = "frmOtpisTrg"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.nudIDOtp, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudGodina, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudBroj, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        CType(Me.nudIDArtikla, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudPDVID, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudMPC, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudAmbalaza, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudPDV, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudPDVP, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudMarzaP, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudMarza, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudNC, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudKolicina, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudRB, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        CType(Me.dgvOtpis, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.OtpisBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RenveRiaDataSet, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
