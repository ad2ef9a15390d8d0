Partial Class frmPrimkaUGO_DEV
    Inherits DevExpress.XtraEditors.XtraForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle51 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle67 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle20 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPrimkaUGO_DEV))
        Me.gbStavke = New System.Windows.Forms.GroupBox()
        Me.nudCijena_Valuta = New System.Windows.Forms.NumericUpDown()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.nudCijenaSPDV = New System.Windows.Forms.NumericUpDown()
        Me.lblCijenaSPDV = New System.Windows.Forms.Label()
        Me.btnRabatNaRabat = New System.Windows.Forms.Button()
        Me.lblZaliha = New System.Windows.Forms.Label()
        Me.lblZalihaTXT = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.nudPDV = New System.Windows.Forms.NumericUpDown()
        Me.nudPDVID = New System.Windows.Forms.NumericUpDown()
        Me.nudPDVP = New System.Windows.Forms.NumericUpDown()
        Me.lblNazivArtikla = New System.Windows.Forms.Label()
        Me.nudIznos = New System.Windows.Forms.NumericUpDown()
        Me.nudCijenaJMJ = New System.Windows.Forms.NumericUpDown()
        Me.nudKolicinaJMJ = New System.Windows.Forms.NumericUpDown()
        Me.nudRB = New System.Windows.Forms.NumericUpDown()
        Me.nudIDArtikla = New System.Windows.Forms.NumericUpDown()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.txtEAN = New System.Windows.Forms.TextBox()
        Me.nudRabat = New System.Windows.Forms.NumericUpDown()
        Me.nudUdioJMJ = New System.Windows.Forms.NumericUpDown()
        Me.nudCijena = New System.Windows.Forms.NumericUpDown()
        Me.nudKolicina = New System.Windows.Forms.NumericUpDown()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.dgvPrimkaUGO = New System.Windows.Forms.DataGridView()
        Me.BrStavke = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.IDArtikla = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.NazivArtikla = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Kolicina = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.KolicinaJMJ = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.NC = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.NCJMJ = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Rabat = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.UdioJMJ = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Iznos = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PDVID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PDVStopa = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PDVIznos = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Sifra = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.NCValuta = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.btnOdustani = New System.Windows.Forms.Button()
        Me.btnIspis = New System.Windows.Forms.Button()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.nudIDPrimke = New System.Windows.Forms.NumericUpDown()
        Me.btnUpdateGlave = New System.Windows.Forms.Button()
        Me.dtpDatum = New System.Windows.Forms.DateTimePicker()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.cboDobavljac = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.txtDokument = New System.Windows.Forms.TextBox()
        Me.nudZbrojStavki = New System.Windows.Forms.NumericUpDown()
        Me.nudBruttoIznosDokumenta = New System.Windows.Forms.NumericUpDown()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.nudNettoIznosDokumenta = New System.Windows.Forms.NumericUpDown()
        Me.lblStatusDok = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.nudGodina = New System.Windows.Forms.NumericUpDown()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.btnUlazniPDV = New System.Windows.Forms.Button()
        Me.btnNoviUnos = New System.Windows.Forms.Button()
        Me.nudGridIndex = New System.Windows.Forms.NumericUpDown()
        Me.btnOtkljucaj = New System.Windows.Forms.Button()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.btnZakljuci = New System.Windows.Forms.Button()
        Me.btnBriši = New System.Windows.Forms.Button()
        Me.btnSpremi = New System.Windows.Forms.Button()
        Me.nudBroj = New System.Windows.Forms.NumericUpDown()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.btnInfo = New System.Windows.Forms.Button()
        Me.txtValuta = New System.Windows.Forms.TextBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.nudTecaj = New System.Windows.Forms.NumericUpDown()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cboMT = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ZamijeniArtiklToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ObrišiArtiklToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.txtRacun = New System.Windows.Forms.TextBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.gbStavke.SuspendLayout()
        CType(Me.nudCijena_Valuta, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudCijenaSPDV, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudPDV, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudPDVID, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudPDVP, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudIznos, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudCijenaJMJ, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudKolicinaJMJ, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudRB, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudIDArtikla, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudRabat, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudUdioJMJ, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudCijena, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudKolicina, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvPrimkaUGO, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox3.SuspendLayout()
        CType(Me.nudIDPrimke, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudZbrojStavki, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudBruttoIznosDokumenta, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudNettoIznosDokumenta, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudGodina, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudGridIndex, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        CType(Me.nudBroj, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        CType(Me.nudTecaj, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'gbStavke
        '
        Me.gbStavke.BackColor = System.Drawing.Color.Transparent
        Me.gbStavke.Controls.Add(Me.nudCijena_Valuta)
        Me.gbStavke.Controls.Add(Me.Label27)
        Me.gbStavke.Controls.Add(Me.nudCijenaSPDV)
        Me.gbStavke.Controls.Add(Me.lblCijenaSPDV)
        Me.gbStavke.Controls.Add(Me.btnRabatNaRabat)
        Me.gbStavke.Controls.Add(Me.lblZaliha)
        Me.gbStavke.Controls.Add(Me.lblZalihaTXT)
        Me.gbStavke.Controls.Add(Me.Label19)
        Me.gbStavke.Controls.Add(Me.nudPDV)
        Me.gbStavke.Controls.Add(Me.nudPDVID)
        Me.gbStavke.Controls.Add(Me.nudPDVP)
        Me.gbStavke.Controls.Add(Me.lblNazivArtikla)
        Me.gbStavke.Controls.Add(Me.nudIznos)
        Me.gbStavke.Controls.Add(Me.nudCijenaJMJ)
        Me.gbStavke.Controls.Add(Me.nudKolicinaJMJ)
        Me.gbStavke.Controls.Add(Me.nudRB)
        Me.gbStavke.Controls.Add(Me.nudIDArtikla)
        Me.gbStavke.Controls.Add(Me.Label12)
        Me.gbStavke.Controls.Add(Me.txtEAN)
        Me.gbStavke.Controls.Add(Me.nudRabat)
        Me.gbStavke.Controls.Add(Me.nudUdioJMJ)
        Me.gbStavke.Controls.Add(Me.nudCijena)
        Me.gbStavke.Controls.Add(Me.nudKolicina)
        Me.gbStavke.Controls.Add(Me.Label8)
        Me.gbStavke.Controls.Add(Me.Label16)
        Me.gbStavke.Controls.Add(Me.Label17)
        Me.gbStavke.Controls.Add(Me.Label15)
        Me.gbStavke.Controls.Add(Me.Label14)
        Me.gbStavke.Controls.Add(Me.Label13)
        Me.gbStavke.Controls.Add(Me.Label11)
        Me.gbStavke.Controls.Add(Me.Label10)
        Me.gbStavke.Controls.Add(Me.Label9)
        Me.gbStavke.Controls.Add(Me.Label6)
        resources.ApplyResources(Me.gbStavke, "gbStavke")
        Me.gbStavke.Name = "gbStavke"
        Me.gbStavke.TabStop = False
        '
        'nudCijena_Valuta
        '
        Me.nudCijena_Valuta.Cursor = System.Windows.Forms.Cursors.Hand
        Me.nudCijena_Valuta.DecimalPlaces = 2
        resources.ApplyResources(Me.nudCijena_Valuta, "nudCijena_Valuta")
        Me.nudCijena_Valuta.Maximum = New Decimal(New Integer() {-1486618625, 232830643, 0, 0})
        Me.nudCijena_Valuta.Minimum = New Decimal(New Integer() {-1486618625, 232830643, 0, -2147483648})
        Me.nudCijena_Valuta.Name = "nudCijena_Valuta"
        '
        'Label27
        '
        resources.ApplyResources(Me.Label27, "Label27")
        Me.Label27.ForeColor = System.Drawing.Color.White
        Me.Label27.Name = "Label27"
        '
        'nudCijenaSPDV
        '
        Me.nudCijenaSPDV.Cursor = System.Windows.Forms.Cursors.Hand
        Me.nudCijenaSPDV.DecimalPlaces = 2
        resources.ApplyResources(Me.nudCijenaSPDV, "nudCijenaSPDV")
        Me.nudCijenaSPDV.Maximum = New Decimal(New Integer() {-1486618625, 232830643, 0, 0})
        Me.nudCijenaSPDV.Minimum = New Decimal(New Integer() {-1486618625, 232830643, 0, -2147483648})
        Me.nudCijenaSPDV.Name = "nudCijenaSPDV"
        '
        'lblCijenaSPDV
        '
        resources.ApplyResources(Me.lblCijenaSPDV, "lblCijenaSPDV")
        Me.lblCijenaSPDV.ForeColor = System.Drawing.Color.White
        Me.lblCijenaSPDV.Name = "lblCijenaSPDV"
        '
        'btnRabatNaRabat
        '
        Me.btnRabatNaRabat.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.btnRabatNaRabat, "btnRabatNaRabat")
        Me.btnRabatNaRabat.Name = "btnRabatNaRabat"
        Me.btnRabatNaRabat.TabStop = False
        Me.btnRabatNaRabat.UseVisualStyleBackColor = True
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
        'Label19
        '
        resources.ApplyResources(Me.Label19, "Label19")
        Me.Label19.ForeColor = System.Drawing.Color.White
        Me.Label19.Name = "Label19"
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
        'nudPDVID
        '
        Me.nudPDVID.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.nudPDVID, "nudPDVID")
        Me.nudPDVID.Maximum = New Decimal(New Integer() {99999999, 0, 0, 0})
        Me.nudPDVID.Name = "nudPDVID"
        Me.nudPDVID.TabStop = False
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
        'lblNazivArtikla
        '
        Me.lblNazivArtikla.BackColor = System.Drawing.Color.LightSteelBlue
        Me.lblNazivArtikla.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.lblNazivArtikla, "lblNazivArtikla")
        Me.lblNazivArtikla.ForeColor = System.Drawing.Color.Red
        Me.lblNazivArtikla.Name = "lblNazivArtikla"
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
        'nudRB
        '
        resources.ApplyResources(Me.nudRB, "nudRB")
        Me.nudRB.Maximum = New Decimal(New Integer() {999999, 0, 0, 0})
        Me.nudRB.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudRB.Name = "nudRB"
        Me.nudRB.TabStop = False
        Me.nudRB.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'nudIDArtikla
        '
        Me.nudIDArtikla.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        resources.ApplyResources(Me.nudIDArtikla, "nudIDArtikla")
        Me.nudIDArtikla.Maximum = New Decimal(New Integer() {-1486618625, 232830643, 0, 0})
        Me.nudIDArtikla.Name = "nudIDArtikla"
        Me.nudIDArtikla.TabStop = False
        '
        'Label12
        '
        resources.ApplyResources(Me.Label12, "Label12")
        Me.Label12.ForeColor = System.Drawing.Color.White
        Me.Label12.Name = "Label12"
        '
        'txtEAN
        '
        resources.ApplyResources(Me.txtEAN, "txtEAN")
        Me.txtEAN.Name = "txtEAN"
        '
        'nudRabat
        '
        Me.nudRabat.Cursor = System.Windows.Forms.Cursors.Hand
        Me.nudRabat.DecimalPlaces = 5
        resources.ApplyResources(Me.nudRabat, "nudRabat")
        Me.nudRabat.Maximum = New Decimal(New Integer() {-1486618625, 232830643, 0, 0})
        Me.nudRabat.Minimum = New Decimal(New Integer() {-1486618625, 232830643, 0, -2147483648})
        Me.nudRabat.Name = "nudRabat"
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
        Me.Label8.ForeColor = System.Drawing.Color.White
        Me.Label8.Name = "Label8"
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
        'Label13
        '
        resources.ApplyResources(Me.Label13, "Label13")
        Me.Label13.ForeColor = System.Drawing.Color.White
        Me.Label13.Name = "Label13"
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
        'Label6
        '
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.ForeColor = System.Drawing.Color.White
        Me.Label6.Name = "Label6"
        '
        'dgvPrimkaUGO
        '
        Me.dgvPrimkaUGO.AllowUserToAddRows = False
        Me.dgvPrimkaUGO.AllowUserToDeleteRows = False
        Me.dgvPrimkaUGO.AllowUserToResizeColumns = False
        Me.dgvPrimkaUGO.AllowUserToResizeRows = False
        Me.dgvPrimkaUGO.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle51.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle51.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle51.Font = New System.Drawing.Font("Tahoma", 8.25!)
        DataGridViewCellStyle51.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle51.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle51.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle51.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvPrimkaUGO.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle51
        Me.dgvPrimkaUGO.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvPrimkaUGO.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.BrStavke, Me.IDArtikla, Me.NazivArtikla, Me.Kolicina, Me.KolicinaJMJ, Me.NC, Me.NCJMJ, Me.Rabat, Me.UdioJMJ, Me.Iznos, Me.PDVID, Me.PDVStopa, Me.PDVIznos, Me.Sifra, Me.NCValuta})
        Me.dgvPrimkaUGO.Cursor = System.Windows.Forms.Cursors.Hand
        DataGridViewCellStyle67.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle67.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle67.Font = New System.Drawing.Font("Tahoma", 8.25!)
        DataGridViewCellStyle67.ForeColor = System.Drawing.Color.FromArgb(CType(CType(32, Byte), Integer), CType(CType(31, Byte), Integer), CType(CType(53, Byte), Integer))
        DataGridViewCellStyle67.SelectionBackColor = System.Drawing.Color.MidnightBlue
        DataGridViewCellStyle67.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle67.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvPrimkaUGO.DefaultCellStyle = DataGridViewCellStyle67
        Me.dgvPrimkaUGO.GridColor = System.Drawing.Color.LightSteelBlue
        resources.ApplyResources(Me.dgvPrimkaUGO, "dgvPrimkaUGO")
        Me.dgvPrimkaUGO.MultiSelect = False
        Me.dgvPrimkaUGO.Name = "dgvPrimkaUGO"
        Me.dgvPrimkaUGO.ReadOnly = True
        Me.dgvPrimkaUGO.RowHeadersVisible = False
        DataGridViewCellStyle20.ForeColor = System.Drawing.Color.MidnightBlue
        Me.dgvPrimkaUGO.RowsDefaultCellStyle = DataGridViewCellStyle20
        Me.dgvPrimkaUGO.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvPrimkaUGO.TabStop = False
        '
        'BrStavke
        '
        Me.BrStavke.DataPropertyName = "BrStavke"
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.BrStavke.DefaultCellStyle = DataGridViewCellStyle2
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
        resources.ApplyResources(Me.NazivArtikla, "NazivArtikla")
        Me.NazivArtikla.Name = "NazivArtikla"
        Me.NazivArtikla.ReadOnly = True
        '
        'Kolicina
        '
        Me.Kolicina.DataPropertyName = "Kolicina"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.Kolicina.DefaultCellStyle = DataGridViewCellStyle3
        resources.ApplyResources(Me.Kolicina, "Kolicina")
        Me.Kolicina.Name = "Kolicina"
        Me.Kolicina.ReadOnly = True
        '
        'KolicinaJMJ
        '
        Me.KolicinaJMJ.DataPropertyName = "KolicinaJMJ"
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.KolicinaJMJ.DefaultCellStyle = DataGridViewCellStyle4
        resources.ApplyResources(Me.KolicinaJMJ, "KolicinaJMJ")
        Me.KolicinaJMJ.Name = "KolicinaJMJ"
        Me.KolicinaJMJ.ReadOnly = True
        '
        'NC
        '
        Me.NC.DataPropertyName = "NC"
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.NC.DefaultCellStyle = DataGridViewCellStyle5
        resources.ApplyResources(Me.NC, "NC")
        Me.NC.Name = "NC"
        Me.NC.ReadOnly = True
        '
        'NCJMJ
        '
        Me.NCJMJ.DataPropertyName = "NCJMJ"
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.NCJMJ.DefaultCellStyle = DataGridViewCellStyle6
        resources.ApplyResources(Me.NCJMJ, "NCJMJ")
        Me.NCJMJ.Name = "NCJMJ"
        Me.NCJMJ.ReadOnly = True
        '
        'Rabat
        '
        Me.Rabat.DataPropertyName = "Rabat"
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.Rabat.DefaultCellStyle = DataGridViewCellStyle7
        resources.ApplyResources(Me.Rabat, "Rabat")
        Me.Rabat.Name = "Rabat"
        Me.Rabat.ReadOnly = True
        '
        'UdioJMJ
        '
        Me.UdioJMJ.DataPropertyName = "UdioJMJ"
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.UdioJMJ.DefaultCellStyle = DataGridViewCellStyle8
        resources.ApplyResources(Me.UdioJMJ, "UdioJMJ")
        Me.UdioJMJ.Name = "UdioJMJ"
        Me.UdioJMJ.ReadOnly = True
        '
        'Iznos
        '
        Me.Iznos.DataPropertyName = "Iznos"
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle11.Format = "N2"
        DataGridViewCellStyle11.NullValue = Nothing
        Me.Iznos.DefaultCellStyle = DataGridViewCellStyle11
        resources.ApplyResources(Me.Iznos, "Iznos")
        Me.Iznos.Name = "Iznos"
        Me.Iznos.ReadOnly = True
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
        'Sifra
        '
        Me.Sifra.DataPropertyName = "Sifra"
        resources.ApplyResources(Me.Sifra, "Sifra")
        Me.Sifra.Name = "Sifra"
        Me.Sifra.ReadOnly = True
        '
        'NCValuta
        '
        Me.NCValuta.DataPropertyName = "NCValuta"
        resources.ApplyResources(Me.NCValuta, "NCValuta")
        Me.NCValuta.Name = "NCValuta"
        Me.NCValuta.ReadOnly = True
        '
        'GroupBox3
        '
        Me.GroupBox3.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox3.Controls.Add(Me.dgvPrimkaUGO)
        resources.ApplyResources(Me.GroupBox3, "GroupBox3")
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.TabStop = False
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
        'Label7
        '
        resources.ApplyResources(Me.Label7, "Label7")
        Me.Label7.ForeColor = System.Drawing.Color.White
        Me.Label7.Name = "Label7"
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
        Me.Label4.ForeColor = System.Drawing.Color.White
        Me.Label4.Name = "Label4"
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
        Me.Label5.ForeColor = System.Drawing.Color.White
        Me.Label5.Name = "Label5"
        '
        'Label21
        '
        resources.ApplyResources(Me.Label21, "Label21")
        Me.Label21.ForeColor = System.Drawing.Color.White
        Me.Label21.Name = "Label21"
        '
        'txtDokument
        '
        resources.ApplyResources(Me.txtDokument, "txtDokument")
        Me.txtDokument.Name = "txtDokument"
        '
        'nudZbrojStavki
        '
        Me.nudZbrojStavki.Cursor = System.Windows.Forms.Cursors.Hand
        Me.nudZbrojStavki.DecimalPlaces = 2
        Me.nudZbrojStavki.Increment = New Decimal(New Integer() {0, 0, 0, 0})
        Me.nudZbrojStavki.InterceptArrowKeys = False
        resources.ApplyResources(Me.nudZbrojStavki, "nudZbrojStavki")
        Me.nudZbrojStavki.Maximum = New Decimal(New Integer() {-1486618625, 232830643, 0, 0})
        Me.nudZbrojStavki.Minimum = New Decimal(New Integer() {-1486618625, 232830643, 0, -2147483648})
        Me.nudZbrojStavki.Name = "nudZbrojStavki"
        Me.nudZbrojStavki.ReadOnly = True
        Me.nudZbrojStavki.TabStop = False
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
        'Label22
        '
        resources.ApplyResources(Me.Label22, "Label22")
        Me.Label22.ForeColor = System.Drawing.Color.White
        Me.Label22.Name = "Label22"
        '
        'Label20
        '
        resources.ApplyResources(Me.Label20, "Label20")
        Me.Label20.ForeColor = System.Drawing.Color.White
        Me.Label20.Name = "Label20"
        '
        'nudNettoIznosDokumenta
        '
        Me.nudNettoIznosDokumenta.Cursor = System.Windows.Forms.Cursors.Hand
        Me.nudNettoIznosDokumenta.DecimalPlaces = 2
        resources.ApplyResources(Me.nudNettoIznosDokumenta, "nudNettoIznosDokumenta")
        Me.nudNettoIznosDokumenta.Maximum = New Decimal(New Integer() {-1486618625, 232830643, 0, 0})
        Me.nudNettoIznosDokumenta.Minimum = New Decimal(New Integer() {-1486618625, 232830643, 0, -2147483648})
        Me.nudNettoIznosDokumenta.Name = "nudNettoIznosDokumenta"
        '
        'lblStatusDok
        '
        Me.lblStatusDok.BackColor = System.Drawing.Color.LightSteelBlue
        Me.lblStatusDok.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.lblStatusDok, "lblStatusDok")
        Me.lblStatusDok.ForeColor = System.Drawing.Color.MidnightBlue
        Me.lblStatusDok.Name = "lblStatusDok"
        '
        'Label18
        '
        resources.ApplyResources(Me.Label18, "Label18")
        Me.Label18.ForeColor = System.Drawing.Color.White
        Me.Label18.Name = "Label18"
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
        Me.Label3.ForeColor = System.Drawing.Color.White
        Me.Label3.Name = "Label3"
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
        'nudGridIndex
        '
        resources.ApplyResources(Me.nudGridIndex, "nudGridIndex")
        Me.nudGridIndex.Maximum = New Decimal(New Integer() {-1486618625, 232830643, 0, 0})
        Me.nudGridIndex.Minimum = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.nudGridIndex.Name = "nudGridIndex"
        Me.nudGridIndex.Value = New Decimal(New Integer() {1, 0, 0, -2147483648})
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
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox2.Controls.Add(Me.btnUlazniPDV)
        Me.GroupBox2.Controls.Add(Me.btnNoviUnos)
        Me.GroupBox2.Controls.Add(Me.nudGridIndex)
        Me.GroupBox2.Controls.Add(Me.btnOtkljucaj)
        Me.GroupBox2.Controls.Add(Me.btnZakljuci)
        Me.GroupBox2.Controls.Add(Me.btnBriši)
        Me.GroupBox2.Controls.Add(Me.btnSpremi)
        Me.GroupBox2.Controls.Add(Me.btnIspis)
        Me.GroupBox2.Controls.Add(Me.btnOdustani)
        resources.ApplyResources(Me.GroupBox2, "GroupBox2")
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.TabStop = False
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
        'nudBroj
        '
        Me.nudBroj.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.nudBroj, "nudBroj")
        Me.nudBroj.Maximum = New Decimal(New Integer() {-1486618625, 232830643, 0, 0})
        Me.nudBroj.Name = "nudBroj"
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox1.Controls.Add(Me.txtRacun)
        Me.GroupBox1.Controls.Add(Me.Label24)
        Me.GroupBox1.Controls.Add(Me.btnInfo)
        Me.GroupBox1.Controls.Add(Me.txtValuta)
        Me.GroupBox1.Controls.Add(Me.Label26)
        Me.GroupBox1.Controls.Add(Me.Label23)
        Me.GroupBox1.Controls.Add(Me.nudTecaj)
        Me.GroupBox1.Controls.Add(Me.Label22)
        Me.GroupBox1.Controls.Add(Me.nudBruttoIznosDokumenta)
        Me.GroupBox1.Controls.Add(Me.Label21)
        Me.GroupBox1.Controls.Add(Me.nudZbrojStavki)
        Me.GroupBox1.Controls.Add(Me.Label20)
        Me.GroupBox1.Controls.Add(Me.nudNettoIznosDokumenta)
        Me.GroupBox1.Controls.Add(Me.Label18)
        Me.GroupBox1.Controls.Add(Me.lblStatusDok)
        Me.GroupBox1.Controls.Add(Me.txtDokument)
        Me.GroupBox1.Controls.Add(Me.Label7)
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
        'btnInfo
        '
        Me.btnInfo.Image = My.Resources.Resources.info1
        resources.ApplyResources(Me.btnInfo, "btnInfo")
        Me.btnInfo.Name = "btnInfo"
        Me.btnInfo.TabStop = False
        Me.btnInfo.UseVisualStyleBackColor = True
        '
        'txtValuta
        '
        resources.ApplyResources(Me.txtValuta, "txtValuta")
        Me.txtValuta.Name = "txtValuta"
        '
        'Label26
        '
        resources.ApplyResources(Me.Label26, "Label26")
        Me.Label26.ForeColor = System.Drawing.Color.White
        Me.Label26.Name = "Label26"
        '
        'Label23
        '
        resources.ApplyResources(Me.Label23, "Label23")
        Me.Label23.ForeColor = System.Drawing.Color.White
        Me.Label23.Name = "Label23"
        '
        'nudTecaj
        '
        Me.nudTecaj.Cursor = System.Windows.Forms.Cursors.Hand
        Me.nudTecaj.DecimalPlaces = 5
        resources.ApplyResources(Me.nudTecaj, "nudTecaj")
        Me.nudTecaj.Maximum = New Decimal(New Integer() {-1486618625, 232830643, 0, 0})
        Me.nudTecaj.Minimum = New Decimal(New Integer() {-1486618625, 232830643, 0, -2147483648})
        Me.nudTecaj.Name = "nudTecaj"
        Me.nudTecaj.Value = New Decimal(New Integer() {1, 0, 0, 0})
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
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ZamijeniArtiklToolStripMenuItem, Me.ObrišiArtiklToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        resources.ApplyResources(Me.ContextMenuStrip1, "ContextMenuStrip1")
        '
        'ZamijeniArtiklToolStripMenuItem
        '
        Me.ZamijeniArtiklToolStripMenuItem.Name = "ZamijeniArtiklToolStripMenuItem"
        resources.ApplyResources(Me.ZamijeniArtiklToolStripMenuItem, "ZamijeniArtiklToolStripMenuItem")
        '
        'ObrišiArtiklToolStripMenuItem
        '
        Me.ObrišiArtiklToolStripMenuItem.Name = "ObrišiArtiklToolStripMenuItem"
        resources.ApplyResources(Me.ObrišiArtiklToolStripMenuItem, "ObrišiArtiklToolStripMenuItem")
        '
        'txtRacun
        '
        resources.ApplyResources(Me.txtRacun, "txtRacun")
        Me.txtRacun.Name = "txtRacun"
        '
        'Label24
        '
        resources.ApplyResources(Me.Label24, "Label24")
        Me.Label24.ForeColor = System.Drawing.Color.White
        Me.Label24.Name = "Label24"
        '
        'frmPrimkaUGO_DEV
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.gbStavke)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Name = "frmPrimkaUGO_DEV"
        Me.gbStavke.ResumeLayout(False)
        Me.gbStavke.PerformLayout()
        CType(Me.nudCijena_Valuta, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudCijenaSPDV, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudPDV, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudPDVID, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudPDVP, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudIznos, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudCijenaJMJ, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudKolicinaJMJ, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudRB, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudIDArtikla, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudRabat, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudUdioJMJ, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudCijena, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudKolicina, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvPrimkaUGO, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox3.ResumeLayout(False)
        CType(Me.nudIDPrimke, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudZbrojStavki, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudBruttoIznosDokumenta, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudNettoIznosDokumenta, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudGodina, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudGridIndex, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        CType(Me.nudBroj, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.nudTecaj, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
