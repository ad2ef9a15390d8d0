Partial Class frmOtpisUGO
    Inherits DevExpress.XtraEditors.XtraForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim DataGridViewCellStyle121 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle122 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle123 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle124 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle125 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle126 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle127 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle128 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle129 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle130 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle131 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle132 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle116 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle117 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle118 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmOtpisUGO))
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.btnOtkljucaj = New System.Windows.Forms.Button
        Me.btnUcitaj = New System.Windows.Forms.Button
        Me.btnZakljuci = New System.Windows.Forms.Button
        Me.btnBrisi = New System.Windows.Forms.Button
        Me.btnSpremi = New System.Windows.Forms.Button
        Me.Button1 = New System.Windows.Forms.Button
        Me.btnIspis = New System.Windows.Forms.Button
        Me.btnOdustani = New System.Windows.Forms.Button
        Me.ComboBox1 = New System.Windows.Forms.ComboBox
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.chkDonacija = New System.Windows.Forms.CheckBox
        Me.btnInfo = New System.Windows.Forms.Button
        Me.Label12 = New System.Windows.Forms.Label
        Me.lblStatusDok = New System.Windows.Forms.Label
        Me.txtNapomena = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.nudIDOtp = New System.Windows.Forms.NumericUpDown
        Me.btnUpdateGlave = New System.Windows.Forms.Button
        Me.dtpDatum = New System.Windows.Forms.DateTimePicker
        Me.Label4 = New System.Windows.Forms.Label
        Me.nudGodina = New System.Windows.Forms.NumericUpDown
        Me.Label3 = New System.Windows.Forms.Label
        Me.nudBroj = New System.Windows.Forms.NumericUpDown
        Me.Label2 = New System.Windows.Forms.Label
        Me.cboMT = New System.Windows.Forms.ComboBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.btnProdArtikli = New System.Windows.Forms.Button
        Me.Label13 = New System.Windows.Forms.Label
        Me.nudPDV = New System.Windows.Forms.NumericUpDown
        Me.nudIznos = New System.Windows.Forms.NumericUpDown
        Me.nudPDVID = New System.Windows.Forms.NumericUpDown
        Me.nudCijenaJMJ = New System.Windows.Forms.NumericUpDown
        Me.nudKolicinaJMJ = New System.Windows.Forms.NumericUpDown
        Me.nudPDVP = New System.Windows.Forms.NumericUpDown
        Me.Label15 = New System.Windows.Forms.Label
        Me.nudUdioJMJ = New System.Windows.Forms.NumericUpDown
        Me.nudCijena = New System.Windows.Forms.NumericUpDown
        Me.nudKolicina = New System.Windows.Forms.NumericUpDown
        Me.Label8 = New System.Windows.Forms.Label
        Me.nudIDArtikla = New System.Windows.Forms.NumericUpDown
        Me.lblNazivArtikla = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.txtEAN = New System.Windows.Forms.TextBox
        Me.nudRB = New System.Windows.Forms.NumericUpDown
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label16 = New System.Windows.Forms.Label
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.dgvOtpisUGO = New System.Windows.Forms.DataGridView
        Me.BrStavke = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.IDArtikla = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.NazivArtikla = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Kolicina = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.KolicinaJMJ = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.NC = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.NCJMJ = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.UdioJMJ = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Iznos = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Sifra = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.PDVID = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.PDVStopa = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.PDVIznos = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.IDProdArtikla = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.NazivProdArt = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.KolProdArtikla = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.OtpisUGOBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.RenveRiaDataSet = New SmartOffice.RenveRiaDataSet
        Me.btn_ambalaza = New System.Windows.Forms.Button
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.nudIDOtp, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudGodina, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudBroj, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox3.SuspendLayout()
        CType(Me.nudPDV, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudIznos, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudPDVID, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudCijenaJMJ, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudKolicinaJMJ, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudPDVP, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudUdioJMJ, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudCijena, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudKolicina, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudIDArtikla, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudRB, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox4.SuspendLayout()
        CType(Me.dgvOtpisUGO, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.OtpisUGOBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RenveRiaDataSet, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox2.Controls.Add(Me.btn_ambalaza)
        Me.GroupBox2.Controls.Add(Me.btnOtkljucaj)
        Me.GroupBox2.Controls.Add(Me.btnUcitaj)
        Me.GroupBox2.Controls.Add(Me.btnZakljuci)
        Me.GroupBox2.Controls.Add(Me.btnBrisi)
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
        'btnBrisi
        '
        Me.btnBrisi.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnBrisi.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnBrisi.ForeColor = System.Drawing.Color.MidnightBlue
        Me.btnBrisi.Image = My.Resources.Resources.obrisi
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
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox1.Controls.Add(Me.chkDonacija)
        Me.GroupBox1.Controls.Add(Me.btnInfo)
        Me.GroupBox1.Controls.Add(Me.Label12)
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
        Me.GroupBox1.ForeColor = System.Drawing.SystemColors.ControlText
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
        'Label12
        '
        resources.ApplyResources(Me.Label12, "Label12")
        Me.Label12.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label12.Name = "Label12"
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
        Me.GroupBox3.Controls.Add(Me.btnProdArtikli)
        Me.GroupBox3.Controls.Add(Me.Label13)
        Me.GroupBox3.Controls.Add(Me.nudPDV)
        Me.GroupBox3.Controls.Add(Me.nudIznos)
        Me.GroupBox3.Controls.Add(Me.nudPDVID)
        Me.GroupBox3.Controls.Add(Me.nudCijenaJMJ)
        Me.GroupBox3.Controls.Add(Me.nudKolicinaJMJ)
        Me.GroupBox3.Controls.Add(Me.nudPDVP)
        Me.GroupBox3.Controls.Add(Me.Label15)
        Me.GroupBox3.Controls.Add(Me.nudUdioJMJ)
        Me.GroupBox3.Controls.Add(Me.nudCijena)
        Me.GroupBox3.Controls.Add(Me.nudKolicina)
        Me.GroupBox3.Controls.Add(Me.Label8)
        Me.GroupBox3.Controls.Add(Me.nudIDArtikla)
        Me.GroupBox3.Controls.Add(Me.lblNazivArtikla)
        Me.GroupBox3.Controls.Add(Me.Label6)
        Me.GroupBox3.Controls.Add(Me.txtEAN)
        Me.GroupBox3.Controls.Add(Me.nudRB)
        Me.GroupBox3.Controls.Add(Me.Label11)
        Me.GroupBox3.Controls.Add(Me.Label5)
        Me.GroupBox3.Controls.Add(Me.Label9)
        Me.GroupBox3.Controls.Add(Me.Label14)
        Me.GroupBox3.Controls.Add(Me.Label10)
        Me.GroupBox3.Controls.Add(Me.Label16)
        resources.ApplyResources(Me.GroupBox3, "GroupBox3")
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.TabStop = False
        '
        'btnProdArtikli
        '
        Me.btnProdArtikli.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnProdArtikli.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnProdArtikli.ForeColor = System.Drawing.Color.MidnightBlue
        Me.btnProdArtikli.Image = My.Resources.Resources.money_32x32
        resources.ApplyResources(Me.btnProdArtikli, "btnProdArtikli")
        Me.btnProdArtikli.Name = "btnProdArtikli"
        Me.btnProdArtikli.TabStop = False
        Me.btnProdArtikli.UseVisualStyleBackColor = True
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
        Me.nudPDV.TabStop = False
        '
        'nudIznos
        '
        Me.nudIznos.Cursor = System.Windows.Forms.Cursors.Hand
        Me.nudIznos.DecimalPlaces = 2
        resources.ApplyResources(Me.nudIznos, "nudIznos")
        Me.nudIznos.Maximum = New Decimal(New Integer() {-1486618625, 232830643, 0, 0})
        Me.nudIznos.Minimum = New Decimal(New Integer() {-1486618625, 232830643, 0, -2147483648})
        Me.nudIznos.Name = "nudIznos"
        '
        'nudPDVID
        '
        resources.ApplyResources(Me.nudPDVID, "nudPDVID")
        Me.nudPDVID.Maximum = New Decimal(New Integer() {99999999, 0, 0, 0})
        Me.nudPDVID.Name = "nudPDVID"
        Me.nudPDVID.TabStop = False
        '
        'nudCijenaJMJ
        '
        Me.nudCijenaJMJ.Cursor = System.Windows.Forms.Cursors.Hand
        Me.nudCijenaJMJ.DecimalPlaces = 5
        resources.ApplyResources(Me.nudCijenaJMJ, "nudCijenaJMJ")
        Me.nudCijenaJMJ.Maximum = New Decimal(New Integer() {-1486618625, 232830643, 0, 0})
        Me.nudCijenaJMJ.Minimum = New Decimal(New Integer() {-1486618625, 232830643, 0, -2147483648})
        Me.nudCijenaJMJ.Name = "nudCijenaJMJ"
        '
        'nudKolicinaJMJ
        '
        Me.nudKolicinaJMJ.Cursor = System.Windows.Forms.Cursors.Hand
        Me.nudKolicinaJMJ.DecimalPlaces = 5
        resources.ApplyResources(Me.nudKolicinaJMJ, "nudKolicinaJMJ")
        Me.nudKolicinaJMJ.Maximum = New Decimal(New Integer() {-1486618625, 232830643, 0, 0})
        Me.nudKolicinaJMJ.Minimum = New Decimal(New Integer() {-1486618625, 232830643, 0, -2147483648})
        Me.nudKolicinaJMJ.Name = "nudKolicinaJMJ"
        '
        'nudPDVP
        '
        Me.nudPDVP.Cursor = System.Windows.Forms.Cursors.Hand
        Me.nudPDVP.DecimalPlaces = 2
        resources.ApplyResources(Me.nudPDVP, "nudPDVP")
        Me.nudPDVP.Maximum = New Decimal(New Integer() {1410065407, 2, 0, 0})
        Me.nudPDVP.Minimum = New Decimal(New Integer() {1410065407, 2, 0, -2147483648})
        Me.nudPDVP.Name = "nudPDVP"
        Me.nudPDVP.TabStop = False
        '
        'Label15
        '
        resources.ApplyResources(Me.Label15, "Label15")
        Me.Label15.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label15.Name = "Label15"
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
        'nudCijena
        '
        Me.nudCijena.Cursor = System.Windows.Forms.Cursors.Hand
        Me.nudCijena.DecimalPlaces = 2
        resources.ApplyResources(Me.nudCijena, "nudCijena")
        Me.nudCijena.Maximum = New Decimal(New Integer() {-1486618625, 232830643, 0, 0})
        Me.nudCijena.Minimum = New Decimal(New Integer() {-1486618625, 232830643, 0, -2147483648})
        Me.nudCijena.Name = "nudCijena"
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
        'Label11
        '
        resources.ApplyResources(Me.Label11, "Label11")
        Me.Label11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label11.Name = "Label11"
        '
        'Label5
        '
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Name = "Label5"
        '
        'Label9
        '
        resources.ApplyResources(Me.Label9, "Label9")
        Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label9.Name = "Label9"
        '
        'Label14
        '
        resources.ApplyResources(Me.Label14, "Label14")
        Me.Label14.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label14.Name = "Label14"
        '
        'Label10
        '
        resources.ApplyResources(Me.Label10, "Label10")
        Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label10.Name = "Label10"
        '
        'Label16
        '
        resources.ApplyResources(Me.Label16, "Label16")
        Me.Label16.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label16.Name = "Label16"
        '
        'GroupBox4
        '
        Me.GroupBox4.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox4.Controls.Add(Me.dgvOtpisUGO)
        resources.ApplyResources(Me.GroupBox4, "GroupBox4")
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.TabStop = False
        '
        'dgvOtpisUGO
        '
        Me.dgvOtpisUGO.AllowUserToAddRows = False
        Me.dgvOtpisUGO.AllowUserToDeleteRows = False
        Me.dgvOtpisUGO.AllowUserToResizeColumns = False
        Me.dgvOtpisUGO.AllowUserToResizeRows = False
        Me.dgvOtpisUGO.AutoGenerateColumns = False
        Me.dgvOtpisUGO.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.dgvOtpisUGO.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvOtpisUGO.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.BrStavke, Me.IDArtikla, Me.NazivArtikla, Me.Kolicina, Me.KolicinaJMJ, Me.NC, Me.NCJMJ, Me.UdioJMJ, Me.Iznos, Me.Sifra, Me.PDVID, Me.PDVStopa, Me.PDVIznos, Me.IDProdArtikla, Me.NazivProdArt, Me.KolProdArtikla})
        Me.dgvOtpisUGO.Cursor = System.Windows.Forms.Cursors.Hand
        Me.dgvOtpisUGO.DataSource = Me.OtpisUGOBindingSource
        DataGridViewCellStyle121.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle121.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle121.Font = New System.Drawing.Font("Tahoma", 8.25!)
        DataGridViewCellStyle121.ForeColor = System.Drawing.Color.FromArgb(CType(CType(32, Byte), Integer), CType(CType(31, Byte), Integer), CType(CType(53, Byte), Integer))
        DataGridViewCellStyle121.SelectionBackColor = System.Drawing.Color.MidnightBlue
        DataGridViewCellStyle121.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle121.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvOtpisUGO.DefaultCellStyle = DataGridViewCellStyle121
        resources.ApplyResources(Me.dgvOtpisUGO, "dgvOtpisUGO")
        Me.dgvOtpisUGO.GridColor = System.Drawing.Color.LightSteelBlue
        Me.dgvOtpisUGO.MultiSelect = False
        Me.dgvOtpisUGO.Name = "dgvOtpisUGO"
        Me.dgvOtpisUGO.ReadOnly = True
        Me.dgvOtpisUGO.RowHeadersVisible = False
        DataGridViewCellStyle122.ForeColor = System.Drawing.Color.MidnightBlue
        Me.dgvOtpisUGO.RowsDefaultCellStyle = DataGridViewCellStyle122
        Me.dgvOtpisUGO.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvOtpisUGO.TabStop = False
        '
        'BrStavke
        '
        Me.BrStavke.DataPropertyName = "BrStavke"
        DataGridViewCellStyle123.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.BrStavke.DefaultCellStyle = DataGridViewCellStyle123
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
        'NazivArtikla
        '
        Me.NazivArtikla.DataPropertyName = "NazivArtikla"
        DataGridViewCellStyle124.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.NazivArtikla.DefaultCellStyle = DataGridViewCellStyle124
        resources.ApplyResources(Me.NazivArtikla, "NazivArtikla")
        Me.NazivArtikla.Name = "NazivArtikla"
        Me.NazivArtikla.ReadOnly = True
        '
        'Kolicina
        '
        Me.Kolicina.DataPropertyName = "Kolicina"
        DataGridViewCellStyle125.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle125.Format = "N3"
        DataGridViewCellStyle125.NullValue = "0"
        Me.Kolicina.DefaultCellStyle = DataGridViewCellStyle125
        resources.ApplyResources(Me.Kolicina, "Kolicina")
        Me.Kolicina.Name = "Kolicina"
        Me.Kolicina.ReadOnly = True
        '
        'KolicinaJMJ
        '
        Me.KolicinaJMJ.DataPropertyName = "KolicinaJMJ"
        DataGridViewCellStyle126.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle126.Format = "N5"
        DataGridViewCellStyle126.NullValue = "0"
        Me.KolicinaJMJ.DefaultCellStyle = DataGridViewCellStyle126
        resources.ApplyResources(Me.KolicinaJMJ, "KolicinaJMJ")
        Me.KolicinaJMJ.Name = "KolicinaJMJ"
        Me.KolicinaJMJ.ReadOnly = True
        '
        'NC
        '
        Me.NC.DataPropertyName = "NC"
        DataGridViewCellStyle127.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle127.Format = "N2"
        DataGridViewCellStyle127.NullValue = "0"
        Me.NC.DefaultCellStyle = DataGridViewCellStyle127
        resources.ApplyResources(Me.NC, "NC")
        Me.NC.Name = "NC"
        Me.NC.ReadOnly = True
        '
        'NCJMJ
        '
        Me.NCJMJ.DataPropertyName = "NCJMJ"
        DataGridViewCellStyle128.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle128.Format = "N5"
        DataGridViewCellStyle128.NullValue = "0"
        Me.NCJMJ.DefaultCellStyle = DataGridViewCellStyle128
        resources.ApplyResources(Me.NCJMJ, "NCJMJ")
        Me.NCJMJ.Name = "NCJMJ"
        Me.NCJMJ.ReadOnly = True
        '
        'UdioJMJ
        '
        Me.UdioJMJ.DataPropertyName = "UdioJMJ"
        DataGridViewCellStyle129.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle129.Format = "N3"
        DataGridViewCellStyle129.NullValue = "0"
        Me.UdioJMJ.DefaultCellStyle = DataGridViewCellStyle129
        resources.ApplyResources(Me.UdioJMJ, "UdioJMJ")
        Me.UdioJMJ.Name = "UdioJMJ"
        Me.UdioJMJ.ReadOnly = True
        '
        'Iznos
        '
        Me.Iznos.DataPropertyName = "Iznos"
        DataGridViewCellStyle130.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle130.Format = "N2"
        DataGridViewCellStyle130.NullValue = "0"
        Me.Iznos.DefaultCellStyle = DataGridViewCellStyle130
        resources.ApplyResources(Me.Iznos, "Iznos")
        Me.Iznos.Name = "Iznos"
        Me.Iznos.ReadOnly = True
        '
        'Sifra
        '
        Me.Sifra.DataPropertyName = "Sifra"
        resources.ApplyResources(Me.Sifra, "Sifra")
        Me.Sifra.Name = "Sifra"
        Me.Sifra.ReadOnly = True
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
        DataGridViewCellStyle131.Format = "N2"
        DataGridViewCellStyle131.NullValue = "0"
        Me.PDVStopa.DefaultCellStyle = DataGridViewCellStyle131
        resources.ApplyResources(Me.PDVStopa, "PDVStopa")
        Me.PDVStopa.Name = "PDVStopa"
        Me.PDVStopa.ReadOnly = True
        '
        'PDVIznos
        '
        Me.PDVIznos.DataPropertyName = "PDVIznos"
        DataGridViewCellStyle116.Format = "N2"
        DataGridViewCellStyle116.NullValue = "0"
        Me.PDVIznos.DefaultCellStyle = DataGridViewCellStyle116
        resources.ApplyResources(Me.PDVIznos, "PDVIznos")
        Me.PDVIznos.Name = "PDVIznos"
        Me.PDVIznos.ReadOnly = True
        '
        'IDProdArtikla
        '
        Me.IDProdArtikla.DataPropertyName = "IDProdArtikla"
        resources.ApplyResources(Me.IDProdArtikla, "IDProdArtikla")
        Me.IDProdArtikla.Name = "IDProdArtikla"
        Me.IDProdArtikla.ReadOnly = True
        '
        'NazivProdArt
        '
        Me.NazivProdArt.DataPropertyName = "NazivProdArt"
        DataGridViewCellStyle117.NullValue = Nothing
        Me.NazivProdArt.DefaultCellStyle = DataGridViewCellStyle117
        resources.ApplyResources(Me.NazivProdArt, "NazivProdArt")
        Me.NazivProdArt.Name = "NazivProdArt"
        Me.NazivProdArt.ReadOnly = True
        '
        'KolProdArtikla
        '
        Me.KolProdArtikla.DataPropertyName = "KolProdArtikla"
        DataGridViewCellStyle118.Format = "N5"
        DataGridViewCellStyle118.NullValue = "0"
        Me.KolProdArtikla.DefaultCellStyle = DataGridViewCellStyle118
        resources.ApplyResources(Me.KolProdArtikla, "KolProdArtikla")
        Me.KolProdArtikla.Name = "KolProdArtikla"
        Me.KolProdArtikla.ReadOnly = True
        '
        'OtpisUGOBindingSource
        '
        Me.OtpisUGOBindingSource.DataMember = "OtpisUGO"
        Me.OtpisUGOBindingSource.DataSource = Me.RenveRiaDataSet
        '
        'RenveRiaDataSet
        '
        Me.RenveRiaDataSet.DataSetName = "RenveRiaDataSet"
        Me.RenveRiaDataSet.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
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
        'frmOtpisUGO
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.GroupBox2)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.Name = "frmOtpisUGO"
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.nudIDOtp, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudGodina, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudBroj, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        CType(Me.nudPDV, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudIznos, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudPDVID, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudCijenaJMJ, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudKolicinaJMJ, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudPDVP, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudUdioJMJ, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudCijena, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudKolicina, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudIDArtikla, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudRB, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox4.ResumeLayout(False)
        CType(Me.dgvOtpisUGO, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.OtpisUGOBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RenveRiaDataSet, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
