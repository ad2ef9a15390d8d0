<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmInventuraUskladjenjeUGO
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
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmInventuraUskladjenjeUGO))
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.btnUcitaj = New System.Windows.Forms.Button()
        Me.btnZakljuci = New System.Windows.Forms.Button()
        Me.btnBriši = New System.Windows.Forms.Button()
        Me.btnSpremi = New System.Windows.Forms.Button()
        Me.btnIspis = New System.Windows.Forms.Button()
        Me.btnOdustani = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.nudIDUskladjenje = New System.Windows.Forms.NumericUpDown()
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
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.lblZaliha = New System.Windows.Forms.Label()
        Me.lblZalihaTXT = New System.Windows.Forms.Label()
        Me.nudPDVP = New System.Windows.Forms.NumericUpDown()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.nudPDV = New System.Windows.Forms.NumericUpDown()
        Me.nudPDVID = New System.Windows.Forms.NumericUpDown()
        Me.nudCijenaJMJ = New System.Windows.Forms.NumericUpDown()
        Me.nudKolicinaJMJ = New System.Windows.Forms.NumericUpDown()
        Me.nudUdioJMJ = New System.Windows.Forms.NumericUpDown()
        Me.nudCijena = New System.Windows.Forms.NumericUpDown()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.nudIDArtikla = New System.Windows.Forms.NumericUpDown()
        Me.nudKolicina = New System.Windows.Forms.NumericUpDown()
        Me.lblNazivArtikla = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtEAN = New System.Windows.Forms.TextBox()
        Me.nudRB = New System.Windows.Forms.NumericUpDown()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.dgvInventura = New System.Windows.Forms.DataGridView()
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
        Me.NC = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Iznos = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.UnesenaKolicina = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.UnesenaCijena = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.UdioJMJ = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PDVID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.InventuraUGOBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.RenveRiaDataSet = New SmartOffice.RenveRiaDataSet()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.nudIDUskladjenje, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudGodina, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudBroj, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox4.SuspendLayout()
        CType(Me.nudPDVP, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudPDV, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudPDVID, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudCijenaJMJ, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudKolicinaJMJ, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudUdioJMJ, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudCijena, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudIDArtikla, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudKolicina, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudRB, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        CType(Me.dgvInventura, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.InventuraUGOBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RenveRiaDataSet, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox3
        '
        Me.GroupBox3.BackColor = System.Drawing.Color.Transparent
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
        'btnUcitaj
        '
        Me.btnUcitaj.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnUcitaj.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnUcitaj.ForeColor = System.Drawing.Color.MidnightBlue
        Me.btnUcitaj.Image = Global.SmartOffice.My.Resources.Resources.swipe_machine_32x32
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
        Me.btnZakljuci.Image = Global.SmartOffice.My.Resources.Resources.lock_break_icon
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
        Me.btnBriši.Image = Global.SmartOffice.My.Resources.Resources.obrisi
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
        Me.btnSpremi.Image = Global.SmartOffice.My.Resources.Resources.Actions_save_all_icon
        resources.ApplyResources(Me.btnSpremi, "btnSpremi")
        Me.btnSpremi.Name = "btnSpremi"
        Me.btnSpremi.UseVisualStyleBackColor = True
        '
        'btnIspis
        '
        Me.btnIspis.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnIspis.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnIspis.ForeColor = System.Drawing.Color.MidnightBlue
        Me.btnIspis.Image = Global.SmartOffice.My.Resources.Resources._print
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
        Me.btnOdustani.Image = Global.SmartOffice.My.Resources.Resources.cancel_32
        resources.ApplyResources(Me.btnOdustani, "btnOdustani")
        Me.btnOdustani.Name = "btnOdustani"
        Me.btnOdustani.TabStop = False
        Me.btnOdustani.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.nudIDUskladjenje)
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
        'Label5
        '
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.ForeColor = System.Drawing.Color.White
        Me.Label5.Name = "Label5"
        '
        'nudIDUskladjenje
        '
        Me.nudIDUskladjenje.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        resources.ApplyResources(Me.nudIDUskladjenje, "nudIDUskladjenje")
        Me.nudIDUskladjenje.Maximum = New Decimal(New Integer() {-1486618625, 232830643, 0, 0})
        Me.nudIDUskladjenje.Name = "nudIDUskladjenje"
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
        Me.Label7.ForeColor = System.Drawing.Color.White
        Me.Label7.Name = "Label7"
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
        'nudBroj
        '
        Me.nudBroj.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.nudBroj, "nudBroj")
        Me.nudBroj.Maximum = New Decimal(New Integer() {1410065407, 2, 0, 0})
        Me.nudBroj.Name = "nudBroj"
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
        'GroupBox4
        '
        Me.GroupBox4.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox4.Controls.Add(Me.lblZaliha)
        Me.GroupBox4.Controls.Add(Me.lblZalihaTXT)
        Me.GroupBox4.Controls.Add(Me.nudPDVP)
        Me.GroupBox4.Controls.Add(Me.Label16)
        Me.GroupBox4.Controls.Add(Me.Label13)
        Me.GroupBox4.Controls.Add(Me.nudPDV)
        Me.GroupBox4.Controls.Add(Me.nudPDVID)
        Me.GroupBox4.Controls.Add(Me.nudCijenaJMJ)
        Me.GroupBox4.Controls.Add(Me.nudKolicinaJMJ)
        Me.GroupBox4.Controls.Add(Me.nudUdioJMJ)
        Me.GroupBox4.Controls.Add(Me.nudCijena)
        Me.GroupBox4.Controls.Add(Me.Label11)
        Me.GroupBox4.Controls.Add(Me.Label6)
        Me.GroupBox4.Controls.Add(Me.Label10)
        Me.GroupBox4.Controls.Add(Me.Label12)
        Me.GroupBox4.Controls.Add(Me.Label15)
        Me.GroupBox4.Controls.Add(Me.Label8)
        Me.GroupBox4.Controls.Add(Me.nudIDArtikla)
        Me.GroupBox4.Controls.Add(Me.nudKolicina)
        Me.GroupBox4.Controls.Add(Me.lblNazivArtikla)
        Me.GroupBox4.Controls.Add(Me.Label9)
        Me.GroupBox4.Controls.Add(Me.txtEAN)
        Me.GroupBox4.Controls.Add(Me.nudRB)
        resources.ApplyResources(Me.GroupBox4, "GroupBox4")
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.TabStop = False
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
        'Label16
        '
        resources.ApplyResources(Me.Label16, "Label16")
        Me.Label16.ForeColor = System.Drawing.Color.White
        Me.Label16.Name = "Label16"
        '
        'Label13
        '
        resources.ApplyResources(Me.Label13, "Label13")
        Me.Label13.ForeColor = System.Drawing.Color.White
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
        'nudPDVID
        '
        resources.ApplyResources(Me.nudPDVID, "nudPDVID")
        Me.nudPDVID.Maximum = New Decimal(New Integer() {9999999, 0, 0, 0})
        Me.nudPDVID.Name = "nudPDVID"
        Me.nudPDVID.TabStop = False
        '
        'nudCijenaJMJ
        '
        Me.nudCijenaJMJ.Cursor = System.Windows.Forms.Cursors.Hand
        Me.nudCijenaJMJ.DecimalPlaces = 5
        resources.ApplyResources(Me.nudCijenaJMJ, "nudCijenaJMJ")
        Me.nudCijenaJMJ.Maximum = New Decimal(New Integer() {-1486618625, 232830643, 0, 0})
        Me.nudCijenaJMJ.Minimum = New Decimal(New Integer() {1874919423, 2328306, 0, -2147483648})
        Me.nudCijenaJMJ.Name = "nudCijenaJMJ"
        '
        'nudKolicinaJMJ
        '
        Me.nudKolicinaJMJ.Cursor = System.Windows.Forms.Cursors.Hand
        Me.nudKolicinaJMJ.DecimalPlaces = 5
        resources.ApplyResources(Me.nudKolicinaJMJ, "nudKolicinaJMJ")
        Me.nudKolicinaJMJ.Maximum = New Decimal(New Integer() {-1486618625, 232830643, 0, 0})
        Me.nudKolicinaJMJ.Minimum = New Decimal(New Integer() {1874919423, 2328306, 0, -2147483648})
        Me.nudKolicinaJMJ.Name = "nudKolicinaJMJ"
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
        Me.nudCijena.Minimum = New Decimal(New Integer() {1874919423, 2328306, 0, -2147483648})
        Me.nudCijena.Name = "nudCijena"
        '
        'Label11
        '
        resources.ApplyResources(Me.Label11, "Label11")
        Me.Label11.ForeColor = System.Drawing.Color.White
        Me.Label11.Name = "Label11"
        '
        'Label6
        '
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.ForeColor = System.Drawing.Color.White
        Me.Label6.Name = "Label6"
        '
        'Label10
        '
        resources.ApplyResources(Me.Label10, "Label10")
        Me.Label10.ForeColor = System.Drawing.Color.White
        Me.Label10.Name = "Label10"
        '
        'Label12
        '
        resources.ApplyResources(Me.Label12, "Label12")
        Me.Label12.ForeColor = System.Drawing.Color.White
        Me.Label12.Name = "Label12"
        '
        'Label15
        '
        resources.ApplyResources(Me.Label15, "Label15")
        Me.Label15.ForeColor = System.Drawing.Color.White
        Me.Label15.Name = "Label15"
        '
        'Label8
        '
        resources.ApplyResources(Me.Label8, "Label8")
        Me.Label8.ForeColor = System.Drawing.Color.White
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
        'nudKolicina
        '
        Me.nudKolicina.Cursor = System.Windows.Forms.Cursors.Hand
        Me.nudKolicina.DecimalPlaces = 3
        resources.ApplyResources(Me.nudKolicina, "nudKolicina")
        Me.nudKolicina.Maximum = New Decimal(New Integer() {1874919423, 2328306, 0, 0})
        Me.nudKolicina.Minimum = New Decimal(New Integer() {1874919423, 2328306, 0, -2147483648})
        Me.nudKolicina.Name = "nudKolicina"
        '
        'lblNazivArtikla
        '
        Me.lblNazivArtikla.BackColor = System.Drawing.Color.LightSteelBlue
        Me.lblNazivArtikla.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.lblNazivArtikla, "lblNazivArtikla")
        Me.lblNazivArtikla.ForeColor = System.Drawing.Color.Red
        Me.lblNazivArtikla.Name = "lblNazivArtikla"
        '
        'Label9
        '
        resources.ApplyResources(Me.Label9, "Label9")
        Me.Label9.ForeColor = System.Drawing.Color.White
        Me.Label9.Name = "Label9"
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
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox2.Controls.Add(Me.dgvInventura)
        resources.ApplyResources(Me.GroupBox2, "GroupBox2")
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.TabStop = False
        '
        'dgvInventura
        '
        Me.dgvInventura.AllowUserToAddRows = False
        Me.dgvInventura.AllowUserToDeleteRows = False
        Me.dgvInventura.AllowUserToResizeColumns = False
        Me.dgvInventura.AllowUserToResizeRows = False
        Me.dgvInventura.AutoGenerateColumns = False
        Me.dgvInventura.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.dgvInventura.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvInventura.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.BrStavke, Me.EAN, Me.Naziv, Me.IDArtikla, Me.KolicinaPrije, Me.KolicinaPoslije, Me.PDVStopa, Me.PDVIznos, Me.Ambalaza, Me.MPC, Me.NC, Me.Iznos, Me.UnesenaKolicina, Me.UnesenaCijena, Me.UdioJMJ, Me.PDVID})
        Me.dgvInventura.Cursor = System.Windows.Forms.Cursors.Hand
        Me.dgvInventura.DataSource = Me.InventuraUGOBindingSource
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.Color.MidnightBlue
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvInventura.DefaultCellStyle = DataGridViewCellStyle4
        resources.ApplyResources(Me.dgvInventura, "dgvInventura")
        Me.dgvInventura.GridColor = System.Drawing.Color.LightSteelBlue
        Me.dgvInventura.MultiSelect = False
        Me.dgvInventura.Name = "dgvInventura"
        Me.dgvInventura.ReadOnly = True
        Me.dgvInventura.RowHeadersVisible = False
        DataGridViewCellStyle1.ForeColor = System.Drawing.Color.MidnightBlue
        Me.dgvInventura.RowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvInventura.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvInventura.TabStop = False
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
        'EAN
        '
        Me.EAN.DataPropertyName = "EAN"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.EAN.DefaultCellStyle = DataGridViewCellStyle3
        resources.ApplyResources(Me.EAN, "EAN")
        Me.EAN.Name = "EAN"
        Me.EAN.ReadOnly = True
        '
        'Naziv
        '
        Me.Naziv.DataPropertyName = "Naziv"
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.Naziv.DefaultCellStyle = DataGridViewCellStyle5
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
        DataGridViewCellStyle6.Format = "N3"
        DataGridViewCellStyle6.NullValue = "0"
        Me.KolicinaPrije.DefaultCellStyle = DataGridViewCellStyle6
        resources.ApplyResources(Me.KolicinaPrije, "KolicinaPrije")
        Me.KolicinaPrije.Name = "KolicinaPrije"
        Me.KolicinaPrije.ReadOnly = True
        '
        'KolicinaPoslije
        '
        Me.KolicinaPoslije.DataPropertyName = "KolicinaPoslije"
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle7.Format = "N3"
        DataGridViewCellStyle7.NullValue = "0"
        Me.KolicinaPoslije.DefaultCellStyle = DataGridViewCellStyle7
        resources.ApplyResources(Me.KolicinaPoslije, "KolicinaPoslije")
        Me.KolicinaPoslije.Name = "KolicinaPoslije"
        Me.KolicinaPoslije.ReadOnly = True
        '
        'PDVStopa
        '
        Me.PDVStopa.DataPropertyName = "PDVStopa"
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.PDVStopa.DefaultCellStyle = DataGridViewCellStyle8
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
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.Ambalaza.DefaultCellStyle = DataGridViewCellStyle9
        resources.ApplyResources(Me.Ambalaza, "Ambalaza")
        Me.Ambalaza.Name = "Ambalaza"
        Me.Ambalaza.ReadOnly = True
        '
        'MPC
        '
        Me.MPC.DataPropertyName = "MPC"
        resources.ApplyResources(Me.MPC, "MPC")
        Me.MPC.Name = "MPC"
        Me.MPC.ReadOnly = True
        '
        'NC
        '
        Me.NC.DataPropertyName = "NC"
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle10.Format = "N2"
        DataGridViewCellStyle10.NullValue = "0"
        Me.NC.DefaultCellStyle = DataGridViewCellStyle10
        resources.ApplyResources(Me.NC, "NC")
        Me.NC.Name = "NC"
        Me.NC.ReadOnly = True
        '
        'Iznos
        '
        Me.Iznos.DataPropertyName = "Iznos"
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle11.Format = "N2"
        DataGridViewCellStyle11.NullValue = "0"
        Me.Iznos.DefaultCellStyle = DataGridViewCellStyle11
        resources.ApplyResources(Me.Iznos, "Iznos")
        Me.Iznos.Name = "Iznos"
        Me.Iznos.ReadOnly = True
        '
        'UnesenaKolicina
        '
        Me.UnesenaKolicina.DataPropertyName = "UnesenaKolicina"
        resources.ApplyResources(Me.UnesenaKolicina, "UnesenaKolicina")
        Me.UnesenaKolicina.Name = "UnesenaKolicina"
        Me.UnesenaKolicina.ReadOnly = True
        '
        'UnesenaCijena
        '
        Me.UnesenaCijena.DataPropertyName = "UnesenaCijena"
        resources.ApplyResources(Me.UnesenaCijena, "UnesenaCijena")
        Me.UnesenaCijena.Name = "UnesenaCijena"
        Me.UnesenaCijena.ReadOnly = True
        '
        'UdioJMJ
        '
        Me.UdioJMJ.DataPropertyName = "UdioJMJ"
        resources.ApplyResources(Me.UdioJMJ, "UdioJMJ")
        Me.UdioJMJ.Name = "UdioJMJ"
        Me.UdioJMJ.ReadOnly = True
        '
        'PDVID
        '
        Me.PDVID.DataPropertyName = "PDVID"
        resources.ApplyResources(Me.PDVID, "PDVID")
        Me.PDVID.Name = "PDVID"
        Me.PDVID.ReadOnly = True
        '
        'InventuraUGOBindingSource
        '
        Me.InventuraUGOBindingSource.DataMember = "InventuraUGO"
        Me.InventuraUGOBindingSource.DataSource = Me.RenveRiaDataSet
        '
        'RenveRiaDataSet
        '
        Me.RenveRiaDataSet.DataSetName = "RenveRiaDataSet"
        Me.RenveRiaDataSet.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'frmInventuraUskladjenjeUGO
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightSlateGray
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.GroupBox3)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.Name = "frmInventuraUskladjenjeUGO"
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.nudIDUskladjenje, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudGodina, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudBroj, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        CType(Me.nudPDVP, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudPDV, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudPDVID, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudCijenaJMJ, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudKolicinaJMJ, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudUdioJMJ, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudCijena, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudIDArtikla, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudKolicina, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudRB, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        CType(Me.dgvInventura, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.InventuraUGOBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RenveRiaDataSet, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents btnUcitaj As System.Windows.Forms.Button
    Friend WithEvents btnZakljuci As System.Windows.Forms.Button
    Friend WithEvents btnBriši As System.Windows.Forms.Button
    Friend WithEvents btnSpremi As System.Windows.Forms.Button
    Friend WithEvents btnIspis As System.Windows.Forms.Button
    Friend WithEvents btnOdustani As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents nudIDUskladjenje As System.Windows.Forms.NumericUpDown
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
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents nudPDVP As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents nudPDV As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudPDVID As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudCijenaJMJ As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudKolicinaJMJ As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudUdioJMJ As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudCijena As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents nudIDArtikla As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudKolicina As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblNazivArtikla As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtEAN As System.Windows.Forms.TextBox
    Friend WithEvents nudRB As System.Windows.Forms.NumericUpDown
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents dgvInventura As System.Windows.Forms.DataGridView
    Friend WithEvents InventuraUGOBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents RenveRiaDataSet As SmartOffice.RenveRiaDataSet
    Friend WithEvents lblZaliha As System.Windows.Forms.Label
    Friend WithEvents lblZalihaTXT As System.Windows.Forms.Label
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
    Friend WithEvents NC As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Iznos As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents UnesenaKolicina As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents UnesenaCijena As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents UdioJMJ As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PDVID As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
