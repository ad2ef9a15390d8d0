Partial Class frmPrimkaKalkulacijaDev
    Inherits DevExpress.XtraEditors.XtraForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPrimkaKalkulacijaDev))
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle17 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.btnTecajDrzave = New System.Windows.Forms.Button
        Me.btnInfo = New System.Windows.Forms.Button
        Me.lblStatusDok = New System.Windows.Forms.Label
        Me.nudIznosRacuna = New System.Windows.Forms.NumericUpDown
        Me.Label14 = New System.Windows.Forms.Label
        Me.nudZavisniTroskovi = New System.Windows.Forms.NumericUpDown
        Me.Label12 = New System.Windows.Forms.Label
        Me.btnTroskovi = New System.Windows.Forms.Button
        Me.nudTecaj = New System.Windows.Forms.NumericUpDown
        Me.Label10 = New System.Windows.Forms.Label
        Me.txtValuta = New System.Windows.Forms.TextBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.btnUpdateGlave = New System.Windows.Forms.Button
        Me.Label9 = New System.Windows.Forms.Label
        Me.dtpVrijediOd = New System.Windows.Forms.DateTimePicker
        Me.Label7 = New System.Windows.Forms.Label
        Me.nudIDKalk = New System.Windows.Forms.NumericUpDown
        Me.txtNapomena = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.cboDobavljac = New System.Windows.Forms.ComboBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.dtpDatum = New System.Windows.Forms.DateTimePicker
        Me.Label4 = New System.Windows.Forms.Label
        Me.nudGodina = New System.Windows.Forms.NumericUpDown
        Me.Label3 = New System.Windows.Forms.Label
        Me.nudBroj = New System.Windows.Forms.NumericUpDown
        Me.Label2 = New System.Windows.Forms.Label
        Me.cboMT = New System.Windows.Forms.ComboBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.lblZaliha = New System.Windows.Forms.Label
        Me.lblZalihaTXT = New System.Windows.Forms.Label
        Me.nudZadnjaMPC = New System.Windows.Forms.NumericUpDown
        Me.Label31 = New System.Windows.Forms.Label
        Me.nudVPC_Valuta = New System.Windows.Forms.NumericUpDown
        Me.nudMPC_Valuta = New System.Windows.Forms.NumericUpDown
        Me.nudAmbalaza_Valuta = New System.Windows.Forms.NumericUpDown
        Me.nudPDV_Valuta = New System.Windows.Forms.NumericUpDown
        Me.nudMarza_Valuta = New System.Windows.Forms.NumericUpDown
        Me.nudTrosak_Valuta = New System.Windows.Forms.NumericUpDown
        Me.nudTrosarina_Valuta = New System.Windows.Forms.NumericUpDown
        Me.nudCarina_Valuta = New System.Windows.Forms.NumericUpDown
        Me.nudUKNC = New System.Windows.Forms.NumericUpDown
        Me.nudNCValuta = New System.Windows.Forms.NumericUpDown
        Me.nudNC = New System.Windows.Forms.NumericUpDown
        Me.Label18 = New System.Windows.Forms.Label
        Me.nudUKVPC = New System.Windows.Forms.NumericUpDown
        Me.nudVPC = New System.Windows.Forms.NumericUpDown
        Me.Label32 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.nudUKTrosak = New System.Windows.Forms.NumericUpDown
        Me.nudUKTrosarina = New System.Windows.Forms.NumericUpDown
        Me.nudUKCarina = New System.Windows.Forms.NumericUpDown
        Me.nudUKRbt = New System.Windows.Forms.NumericUpDown
        Me.nudUKMPC = New System.Windows.Forms.NumericUpDown
        Me.nudUKAmbalaza = New System.Windows.Forms.NumericUpDown
        Me.nudUKPDV = New System.Windows.Forms.NumericUpDown
        Me.nudUKMarza = New System.Windows.Forms.NumericUpDown
        Me.nudUKFakturna = New System.Windows.Forms.NumericUpDown
        Me.nudPDVP = New System.Windows.Forms.NumericUpDown
        Me.nudMarzaP = New System.Windows.Forms.NumericUpDown
        Me.nudTrosak = New System.Windows.Forms.NumericUpDown
        Me.Label17 = New System.Windows.Forms.Label
        Me.nudTrosarinaP = New System.Windows.Forms.NumericUpDown
        Me.nudTrosarina = New System.Windows.Forms.NumericUpDown
        Me.Label16 = New System.Windows.Forms.Label
        Me.nudCarinaP = New System.Windows.Forms.NumericUpDown
        Me.nudCarina = New System.Windows.Forms.NumericUpDown
        Me.Label15 = New System.Windows.Forms.Label
        Me.nudRbtValuta = New System.Windows.Forms.NumericUpDown
        Me.nudFakturnaValuta = New System.Windows.Forms.NumericUpDown
        Me.nudPDVID = New System.Windows.Forms.NumericUpDown
        Me.nudRabatP = New System.Windows.Forms.NumericUpDown
        Me.nudRbt = New System.Windows.Forms.NumericUpDown
        Me.nudIDArtikla = New System.Windows.Forms.NumericUpDown
        Me.Label13 = New System.Windows.Forms.Label
        Me.Label24 = New System.Windows.Forms.Label
        Me.Label23 = New System.Windows.Forms.Label
        Me.nudMPC = New System.Windows.Forms.NumericUpDown
        Me.nudAmbalaza = New System.Windows.Forms.NumericUpDown
        Me.nudPDV = New System.Windows.Forms.NumericUpDown
        Me.nudMarza = New System.Windows.Forms.NumericUpDown
        Me.Label22 = New System.Windows.Forms.Label
        Me.Label21 = New System.Windows.Forms.Label
        Me.Label20 = New System.Windows.Forms.Label
        Me.Label19 = New System.Windows.Forms.Label
        Me.nudFakturna = New System.Windows.Forms.NumericUpDown
        Me.Label30 = New System.Windows.Forms.Label
        Me.Label26 = New System.Windows.Forms.Label
        Me.nudKolicina = New System.Windows.Forms.NumericUpDown
        Me.Label28 = New System.Windows.Forms.Label
        Me.nudRB = New System.Windows.Forms.NumericUpDown
        Me.lblNazivArtikla = New System.Windows.Forms.Label
        Me.txtEAN = New System.Windows.Forms.TextBox
        Me.Label25 = New System.Windows.Forms.Label
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.btnDeklaracije = New System.Windows.Forms.Button
        Me.btnRasporedTroskova = New System.Windows.Forms.Button
        Me.nudRasporedjeniIznos = New System.Windows.Forms.NumericUpDown
        Me.Label29 = New System.Windows.Forms.Label
        Me.nudRasporedjeniTroskovi = New System.Windows.Forms.NumericUpDown
        Me.Label27 = New System.Windows.Forms.Label
        Me.btnZakljuci = New System.Windows.Forms.Button
        Me.btnBrisi = New System.Windows.Forms.Button
        Me.btnSpremi = New System.Windows.Forms.Button
        Me.btnIspis = New System.Windows.Forms.Button
        Me.btnOdustani = New System.Windows.Forms.Button
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.dgvPrimkaKalk = New System.Windows.Forms.DataGridView
        Me.RB = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.IDArtikla = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Naziv = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Kolicina = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.FakturnaCijena = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.UkupniRabat_P = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.UkupniRabat_KN = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.NC = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Marza_P = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Marza_KN = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.PDV_ID = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.PDV_P = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.PDV_KN = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Ambalaza = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.MPC = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.FakturnaCijena_Valuta = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.RBTOsnovni_Valuta = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.NC_Valuta = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Carina_P = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Carina_KN = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Trosarina_P = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Trosarina_KN = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.ZavisniTrosak = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.EAN = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.lblValuta = New System.Windows.Forms.Label
        Me.btnBrisi2 = New System.Windows.Forms.Button
        Me.nudMPC2 = New System.Windows.Forms.NumericUpDown
        Me.Label33 = New System.Windows.Forms.Label
        Me.btnSpremi2 = New System.Windows.Forms.Button
        Me.cboDrzava = New System.Windows.Forms.ComboBox
        Me.Label49 = New System.Windows.Forms.Label
        Me.dgvMPCDrzave = New System.Windows.Forms.DataGridView
        Me.IDDrzave = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Drzava = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.MPC2 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.GroupBox1.SuspendLayout()
        CType(Me.nudIznosRacuna, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudZavisniTroskovi, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudTecaj, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudIDKalk, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudGodina, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudBroj, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudZadnjaMPC, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudVPC_Valuta, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudMPC_Valuta, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudAmbalaza_Valuta, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudPDV_Valuta, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudMarza_Valuta, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudTrosak_Valuta, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudTrosarina_Valuta, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudCarina_Valuta, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudUKNC, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudNCValuta, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudNC, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudUKVPC, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudVPC, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudUKTrosak, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudUKTrosarina, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudUKCarina, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudUKRbt, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudUKMPC, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudUKAmbalaza, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudUKPDV, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudUKMarza, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudUKFakturna, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudPDVP, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudMarzaP, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudTrosak, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudTrosarinaP, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudTrosarina, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudCarinaP, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudCarina, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudRbtValuta, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudFakturnaValuta, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudPDVID, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudRabatP, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudRbt, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudIDArtikla, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudMPC, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudAmbalaza, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudPDV, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudMarza, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudFakturna, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudKolicina, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudRB, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox4.SuspendLayout()
        CType(Me.nudRasporedjeniIznos, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudRasporedjeniTroskovi, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox3.SuspendLayout()
        CType(Me.dgvPrimkaKalk, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        CType(Me.nudMPC2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvMPCDrzave, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox1.Controls.Add(Me.btnTecajDrzave)
        Me.GroupBox1.Controls.Add(Me.btnInfo)
        Me.GroupBox1.Controls.Add(Me.lblStatusDok)
        Me.GroupBox1.Controls.Add(Me.nudIznosRacuna)
        Me.GroupBox1.Controls.Add(Me.Label14)
        Me.GroupBox1.Controls.Add(Me.nudZavisniTroskovi)
        Me.GroupBox1.Controls.Add(Me.Label12)
        Me.GroupBox1.Controls.Add(Me.btnTroskovi)
        Me.GroupBox1.Controls.Add(Me.nudTecaj)
        Me.GroupBox1.Controls.Add(Me.Label10)
        Me.GroupBox1.Controls.Add(Me.txtValuta)
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Controls.Add(Me.btnUpdateGlave)
        Me.GroupBox1.Controls.Add(Me.Label9)
        Me.GroupBox1.Controls.Add(Me.dtpVrijediOd)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.nudIDKalk)
        Me.GroupBox1.Controls.Add(Me.txtNapomena)
        Me.GroupBox1.Controls.Add(Me.Label6)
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
        'btnTecajDrzave
        '
        Me.btnTecajDrzave.Image = My.Resources.Resources.euro_32x32
        resources.ApplyResources(Me.btnTecajDrzave, "btnTecajDrzave")
        Me.btnTecajDrzave.Name = "btnTecajDrzave"
        Me.btnTecajDrzave.TabStop = False
        Me.btnTecajDrzave.UseVisualStyleBackColor = True
        '
        'btnInfo
        '
        Me.btnInfo.Image = My.Resources.Resources.info1
        resources.ApplyResources(Me.btnInfo, "btnInfo")
        Me.btnInfo.Name = "btnInfo"
        Me.btnInfo.TabStop = False
        Me.btnInfo.UseVisualStyleBackColor = True
        '
        'lblStatusDok
        '
        Me.lblStatusDok.BackColor = System.Drawing.Color.LightSteelBlue
        Me.lblStatusDok.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.lblStatusDok, "lblStatusDok")
        Me.lblStatusDok.ForeColor = System.Drawing.Color.MidnightBlue
        Me.lblStatusDok.Name = "lblStatusDok"
        '
        'nudIznosRacuna
        '
        Me.nudIznosRacuna.DecimalPlaces = 2
        resources.ApplyResources(Me.nudIznosRacuna, "nudIznosRacuna")
        Me.nudIznosRacuna.Maximum = New Decimal(New Integer() {-1486618625, 232830643, 0, 0})
        Me.nudIznosRacuna.Minimum = New Decimal(New Integer() {-1486618625, 232830643, 0, -2147483648})
        Me.nudIznosRacuna.Name = "nudIznosRacuna"
        Me.nudIznosRacuna.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label14
        '
        resources.ApplyResources(Me.Label14, "Label14")
        Me.Label14.ForeColor = System.Drawing.Color.White
        Me.Label14.Name = "Label14"
        '
        'nudZavisniTroskovi
        '
        Me.nudZavisniTroskovi.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.nudZavisniTroskovi.DecimalPlaces = 4
        resources.ApplyResources(Me.nudZavisniTroskovi, "nudZavisniTroskovi")
        Me.nudZavisniTroskovi.Maximum = New Decimal(New Integer() {-1486618625, 232830643, 0, 0})
        Me.nudZavisniTroskovi.Minimum = New Decimal(New Integer() {-1486618625, 232830643, 0, -2147483648})
        Me.nudZavisniTroskovi.Name = "nudZavisniTroskovi"
        Me.nudZavisniTroskovi.TabStop = False
        Me.nudZavisniTroskovi.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label12
        '
        resources.ApplyResources(Me.Label12, "Label12")
        Me.Label12.ForeColor = System.Drawing.Color.White
        Me.Label12.Name = "Label12"
        '
        'btnTroskovi
        '
        Me.btnTroskovi.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnTroskovi.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnTroskovi.ForeColor = System.Drawing.Color.MidnightBlue
        Me.btnTroskovi.Image = My.Resources.Resources.ftp
        resources.ApplyResources(Me.btnTroskovi, "btnTroskovi")
        Me.btnTroskovi.Name = "btnTroskovi"
        Me.btnTroskovi.UseVisualStyleBackColor = True
        '
        'nudTecaj
        '
        Me.nudTecaj.BackColor = System.Drawing.Color.PeachPuff
        Me.nudTecaj.DecimalPlaces = 5
        resources.ApplyResources(Me.nudTecaj, "nudTecaj")
        Me.nudTecaj.Maximum = New Decimal(New Integer() {1410065407, 2, 0, 0})
        Me.nudTecaj.Minimum = New Decimal(New Integer() {1, 0, 0, 327680})
        Me.nudTecaj.Name = "nudTecaj"
        Me.nudTecaj.Value = New Decimal(New Integer() {1, 0, 0, 327680})
        '
        'Label10
        '
        resources.ApplyResources(Me.Label10, "Label10")
        Me.Label10.ForeColor = System.Drawing.Color.White
        Me.Label10.Name = "Label10"
        '
        'txtValuta
        '
        Me.txtValuta.BackColor = System.Drawing.Color.PeachPuff
        resources.ApplyResources(Me.txtValuta, "txtValuta")
        Me.txtValuta.Name = "txtValuta"
        '
        'Label8
        '
        resources.ApplyResources(Me.Label8, "Label8")
        Me.Label8.ForeColor = System.Drawing.Color.White
        Me.Label8.Name = "Label8"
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
        'Label9
        '
        resources.ApplyResources(Me.Label9, "Label9")
        Me.Label9.ForeColor = System.Drawing.Color.White
        Me.Label9.Name = "Label9"
        '
        'dtpVrijediOd
        '
        resources.ApplyResources(Me.dtpVrijediOd, "dtpVrijediOd")
        Me.dtpVrijediOd.Cursor = System.Windows.Forms.Cursors.Hand
        Me.dtpVrijediOd.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpVrijediOd.Name = "dtpVrijediOd"
        '
        'Label7
        '
        resources.ApplyResources(Me.Label7, "Label7")
        Me.Label7.ForeColor = System.Drawing.Color.White
        Me.Label7.Name = "Label7"
        '
        'nudIDKalk
        '
        Me.nudIDKalk.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        resources.ApplyResources(Me.nudIDKalk, "nudIDKalk")
        Me.nudIDKalk.Maximum = New Decimal(New Integer() {-1486618625, 232830643, 0, 0})
        Me.nudIDKalk.Name = "nudIDKalk"
        '
        'txtNapomena
        '
        resources.ApplyResources(Me.txtNapomena, "txtNapomena")
        Me.txtNapomena.Name = "txtNapomena"
        '
        'Label6
        '
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.ForeColor = System.Drawing.Color.White
        Me.Label6.Name = "Label6"
        '
        'cboDobavljac
        '
        Me.cboDobavljac.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cboDobavljac.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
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
        resources.ApplyResources(Me.nudGodina, "nudGodina")
        Me.nudGodina.Maximum = New Decimal(New Integer() {9999, 0, 0, 0})
        Me.nudGodina.Minimum = New Decimal(New Integer() {2009, 0, 0, 0})
        Me.nudGodina.Name = "nudGodina"
        Me.nudGodina.Value = New Decimal(New Integer() {2009, 0, 0, 0})
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.ForeColor = System.Drawing.Color.White
        Me.Label3.Name = "Label3"
        '
        'nudBroj
        '
        resources.ApplyResources(Me.nudBroj, "nudBroj")
        Me.nudBroj.Maximum = New Decimal(New Integer() {1410065407, 2, 0, 0})
        Me.nudBroj.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudBroj.Name = "nudBroj"
        Me.nudBroj.Value = New Decimal(New Integer() {1, 0, 0, 0})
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
        'nudZadnjaMPC
        '
        Me.nudZadnjaMPC.BackColor = System.Drawing.Color.Yellow
        Me.nudZadnjaMPC.DecimalPlaces = 5
        resources.ApplyResources(Me.nudZadnjaMPC, "nudZadnjaMPC")
        Me.nudZadnjaMPC.ForeColor = System.Drawing.Color.Black
        Me.nudZadnjaMPC.Maximum = New Decimal(New Integer() {-1486618625, 232830643, 0, 0})
        Me.nudZadnjaMPC.Minimum = New Decimal(New Integer() {-1486618625, 232830643, 0, -2147483648})
        Me.nudZadnjaMPC.Name = "nudZadnjaMPC"
        '
        'Label31
        '
        resources.ApplyResources(Me.Label31, "Label31")
        Me.Label31.ForeColor = System.Drawing.Color.Yellow
        Me.Label31.Name = "Label31"
        '
        'nudVPC_Valuta
        '
        Me.nudVPC_Valuta.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.nudVPC_Valuta.DecimalPlaces = 5
        resources.ApplyResources(Me.nudVPC_Valuta, "nudVPC_Valuta")
        Me.nudVPC_Valuta.Maximum = New Decimal(New Integer() {-1486618625, 232830643, 0, 0})
        Me.nudVPC_Valuta.Minimum = New Decimal(New Integer() {-1486618625, 232830643, 0, -2147483648})
        Me.nudVPC_Valuta.Name = "nudVPC_Valuta"
        '
        'nudMPC_Valuta
        '
        Me.nudMPC_Valuta.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.nudMPC_Valuta.DecimalPlaces = 5
        resources.ApplyResources(Me.nudMPC_Valuta, "nudMPC_Valuta")
        Me.nudMPC_Valuta.Maximum = New Decimal(New Integer() {-1486618625, 232830643, 0, 0})
        Me.nudMPC_Valuta.Minimum = New Decimal(New Integer() {-1486618625, 232830643, 0, -2147483648})
        Me.nudMPC_Valuta.Name = "nudMPC_Valuta"
        '
        'nudAmbalaza_Valuta
        '
        Me.nudAmbalaza_Valuta.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.nudAmbalaza_Valuta.DecimalPlaces = 5
        resources.ApplyResources(Me.nudAmbalaza_Valuta, "nudAmbalaza_Valuta")
        Me.nudAmbalaza_Valuta.Maximum = New Decimal(New Integer() {-1486618625, 232830643, 0, 0})
        Me.nudAmbalaza_Valuta.Minimum = New Decimal(New Integer() {-1486618625, 232830643, 0, -2147483648})
        Me.nudAmbalaza_Valuta.Name = "nudAmbalaza_Valuta"
        Me.nudAmbalaza_Valuta.TabStop = False
        '
        'nudPDV_Valuta
        '
        Me.nudPDV_Valuta.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.nudPDV_Valuta.DecimalPlaces = 5
        resources.ApplyResources(Me.nudPDV_Valuta, "nudPDV_Valuta")
        Me.nudPDV_Valuta.Maximum = New Decimal(New Integer() {-1486618625, 232830643, 0, 0})
        Me.nudPDV_Valuta.Minimum = New Decimal(New Integer() {-1486618625, 232830643, 0, -2147483648})
        Me.nudPDV_Valuta.Name = "nudPDV_Valuta"
        Me.nudPDV_Valuta.TabStop = False
        '
        'nudMarza_Valuta
        '
        Me.nudMarza_Valuta.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.nudMarza_Valuta.DecimalPlaces = 5
        resources.ApplyResources(Me.nudMarza_Valuta, "nudMarza_Valuta")
        Me.nudMarza_Valuta.Maximum = New Decimal(New Integer() {-1486618625, 232830643, 0, 0})
        Me.nudMarza_Valuta.Minimum = New Decimal(New Integer() {-1486618625, 232830643, 0, -2147483648})
        Me.nudMarza_Valuta.Name = "nudMarza_Valuta"
        '
        'nudTrosak_Valuta
        '
        Me.nudTrosak_Valuta.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.nudTrosak_Valuta.DecimalPlaces = 5
        resources.ApplyResources(Me.nudTrosak_Valuta, "nudTrosak_Valuta")
        Me.nudTrosak_Valuta.Maximum = New Decimal(New Integer() {-1486618625, 232830643, 0, 0})
        Me.nudTrosak_Valuta.Minimum = New Decimal(New Integer() {-1486618625, 232830643, 0, -2147483648})
        Me.nudTrosak_Valuta.Name = "nudTrosak_Valuta"
        '
        'nudTrosarina_Valuta
        '
        Me.nudTrosarina_Valuta.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.nudTrosarina_Valuta.DecimalPlaces = 5
        resources.ApplyResources(Me.nudTrosarina_Valuta, "nudTrosarina_Valuta")
        Me.nudTrosarina_Valuta.Maximum = New Decimal(New Integer() {-1486618625, 232830643, 0, 0})
        Me.nudTrosarina_Valuta.Minimum = New Decimal(New Integer() {-1486618625, 232830643, 0, -2147483648})
        Me.nudTrosarina_Valuta.Name = "nudTrosarina_Valuta"
        '
        'nudCarina_Valuta
        '
        Me.nudCarina_Valuta.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.nudCarina_Valuta.DecimalPlaces = 5
        resources.ApplyResources(Me.nudCarina_Valuta, "nudCarina_Valuta")
        Me.nudCarina_Valuta.Maximum = New Decimal(New Integer() {-1486618625, 232830643, 0, 0})
        Me.nudCarina_Valuta.Minimum = New Decimal(New Integer() {-1486618625, 232830643, 0, -2147483648})
        Me.nudCarina_Valuta.Name = "nudCarina_Valuta"
        '
        'nudUKNC
        '
        Me.nudUKNC.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.nudUKNC.DecimalPlaces = 5
        resources.ApplyResources(Me.nudUKNC, "nudUKNC")
        Me.nudUKNC.Maximum = New Decimal(New Integer() {-1486618625, 232830643, 0, 0})
        Me.nudUKNC.Minimum = New Decimal(New Integer() {-1486618625, 232830643, 0, -2147483648})
        Me.nudUKNC.Name = "nudUKNC"
        Me.nudUKNC.TabStop = False
        '
        'nudNCValuta
        '
        Me.nudNCValuta.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.nudNCValuta.DecimalPlaces = 5
        resources.ApplyResources(Me.nudNCValuta, "nudNCValuta")
        Me.nudNCValuta.Maximum = New Decimal(New Integer() {-1486618625, 232830643, 0, 0})
        Me.nudNCValuta.Minimum = New Decimal(New Integer() {-1486618625, 232830643, 0, -2147483648})
        Me.nudNCValuta.Name = "nudNCValuta"
        '
        'nudNC
        '
        Me.nudNC.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.nudNC.DecimalPlaces = 5
        resources.ApplyResources(Me.nudNC, "nudNC")
        Me.nudNC.Maximum = New Decimal(New Integer() {-1486618625, 232830643, 0, 0})
        Me.nudNC.Minimum = New Decimal(New Integer() {-1486618625, 232830643, 0, -2147483648})
        Me.nudNC.Name = "nudNC"
        Me.nudNC.TabStop = False
        '
        'Label18
        '
        resources.ApplyResources(Me.Label18, "Label18")
        Me.Label18.ForeColor = System.Drawing.Color.White
        Me.Label18.Name = "Label18"
        '
        'nudUKVPC
        '
        Me.nudUKVPC.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.nudUKVPC.DecimalPlaces = 5
        resources.ApplyResources(Me.nudUKVPC, "nudUKVPC")
        Me.nudUKVPC.Maximum = New Decimal(New Integer() {-1486618625, 232830643, 0, 0})
        Me.nudUKVPC.Minimum = New Decimal(New Integer() {-1486618625, 232830643, 0, -2147483648})
        Me.nudUKVPC.Name = "nudUKVPC"
        Me.nudUKVPC.TabStop = False
        '
        'nudVPC
        '
        Me.nudVPC.DecimalPlaces = 5
        resources.ApplyResources(Me.nudVPC, "nudVPC")
        Me.nudVPC.Maximum = New Decimal(New Integer() {-1486618625, 232830643, 0, 0})
        Me.nudVPC.Minimum = New Decimal(New Integer() {-1486618625, 232830643, 0, -2147483648})
        Me.nudVPC.Name = "nudVPC"
        '
        'Label32
        '
        resources.ApplyResources(Me.Label32, "Label32")
        Me.Label32.ForeColor = System.Drawing.Color.White
        Me.Label32.Name = "Label32"
        '
        'Label11
        '
        resources.ApplyResources(Me.Label11, "Label11")
        Me.Label11.ForeColor = System.Drawing.Color.White
        Me.Label11.Name = "Label11"
        '
        'nudUKTrosak
        '
        Me.nudUKTrosak.DecimalPlaces = 5
        resources.ApplyResources(Me.nudUKTrosak, "nudUKTrosak")
        Me.nudUKTrosak.Maximum = New Decimal(New Integer() {-1486618625, 232830643, 0, 0})
        Me.nudUKTrosak.Minimum = New Decimal(New Integer() {-1486618625, 232830643, 0, -2147483648})
        Me.nudUKTrosak.Name = "nudUKTrosak"
        '
        'nudUKTrosarina
        '
        Me.nudUKTrosarina.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.nudUKTrosarina.DecimalPlaces = 5
        resources.ApplyResources(Me.nudUKTrosarina, "nudUKTrosarina")
        Me.nudUKTrosarina.Maximum = New Decimal(New Integer() {-1486618625, 232830643, 0, 0})
        Me.nudUKTrosarina.Minimum = New Decimal(New Integer() {-1486618625, 232830643, 0, -2147483648})
        Me.nudUKTrosarina.Name = "nudUKTrosarina"
        Me.nudUKTrosarina.TabStop = False
        '
        'nudUKCarina
        '
        Me.nudUKCarina.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.nudUKCarina.DecimalPlaces = 5
        resources.ApplyResources(Me.nudUKCarina, "nudUKCarina")
        Me.nudUKCarina.Maximum = New Decimal(New Integer() {-1486618625, 232830643, 0, 0})
        Me.nudUKCarina.Minimum = New Decimal(New Integer() {-1486618625, 232830643, 0, -2147483648})
        Me.nudUKCarina.Name = "nudUKCarina"
        Me.nudUKCarina.TabStop = False
        '
        'nudUKRbt
        '
        Me.nudUKRbt.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.nudUKRbt.DecimalPlaces = 5
        resources.ApplyResources(Me.nudUKRbt, "nudUKRbt")
        Me.nudUKRbt.Maximum = New Decimal(New Integer() {-1486618625, 232830643, 0, 0})
        Me.nudUKRbt.Minimum = New Decimal(New Integer() {-1486618625, 232830643, 0, -2147483648})
        Me.nudUKRbt.Name = "nudUKRbt"
        Me.nudUKRbt.TabStop = False
        '
        'nudUKMPC
        '
        Me.nudUKMPC.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.nudUKMPC.DecimalPlaces = 5
        resources.ApplyResources(Me.nudUKMPC, "nudUKMPC")
        Me.nudUKMPC.Maximum = New Decimal(New Integer() {-1486618625, 232830643, 0, 0})
        Me.nudUKMPC.Minimum = New Decimal(New Integer() {-1486618625, 232830643, 0, -2147483648})
        Me.nudUKMPC.Name = "nudUKMPC"
        Me.nudUKMPC.TabStop = False
        '
        'nudUKAmbalaza
        '
        Me.nudUKAmbalaza.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.nudUKAmbalaza.DecimalPlaces = 5
        resources.ApplyResources(Me.nudUKAmbalaza, "nudUKAmbalaza")
        Me.nudUKAmbalaza.Maximum = New Decimal(New Integer() {-1486618625, 232830643, 0, 0})
        Me.nudUKAmbalaza.Minimum = New Decimal(New Integer() {-1486618625, 232830643, 0, -2147483648})
        Me.nudUKAmbalaza.Name = "nudUKAmbalaza"
        Me.nudUKAmbalaza.TabStop = False
        '
        'nudUKPDV
        '
        Me.nudUKPDV.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.nudUKPDV.DecimalPlaces = 5
        resources.ApplyResources(Me.nudUKPDV, "nudUKPDV")
        Me.nudUKPDV.Maximum = New Decimal(New Integer() {-1486618625, 232830643, 0, 0})
        Me.nudUKPDV.Minimum = New Decimal(New Integer() {-1486618625, 232830643, 0, -2147483648})
        Me.nudUKPDV.Name = "nudUKPDV"
        Me.nudUKPDV.TabStop = False
        '
        'nudUKMarza
        '
        Me.nudUKMarza.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.nudUKMarza.DecimalPlaces = 5
        resources.ApplyResources(Me.nudUKMarza, "nudUKMarza")
        Me.nudUKMarza.Maximum = New Decimal(New Integer() {-1486618625, 232830643, 0, 0})
        Me.nudUKMarza.Minimum = New Decimal(New Integer() {-1486618625, 232830643, 0, -2147483648})
        Me.nudUKMarza.Name = "nudUKMarza"
        Me.nudUKMarza.TabStop = False
        '
        'nudUKFakturna
        '
        Me.nudUKFakturna.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.nudUKFakturna.DecimalPlaces = 5
        resources.ApplyResources(Me.nudUKFakturna, "nudUKFakturna")
        Me.nudUKFakturna.Maximum = New Decimal(New Integer() {-1486618625, 232830643, 0, 0})
        Me.nudUKFakturna.Minimum = New Decimal(New Integer() {-1486618625, 232830643, 0, -2147483648})
        Me.nudUKFakturna.Name = "nudUKFakturna"
        Me.nudUKFakturna.TabStop = False
        '
        'nudPDVP
        '
        Me.nudPDVP.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.nudPDVP.DecimalPlaces = 2
        resources.ApplyResources(Me.nudPDVP, "nudPDVP")
        Me.nudPDVP.Maximum = New Decimal(New Integer() {-1486618625, 232830643, 0, 0})
        Me.nudPDVP.Minimum = New Decimal(New Integer() {-1486618625, 232830643, 0, -2147483648})
        Me.nudPDVP.Name = "nudPDVP"
        Me.nudPDVP.TabStop = False
        '
        'nudMarzaP
        '
        Me.nudMarzaP.DecimalPlaces = 5
        resources.ApplyResources(Me.nudMarzaP, "nudMarzaP")
        Me.nudMarzaP.Maximum = New Decimal(New Integer() {-1486618625, 232830643, 0, 0})
        Me.nudMarzaP.Minimum = New Decimal(New Integer() {-1486618625, 232830643, 0, -2147483648})
        Me.nudMarzaP.Name = "nudMarzaP"
        '
        'nudTrosak
        '
        Me.nudTrosak.DecimalPlaces = 5
        resources.ApplyResources(Me.nudTrosak, "nudTrosak")
        Me.nudTrosak.Maximum = New Decimal(New Integer() {-1486618625, 232830643, 0, 0})
        Me.nudTrosak.Minimum = New Decimal(New Integer() {-1486618625, 232830643, 0, -2147483648})
        Me.nudTrosak.Name = "nudTrosak"
        '
        'Label17
        '
        resources.ApplyResources(Me.Label17, "Label17")
        Me.Label17.ForeColor = System.Drawing.Color.White
        Me.Label17.Name = "Label17"
        '
        'nudTrosarinaP
        '
        Me.nudTrosarinaP.DecimalPlaces = 2
        resources.ApplyResources(Me.nudTrosarinaP, "nudTrosarinaP")
        Me.nudTrosarinaP.Maximum = New Decimal(New Integer() {-1486618625, 232830643, 0, 0})
        Me.nudTrosarinaP.Minimum = New Decimal(New Integer() {-1486618625, 232830643, 0, -2147483648})
        Me.nudTrosarinaP.Name = "nudTrosarinaP"
        '
        'nudTrosarina
        '
        Me.nudTrosarina.DecimalPlaces = 5
        resources.ApplyResources(Me.nudTrosarina, "nudTrosarina")
        Me.nudTrosarina.Maximum = New Decimal(New Integer() {-1486618625, 232830643, 0, 0})
        Me.nudTrosarina.Minimum = New Decimal(New Integer() {-1486618625, 232830643, 0, -2147483648})
        Me.nudTrosarina.Name = "nudTrosarina"
        '
        'Label16
        '
        resources.ApplyResources(Me.Label16, "Label16")
        Me.Label16.ForeColor = System.Drawing.Color.White
        Me.Label16.Name = "Label16"
        '
        'nudCarinaP
        '
        Me.nudCarinaP.DecimalPlaces = 2
        resources.ApplyResources(Me.nudCarinaP, "nudCarinaP")
        Me.nudCarinaP.Maximum = New Decimal(New Integer() {-1486618625, 232830643, 0, 0})
        Me.nudCarinaP.Minimum = New Decimal(New Integer() {-1486618625, 232830643, 0, -2147483648})
        Me.nudCarinaP.Name = "nudCarinaP"
        '
        'nudCarina
        '
        Me.nudCarina.DecimalPlaces = 5
        resources.ApplyResources(Me.nudCarina, "nudCarina")
        Me.nudCarina.Maximum = New Decimal(New Integer() {-1486618625, 232830643, 0, 0})
        Me.nudCarina.Minimum = New Decimal(New Integer() {-1486618625, 232830643, 0, -2147483648})
        Me.nudCarina.Name = "nudCarina"
        '
        'Label15
        '
        resources.ApplyResources(Me.Label15, "Label15")
        Me.Label15.ForeColor = System.Drawing.Color.White
        Me.Label15.Name = "Label15"
        '
        'nudRbtValuta
        '
        Me.nudRbtValuta.DecimalPlaces = 5
        resources.ApplyResources(Me.nudRbtValuta, "nudRbtValuta")
        Me.nudRbtValuta.Maximum = New Decimal(New Integer() {-1486618625, 232830643, 0, 0})
        Me.nudRbtValuta.Minimum = New Decimal(New Integer() {-1486618625, 232830643, 0, -2147483648})
        Me.nudRbtValuta.Name = "nudRbtValuta"
        '
        'nudFakturnaValuta
        '
        Me.nudFakturnaValuta.DecimalPlaces = 2
        resources.ApplyResources(Me.nudFakturnaValuta, "nudFakturnaValuta")
        Me.nudFakturnaValuta.Maximum = New Decimal(New Integer() {-1486618625, 232830643, 0, 0})
        Me.nudFakturnaValuta.Minimum = New Decimal(New Integer() {-1486618625, 232830643, 0, -2147483648})
        Me.nudFakturnaValuta.Name = "nudFakturnaValuta"
        '
        'nudPDVID
        '
        Me.nudPDVID.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        resources.ApplyResources(Me.nudPDVID, "nudPDVID")
        Me.nudPDVID.Name = "nudPDVID"
        Me.nudPDVID.TabStop = False
        '
        'nudRabatP
        '
        Me.nudRabatP.DecimalPlaces = 5
        resources.ApplyResources(Me.nudRabatP, "nudRabatP")
        Me.nudRabatP.Maximum = New Decimal(New Integer() {-1486618625, 232830643, 0, 0})
        Me.nudRabatP.Minimum = New Decimal(New Integer() {-1486618625, 232830643, 0, -2147483648})
        Me.nudRabatP.Name = "nudRabatP"
        '
        'nudRbt
        '
        Me.nudRbt.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.nudRbt.DecimalPlaces = 5
        resources.ApplyResources(Me.nudRbt, "nudRbt")
        Me.nudRbt.Maximum = New Decimal(New Integer() {-1486618625, 232830643, 0, 0})
        Me.nudRbt.Minimum = New Decimal(New Integer() {-1486618625, 232830643, 0, -2147483648})
        Me.nudRbt.Name = "nudRbt"
        Me.nudRbt.TabStop = False
        '
        'nudIDArtikla
        '
        Me.nudIDArtikla.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        resources.ApplyResources(Me.nudIDArtikla, "nudIDArtikla")
        Me.nudIDArtikla.Maximum = New Decimal(New Integer() {1410065407, 2, 0, 0})
        Me.nudIDArtikla.Name = "nudIDArtikla"
        Me.nudIDArtikla.TabStop = False
        '
        'Label13
        '
        resources.ApplyResources(Me.Label13, "Label13")
        Me.Label13.ForeColor = System.Drawing.Color.White
        Me.Label13.Name = "Label13"
        '
        'Label24
        '
        resources.ApplyResources(Me.Label24, "Label24")
        Me.Label24.ForeColor = System.Drawing.Color.White
        Me.Label24.Name = "Label24"
        '
        'Label23
        '
        resources.ApplyResources(Me.Label23, "Label23")
        Me.Label23.ForeColor = System.Drawing.Color.White
        Me.Label23.Name = "Label23"
        '
        'nudMPC
        '
        Me.nudMPC.DecimalPlaces = 5
        resources.ApplyResources(Me.nudMPC, "nudMPC")
        Me.nudMPC.Maximum = New Decimal(New Integer() {-1486618625, 232830643, 0, 0})
        Me.nudMPC.Minimum = New Decimal(New Integer() {-1486618625, 232830643, 0, -2147483648})
        Me.nudMPC.Name = "nudMPC"
        '
        'nudAmbalaza
        '
        Me.nudAmbalaza.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.nudAmbalaza.DecimalPlaces = 5
        resources.ApplyResources(Me.nudAmbalaza, "nudAmbalaza")
        Me.nudAmbalaza.Maximum = New Decimal(New Integer() {-1486618625, 232830643, 0, 0})
        Me.nudAmbalaza.Minimum = New Decimal(New Integer() {-1486618625, 232830643, 0, -2147483648})
        Me.nudAmbalaza.Name = "nudAmbalaza"
        Me.nudAmbalaza.TabStop = False
        '
        'nudPDV
        '
        Me.nudPDV.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.nudPDV.DecimalPlaces = 5
        resources.ApplyResources(Me.nudPDV, "nudPDV")
        Me.nudPDV.Maximum = New Decimal(New Integer() {-1486618625, 232830643, 0, 0})
        Me.nudPDV.Minimum = New Decimal(New Integer() {-1486618625, 232830643, 0, -2147483648})
        Me.nudPDV.Name = "nudPDV"
        Me.nudPDV.TabStop = False
        '
        'nudMarza
        '
        Me.nudMarza.DecimalPlaces = 5
        resources.ApplyResources(Me.nudMarza, "nudMarza")
        Me.nudMarza.Maximum = New Decimal(New Integer() {-1486618625, 232830643, 0, 0})
        Me.nudMarza.Minimum = New Decimal(New Integer() {-1486618625, 232830643, 0, -2147483648})
        Me.nudMarza.Name = "nudMarza"
        '
        'Label22
        '
        resources.ApplyResources(Me.Label22, "Label22")
        Me.Label22.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Label22.Name = "Label22"
        '
        'Label21
        '
        resources.ApplyResources(Me.Label21, "Label21")
        Me.Label21.ForeColor = System.Drawing.Color.White
        Me.Label21.Name = "Label21"
        '
        'Label20
        '
        resources.ApplyResources(Me.Label20, "Label20")
        Me.Label20.ForeColor = System.Drawing.Color.White
        Me.Label20.Name = "Label20"
        '
        'Label19
        '
        resources.ApplyResources(Me.Label19, "Label19")
        Me.Label19.ForeColor = System.Drawing.Color.White
        Me.Label19.Name = "Label19"
        '
        'nudFakturna
        '
        Me.nudFakturna.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.nudFakturna.DecimalPlaces = 5
        resources.ApplyResources(Me.nudFakturna, "nudFakturna")
        Me.nudFakturna.Maximum = New Decimal(New Integer() {-1486618625, 232830643, 0, 0})
        Me.nudFakturna.Minimum = New Decimal(New Integer() {-1486618625, 232830643, 0, -2147483648})
        Me.nudFakturna.Name = "nudFakturna"
        Me.nudFakturna.TabStop = False
        '
        'Label30
        '
        resources.ApplyResources(Me.Label30, "Label30")
        Me.Label30.ForeColor = System.Drawing.Color.White
        Me.Label30.Name = "Label30"
        '
        'Label26
        '
        resources.ApplyResources(Me.Label26, "Label26")
        Me.Label26.BackColor = System.Drawing.Color.Transparent
        Me.Label26.ForeColor = System.Drawing.Color.White
        Me.Label26.Name = "Label26"
        '
        'nudKolicina
        '
        Me.nudKolicina.DecimalPlaces = 3
        resources.ApplyResources(Me.nudKolicina, "nudKolicina")
        Me.nudKolicina.Maximum = New Decimal(New Integer() {-1486618625, 232830643, 0, 0})
        Me.nudKolicina.Minimum = New Decimal(New Integer() {-1486618625, 232830643, 0, -2147483648})
        Me.nudKolicina.Name = "nudKolicina"
        Me.nudKolicina.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label28
        '
        resources.ApplyResources(Me.Label28, "Label28")
        Me.Label28.BackColor = System.Drawing.Color.Transparent
        Me.Label28.ForeColor = System.Drawing.Color.White
        Me.Label28.Name = "Label28"
        '
        'nudRB
        '
        resources.ApplyResources(Me.nudRB, "nudRB")
        Me.nudRB.Maximum = New Decimal(New Integer() {-1486618625, 232830643, 0, 0})
        Me.nudRB.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudRB.Name = "nudRB"
        Me.nudRB.TabStop = False
        Me.nudRB.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'lblNazivArtikla
        '
        Me.lblNazivArtikla.BackColor = System.Drawing.Color.LightSteelBlue
        Me.lblNazivArtikla.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.lblNazivArtikla, "lblNazivArtikla")
        Me.lblNazivArtikla.ForeColor = System.Drawing.Color.Red
        Me.lblNazivArtikla.Name = "lblNazivArtikla"
        '
        'txtEAN
        '
        resources.ApplyResources(Me.txtEAN, "txtEAN")
        Me.txtEAN.Name = "txtEAN"
        '
        'Label25
        '
        resources.ApplyResources(Me.Label25, "Label25")
        Me.Label25.BackColor = System.Drawing.Color.Transparent
        Me.Label25.ForeColor = System.Drawing.Color.White
        Me.Label25.Name = "Label25"
        '
        'GroupBox4
        '
        Me.GroupBox4.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox4.Controls.Add(Me.btnDeklaracije)
        Me.GroupBox4.Controls.Add(Me.btnRasporedTroskova)
        Me.GroupBox4.Controls.Add(Me.nudRasporedjeniIznos)
        Me.GroupBox4.Controls.Add(Me.Label29)
        Me.GroupBox4.Controls.Add(Me.nudRasporedjeniTroskovi)
        Me.GroupBox4.Controls.Add(Me.Label27)
        Me.GroupBox4.Controls.Add(Me.btnZakljuci)
        Me.GroupBox4.Controls.Add(Me.btnBrisi)
        Me.GroupBox4.Controls.Add(Me.btnSpremi)
        Me.GroupBox4.Controls.Add(Me.btnIspis)
        Me.GroupBox4.Controls.Add(Me.btnOdustani)
        resources.ApplyResources(Me.GroupBox4, "GroupBox4")
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.TabStop = False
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
        'btnRasporedTroskova
        '
        Me.btnRasporedTroskova.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnRasporedTroskova.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnRasporedTroskova.ForeColor = System.Drawing.Color.MidnightBlue
        Me.btnRasporedTroskova.Image = My.Resources.Resources.reload_32x32
        resources.ApplyResources(Me.btnRasporedTroskova, "btnRasporedTroskova")
        Me.btnRasporedTroskova.Name = "btnRasporedTroskova"
        Me.btnRasporedTroskova.TabStop = False
        Me.btnRasporedTroskova.UseVisualStyleBackColor = True
        '
        'nudRasporedjeniIznos
        '
        Me.nudRasporedjeniIznos.BackColor = System.Drawing.Color.PeachPuff
        Me.nudRasporedjeniIznos.DecimalPlaces = 4
        resources.ApplyResources(Me.nudRasporedjeniIznos, "nudRasporedjeniIznos")
        Me.nudRasporedjeniIznos.ForeColor = System.Drawing.Color.Black
        Me.nudRasporedjeniIznos.Maximum = New Decimal(New Integer() {1410065407, 2, 0, 0})
        Me.nudRasporedjeniIznos.Name = "nudRasporedjeniIznos"
        Me.nudRasporedjeniIznos.TabStop = False
        Me.nudRasporedjeniIznos.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label29
        '
        resources.ApplyResources(Me.Label29, "Label29")
        Me.Label29.ForeColor = System.Drawing.Color.White
        Me.Label29.Name = "Label29"
        '
        'nudRasporedjeniTroskovi
        '
        Me.nudRasporedjeniTroskovi.BackColor = System.Drawing.Color.PeachPuff
        Me.nudRasporedjeniTroskovi.DecimalPlaces = 4
        resources.ApplyResources(Me.nudRasporedjeniTroskovi, "nudRasporedjeniTroskovi")
        Me.nudRasporedjeniTroskovi.ForeColor = System.Drawing.Color.Black
        Me.nudRasporedjeniTroskovi.Maximum = New Decimal(New Integer() {1410065407, 2, 0, 0})
        Me.nudRasporedjeniTroskovi.Name = "nudRasporedjeniTroskovi"
        Me.nudRasporedjeniTroskovi.TabStop = False
        Me.nudRasporedjeniTroskovi.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label27
        '
        resources.ApplyResources(Me.Label27, "Label27")
        Me.Label27.ForeColor = System.Drawing.Color.White
        Me.Label27.Name = "Label27"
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
        Me.GroupBox3.Controls.Add(Me.dgvPrimkaKalk)
        resources.ApplyResources(Me.GroupBox3, "GroupBox3")
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.TabStop = False
        '
        'dgvPrimkaKalk
        '
        Me.dgvPrimkaKalk.AllowUserToAddRows = False
        Me.dgvPrimkaKalk.AllowUserToDeleteRows = False
        Me.dgvPrimkaKalk.AllowUserToResizeColumns = False
        Me.dgvPrimkaKalk.AllowUserToResizeRows = False
        Me.dgvPrimkaKalk.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle10.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        DataGridViewCellStyle10.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle10.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle10.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle10.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvPrimkaKalk.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle10
        Me.dgvPrimkaKalk.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvPrimkaKalk.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.RB, Me.IDArtikla, Me.Naziv, Me.Kolicina, Me.FakturnaCijena, Me.UkupniRabat_P, Me.UkupniRabat_KN, Me.NC, Me.Marza_P, Me.Marza_KN, Me.PDV_ID, Me.PDV_P, Me.PDV_KN, Me.Ambalaza, Me.MPC, Me.FakturnaCijena_Valuta, Me.RBTOsnovni_Valuta, Me.NC_Valuta, Me.Carina_P, Me.Carina_KN, Me.Trosarina_P, Me.Trosarina_KN, Me.ZavisniTrosak, Me.EAN})
        Me.dgvPrimkaKalk.Cursor = System.Windows.Forms.Cursors.Hand
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.Color.MidnightBlue
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.Color.MidnightBlue
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvPrimkaKalk.DefaultCellStyle = DataGridViewCellStyle2
        resources.ApplyResources(Me.dgvPrimkaKalk, "dgvPrimkaKalk")
        Me.dgvPrimkaKalk.GridColor = System.Drawing.Color.LightSteelBlue
        Me.dgvPrimkaKalk.MultiSelect = False
        Me.dgvPrimkaKalk.Name = "dgvPrimkaKalk"
        Me.dgvPrimkaKalk.ReadOnly = True
        Me.dgvPrimkaKalk.RowHeadersVisible = False
        DataGridViewCellStyle3.ForeColor = System.Drawing.Color.MidnightBlue
        Me.dgvPrimkaKalk.RowsDefaultCellStyle = DataGridViewCellStyle3
        Me.dgvPrimkaKalk.RowTemplate.Height = 20
        Me.dgvPrimkaKalk.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvPrimkaKalk.TabStop = False
        '
        'RB
        '
        Me.RB.DataPropertyName = "RB"
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.RB.DefaultCellStyle = DataGridViewCellStyle5
        resources.ApplyResources(Me.RB, "RB")
        Me.RB.Name = "RB"
        Me.RB.ReadOnly = True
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
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.Naziv.DefaultCellStyle = DataGridViewCellStyle6
        resources.ApplyResources(Me.Naziv, "Naziv")
        Me.Naziv.Name = "Naziv"
        Me.Naziv.ReadOnly = True
        '
        'Kolicina
        '
        Me.Kolicina.DataPropertyName = "Kolicina"
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle7.Format = "N3"
        DataGridViewCellStyle7.NullValue = "0"
        Me.Kolicina.DefaultCellStyle = DataGridViewCellStyle7
        resources.ApplyResources(Me.Kolicina, "Kolicina")
        Me.Kolicina.Name = "Kolicina"
        Me.Kolicina.ReadOnly = True
        '
        'FakturnaCijena
        '
        Me.FakturnaCijena.DataPropertyName = "FakturnaCijena"
        resources.ApplyResources(Me.FakturnaCijena, "FakturnaCijena")
        Me.FakturnaCijena.Name = "FakturnaCijena"
        Me.FakturnaCijena.ReadOnly = True
        '
        'UkupniRabat_P
        '
        Me.UkupniRabat_P.DataPropertyName = "UkupniRabat_P"
        resources.ApplyResources(Me.UkupniRabat_P, "UkupniRabat_P")
        Me.UkupniRabat_P.Name = "UkupniRabat_P"
        Me.UkupniRabat_P.ReadOnly = True
        '
        'UkupniRabat_KN
        '
        Me.UkupniRabat_KN.DataPropertyName = "UkupniRabat_KN"
        resources.ApplyResources(Me.UkupniRabat_KN, "UkupniRabat_KN")
        Me.UkupniRabat_KN.Name = "UkupniRabat_KN"
        Me.UkupniRabat_KN.ReadOnly = True
        '
        'NC
        '
        Me.NC.DataPropertyName = "NC"
        resources.ApplyResources(Me.NC, "NC")
        Me.NC.Name = "NC"
        Me.NC.ReadOnly = True
        '
        'Marza_P
        '
        Me.Marza_P.DataPropertyName = "Marza_P"
        resources.ApplyResources(Me.Marza_P, "Marza_P")
        Me.Marza_P.Name = "Marza_P"
        Me.Marza_P.ReadOnly = True
        '
        'Marza_KN
        '
        Me.Marza_KN.DataPropertyName = "Marza_KN"
        resources.ApplyResources(Me.Marza_KN, "Marza_KN")
        Me.Marza_KN.Name = "Marza_KN"
        Me.Marza_KN.ReadOnly = True
        '
        'PDV_ID
        '
        Me.PDV_ID.DataPropertyName = "PDV_ID"
        resources.ApplyResources(Me.PDV_ID, "PDV_ID")
        Me.PDV_ID.Name = "PDV_ID"
        Me.PDV_ID.ReadOnly = True
        '
        'PDV_P
        '
        Me.PDV_P.DataPropertyName = "PDV_P"
        resources.ApplyResources(Me.PDV_P, "PDV_P")
        Me.PDV_P.Name = "PDV_P"
        Me.PDV_P.ReadOnly = True
        '
        'PDV_KN
        '
        Me.PDV_KN.DataPropertyName = "PDV_KN"
        resources.ApplyResources(Me.PDV_KN, "PDV_KN")
        Me.PDV_KN.Name = "PDV_KN"
        Me.PDV_KN.ReadOnly = True
        '
        'Ambalaza
        '
        Me.Ambalaza.DataPropertyName = "Ambalaza"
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
        'FakturnaCijena_Valuta
        '
        Me.FakturnaCijena_Valuta.DataPropertyName = "FakturnaCijena_Valuta"
        resources.ApplyResources(Me.FakturnaCijena_Valuta, "FakturnaCijena_Valuta")
        Me.FakturnaCijena_Valuta.Name = "FakturnaCijena_Valuta"
        Me.FakturnaCijena_Valuta.ReadOnly = True
        '
        'RBTOsnovni_Valuta
        '
        Me.RBTOsnovni_Valuta.DataPropertyName = "RBTOsnovni_Valuta"
        resources.ApplyResources(Me.RBTOsnovni_Valuta, "RBTOsnovni_Valuta")
        Me.RBTOsnovni_Valuta.Name = "RBTOsnovni_Valuta"
        Me.RBTOsnovni_Valuta.ReadOnly = True
        '
        'NC_Valuta
        '
        Me.NC_Valuta.DataPropertyName = "NC_Valuta"
        resources.ApplyResources(Me.NC_Valuta, "NC_Valuta")
        Me.NC_Valuta.Name = "NC_Valuta"
        Me.NC_Valuta.ReadOnly = True
        '
        'Carina_P
        '
        Me.Carina_P.DataPropertyName = "Carina_P"
        resources.ApplyResources(Me.Carina_P, "Carina_P")
        Me.Carina_P.Name = "Carina_P"
        Me.Carina_P.ReadOnly = True
        '
        'Carina_KN
        '
        Me.Carina_KN.DataPropertyName = "Carina_KN"
        resources.ApplyResources(Me.Carina_KN, "Carina_KN")
        Me.Carina_KN.Name = "Carina_KN"
        Me.Carina_KN.ReadOnly = True
        '
        'Trosarina_P
        '
        Me.Trosarina_P.DataPropertyName = "Trosarina_P"
        resources.ApplyResources(Me.Trosarina_P, "Trosarina_P")
        Me.Trosarina_P.Name = "Trosarina_P"
        Me.Trosarina_P.ReadOnly = True
        '
        'Trosarina_KN
        '
        Me.Trosarina_KN.DataPropertyName = "Trosarina_KN"
        resources.ApplyResources(Me.Trosarina_KN, "Trosarina_KN")
        Me.Trosarina_KN.Name = "Trosarina_KN"
        Me.Trosarina_KN.ReadOnly = True
        '
        'ZavisniTrosak
        '
        Me.ZavisniTrosak.DataPropertyName = "ZavisniTrosak"
        resources.ApplyResources(Me.ZavisniTrosak, "ZavisniTrosak")
        Me.ZavisniTrosak.Name = "ZavisniTrosak"
        Me.ZavisniTrosak.ReadOnly = True
        '
        'EAN
        '
        Me.EAN.DataPropertyName = "EAN"
        resources.ApplyResources(Me.EAN, "EAN")
        Me.EAN.Name = "EAN"
        Me.EAN.ReadOnly = True
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        resources.ApplyResources(Me.TabControl1, "TabControl1")
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.TabStop = False
        '
        'TabPage1
        '
        Me.TabPage1.BackColor = System.Drawing.Color.LightSlateGray
        Me.TabPage1.Controls.Add(Me.lblZaliha)
        Me.TabPage1.Controls.Add(Me.lblNazivArtikla)
        Me.TabPage1.Controls.Add(Me.lblZalihaTXT)
        Me.TabPage1.Controls.Add(Me.Label25)
        Me.TabPage1.Controls.Add(Me.nudZadnjaMPC)
        Me.TabPage1.Controls.Add(Me.txtEAN)
        Me.TabPage1.Controls.Add(Me.Label31)
        Me.TabPage1.Controls.Add(Me.nudRB)
        Me.TabPage1.Controls.Add(Me.nudVPC_Valuta)
        Me.TabPage1.Controls.Add(Me.Label28)
        Me.TabPage1.Controls.Add(Me.nudMPC_Valuta)
        Me.TabPage1.Controls.Add(Me.nudKolicina)
        Me.TabPage1.Controls.Add(Me.nudAmbalaza_Valuta)
        Me.TabPage1.Controls.Add(Me.Label26)
        Me.TabPage1.Controls.Add(Me.nudPDV_Valuta)
        Me.TabPage1.Controls.Add(Me.Label30)
        Me.TabPage1.Controls.Add(Me.nudMarza_Valuta)
        Me.TabPage1.Controls.Add(Me.nudFakturna)
        Me.TabPage1.Controls.Add(Me.nudTrosak_Valuta)
        Me.TabPage1.Controls.Add(Me.Label19)
        Me.TabPage1.Controls.Add(Me.nudTrosarina_Valuta)
        Me.TabPage1.Controls.Add(Me.Label20)
        Me.TabPage1.Controls.Add(Me.nudCarina_Valuta)
        Me.TabPage1.Controls.Add(Me.Label21)
        Me.TabPage1.Controls.Add(Me.nudUKNC)
        Me.TabPage1.Controls.Add(Me.Label22)
        Me.TabPage1.Controls.Add(Me.nudNCValuta)
        Me.TabPage1.Controls.Add(Me.nudMarza)
        Me.TabPage1.Controls.Add(Me.nudNC)
        Me.TabPage1.Controls.Add(Me.nudPDV)
        Me.TabPage1.Controls.Add(Me.Label18)
        Me.TabPage1.Controls.Add(Me.nudAmbalaza)
        Me.TabPage1.Controls.Add(Me.nudUKVPC)
        Me.TabPage1.Controls.Add(Me.nudMPC)
        Me.TabPage1.Controls.Add(Me.nudVPC)
        Me.TabPage1.Controls.Add(Me.Label23)
        Me.TabPage1.Controls.Add(Me.Label32)
        Me.TabPage1.Controls.Add(Me.Label24)
        Me.TabPage1.Controls.Add(Me.Label11)
        Me.TabPage1.Controls.Add(Me.Label13)
        Me.TabPage1.Controls.Add(Me.nudUKTrosak)
        Me.TabPage1.Controls.Add(Me.nudIDArtikla)
        Me.TabPage1.Controls.Add(Me.nudUKTrosarina)
        Me.TabPage1.Controls.Add(Me.nudRbt)
        Me.TabPage1.Controls.Add(Me.nudUKCarina)
        Me.TabPage1.Controls.Add(Me.nudRabatP)
        Me.TabPage1.Controls.Add(Me.nudUKRbt)
        Me.TabPage1.Controls.Add(Me.nudPDVID)
        Me.TabPage1.Controls.Add(Me.nudUKMPC)
        Me.TabPage1.Controls.Add(Me.nudFakturnaValuta)
        Me.TabPage1.Controls.Add(Me.nudUKAmbalaza)
        Me.TabPage1.Controls.Add(Me.nudRbtValuta)
        Me.TabPage1.Controls.Add(Me.nudUKPDV)
        Me.TabPage1.Controls.Add(Me.Label15)
        Me.TabPage1.Controls.Add(Me.nudUKMarza)
        Me.TabPage1.Controls.Add(Me.nudCarina)
        Me.TabPage1.Controls.Add(Me.nudUKFakturna)
        Me.TabPage1.Controls.Add(Me.nudCarinaP)
        Me.TabPage1.Controls.Add(Me.nudPDVP)
        Me.TabPage1.Controls.Add(Me.Label16)
        Me.TabPage1.Controls.Add(Me.nudMarzaP)
        Me.TabPage1.Controls.Add(Me.nudTrosarina)
        Me.TabPage1.Controls.Add(Me.nudTrosak)
        Me.TabPage1.Controls.Add(Me.nudTrosarinaP)
        Me.TabPage1.Controls.Add(Me.Label17)
        resources.ApplyResources(Me.TabPage1, "TabPage1")
        Me.TabPage1.Name = "TabPage1"
        '
        'TabPage2
        '
        Me.TabPage2.BackColor = System.Drawing.Color.LightSlateGray
        Me.TabPage2.Controls.Add(Me.lblValuta)
        Me.TabPage2.Controls.Add(Me.btnBrisi2)
        Me.TabPage2.Controls.Add(Me.nudMPC2)
        Me.TabPage2.Controls.Add(Me.Label33)
        Me.TabPage2.Controls.Add(Me.btnSpremi2)
        Me.TabPage2.Controls.Add(Me.cboDrzava)
        Me.TabPage2.Controls.Add(Me.Label49)
        Me.TabPage2.Controls.Add(Me.dgvMPCDrzave)
        resources.ApplyResources(Me.TabPage2, "TabPage2")
        Me.TabPage2.Name = "TabPage2"
        '
        'lblValuta
        '
        resources.ApplyResources(Me.lblValuta, "lblValuta")
        Me.lblValuta.ForeColor = System.Drawing.Color.White
        Me.lblValuta.Name = "lblValuta"
        '
        'btnBrisi2
        '
        resources.ApplyResources(Me.btnBrisi2, "btnBrisi2")
        Me.btnBrisi2.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnBrisi2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnBrisi2.ForeColor = System.Drawing.Color.MidnightBlue
        Me.btnBrisi2.Name = "btnBrisi2"
        Me.btnBrisi2.TabStop = False
        Me.btnBrisi2.UseVisualStyleBackColor = True
        '
        'nudMPC2
        '
        Me.nudMPC2.DecimalPlaces = 2
        resources.ApplyResources(Me.nudMPC2, "nudMPC2")
        Me.nudMPC2.Maximum = New Decimal(New Integer() {-1486618625, 232830643, 0, 0})
        Me.nudMPC2.Minimum = New Decimal(New Integer() {-1486618625, 232830643, 0, -2147483648})
        Me.nudMPC2.Name = "nudMPC2"
        '
        'Label33
        '
        resources.ApplyResources(Me.Label33, "Label33")
        Me.Label33.ForeColor = System.Drawing.Color.White
        Me.Label33.Name = "Label33"
        '
        'btnSpremi2
        '
        resources.ApplyResources(Me.btnSpremi2, "btnSpremi2")
        Me.btnSpremi2.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnSpremi2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnSpremi2.ForeColor = System.Drawing.Color.MidnightBlue
        Me.btnSpremi2.Name = "btnSpremi2"
        Me.btnSpremi2.UseVisualStyleBackColor = True
        '
        'cboDrzava
        '
        Me.cboDrzava.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cboDrzava, "cboDrzava")
        Me.cboDrzava.FormattingEnabled = True
        Me.cboDrzava.Name = "cboDrzava"
        '
        'Label49
        '
        resources.ApplyResources(Me.Label49, "Label49")
        Me.Label49.ForeColor = System.Drawing.Color.White
        Me.Label49.Name = "Label49"
        '
        'dgvMPCDrzave
        '
        Me.dgvMPCDrzave.AllowUserToAddRows = False
        Me.dgvMPCDrzave.AllowUserToDeleteRows = False
        Me.dgvMPCDrzave.AllowUserToResizeColumns = False
        Me.dgvMPCDrzave.AllowUserToResizeRows = False
        Me.dgvMPCDrzave.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle12.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        DataGridViewCellStyle12.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle12.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle12.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle12.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvMPCDrzave.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle12
        Me.dgvMPCDrzave.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvMPCDrzave.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.IDDrzave, Me.Drzava, Me.MPC2})
        Me.dgvMPCDrzave.Cursor = System.Windows.Forms.Cursors.Hand
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle13.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        DataGridViewCellStyle13.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle13.SelectionBackColor = System.Drawing.Color.MidnightBlue
        DataGridViewCellStyle13.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle13.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvMPCDrzave.DefaultCellStyle = DataGridViewCellStyle13
        Me.dgvMPCDrzave.GridColor = System.Drawing.Color.LightSteelBlue
        resources.ApplyResources(Me.dgvMPCDrzave, "dgvMPCDrzave")
        Me.dgvMPCDrzave.MultiSelect = False
        Me.dgvMPCDrzave.Name = "dgvMPCDrzave"
        Me.dgvMPCDrzave.ReadOnly = True
        Me.dgvMPCDrzave.RowHeadersVisible = False
        DataGridViewCellStyle17.ForeColor = System.Drawing.Color.MidnightBlue
        Me.dgvMPCDrzave.RowsDefaultCellStyle = DataGridViewCellStyle17
        Me.dgvMPCDrzave.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvMPCDrzave.TabStop = False
        '
        'IDDrzave
        '
        Me.IDDrzave.DataPropertyName = "IDDrzave"
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.IDDrzave.DefaultCellStyle = DataGridViewCellStyle14
        resources.ApplyResources(Me.IDDrzave, "IDDrzave")
        Me.IDDrzave.Name = "IDDrzave"
        Me.IDDrzave.ReadOnly = True
        '
        'Drzava
        '
        Me.Drzava.DataPropertyName = "Drzava"
        resources.ApplyResources(Me.Drzava, "Drzava")
        Me.Drzava.Name = "Drzava"
        Me.Drzava.ReadOnly = True
        '
        'MPC2
        '
        Me.MPC2.DataPropertyName = "MPC2"
        DataGridViewCellStyle15.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle15.Format = "N2"
        DataGridViewCellStyle15.NullValue = "0"
        Me.MPC2.DefaultCellStyle = DataGridViewCellStyle15
        resources.ApplyResources(Me.MPC2, "MPC2")
        Me.MPC2.Name = "MPC2"
        Me.MPC2.ReadOnly = True
        '
        'frmPrimkaKalkulacijaDev
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightSlateGray
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.Name = "frmPrimkaKalkulacijaDev"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.nudIznosRacuna, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudZavisniTroskovi, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudTecaj, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudIDKalk, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudGodina, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudBroj, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudZadnjaMPC, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudVPC_Valuta, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudMPC_Valuta, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudAmbalaza_Valuta, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudPDV_Valuta, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudMarza_Valuta, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudTrosak_Valuta, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudTrosarina_Valuta, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudCarina_Valuta, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudUKNC, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudNCValuta, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudNC, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudUKVPC, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudVPC, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudUKTrosak, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudUKTrosarina, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudUKCarina, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudUKRbt, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudUKMPC, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudUKAmbalaza, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudUKPDV, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudUKMarza, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudUKFakturna, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudPDVP, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudMarzaP, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudTrosak, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudTrosarinaP, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudTrosarina, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudCarinaP, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudCarina, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudRbtValuta, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudFakturnaValuta, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudPDVID, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudRabatP, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudRbt, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudIDArtikla, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudMPC, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudAmbalaza, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudPDV, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudMarza, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudFakturna, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudKolicina, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudRB, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        CType(Me.nudRasporedjeniIznos, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudRasporedjeniTroskovi, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox3.ResumeLayout(False)
        CType(Me.dgvPrimkaKalk, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        CType(Me.nudMPC2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvMPCDrzave, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
