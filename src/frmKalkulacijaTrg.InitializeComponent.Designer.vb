Partial Class frmKalkulacijaTrg
    Inherits DevExpress.XtraEditors.XtraForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmKalkulacijaTrg))
        Dim DataGridViewCellStyle43 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle44 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle45 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle30 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle41 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle20 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle21 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle23 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle24 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle22 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle16 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle17 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle18 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle19 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle25 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle46 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle38 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle39 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle40 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle29 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.btnTecajDrzave = New System.Windows.Forms.Button()
        Me.btnInfo = New System.Windows.Forms.Button()
        Me.nudIznosRacuna = New System.Windows.Forms.NumericUpDown()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.nudZavisniTroskovi = New System.Windows.Forms.NumericUpDown()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.btnTroskovi = New System.Windows.Forms.Button()
        Me.dtpDatumZaklj = New System.Windows.Forms.DateTimePicker()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.nudIDPrimke = New System.Windows.Forms.NumericUpDown()
        Me.dtpVrijediDo = New System.Windows.Forms.DateTimePicker()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.btnUpdateGlave = New System.Windows.Forms.Button()
        Me.dtpVrijediOd = New System.Windows.Forms.DateTimePicker()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtNapomena = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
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
        Me.nudIDKalk = New System.Windows.Forms.NumericUpDown()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.btnOtkljucaj = New System.Windows.Forms.Button()
        Me.btnUlazniPDV = New System.Windows.Forms.Button()
        Me.btnKopiraj = New System.Windows.Forms.Button()
        Me.chkKonsignacija = New System.Windows.Forms.CheckBox()
        Me.btnDeklaracije = New System.Windows.Forms.Button()
        Me.btnZakljuci = New System.Windows.Forms.Button()
        Me.btnBrisi = New System.Windows.Forms.Button()
        Me.btnSpremi = New System.Windows.Forms.Button()
        Me.btnIspis = New System.Windows.Forms.Button()
        Me.btnOdustani = New System.Windows.Forms.Button()
        Me.chkRbtZbroj = New System.Windows.Forms.CheckBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtEAN = New System.Windows.Forms.TextBox()
        Me.lblNazivArtikla = New System.Windows.Forms.Label()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.lblZDatum = New System.Windows.Forms.Label()
        Me.lblZKalk = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.pnlUdio = New System.Windows.Forms.Panel()
        Me.nudUdioJMJ = New System.Windows.Forms.NumericUpDown()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.nudUnesenaKolicina = New System.Windows.Forms.NumericUpDown()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.nudZ_Trosak = New System.Windows.Forms.NumericUpDown()
        Me.nudTrosak = New System.Windows.Forms.NumericUpDown()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.lblUkupno = New System.Windows.Forms.Label()
        Me.nudUkupniIznos = New System.Windows.Forms.NumericUpDown()
        Me.nudKolicina = New System.Windows.Forms.NumericUpDown()
        Me.lblKolicina = New System.Windows.Forms.Label()
        Me.nudPDVID = New System.Windows.Forms.NumericUpDown()
        Me.nudZ_UkRbtP = New System.Windows.Forms.NumericUpDown()
        Me.nudZ_UkRbt = New System.Windows.Forms.NumericUpDown()
        Me.nudRbtUkP = New System.Windows.Forms.NumericUpDown()
        Me.nudRbtUk = New System.Windows.Forms.NumericUpDown()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.nudZ_MPC = New System.Windows.Forms.NumericUpDown()
        Me.nudZ_Ambalaza = New System.Windows.Forms.NumericUpDown()
        Me.nudZ_PDV = New System.Windows.Forms.NumericUpDown()
        Me.nudZ_Marza = New System.Windows.Forms.NumericUpDown()
        Me.nudZ_PDVP = New System.Windows.Forms.NumericUpDown()
        Me.nudZ_MarzaP = New System.Windows.Forms.NumericUpDown()
        Me.nudZ_Rabat5P = New System.Windows.Forms.NumericUpDown()
        Me.nudZ_Rabat4P = New System.Windows.Forms.NumericUpDown()
        Me.nudZ_Rabat3P = New System.Windows.Forms.NumericUpDown()
        Me.nudZ_Rabat2P = New System.Windows.Forms.NumericUpDown()
        Me.nudZ_Rabat1P = New System.Windows.Forms.NumericUpDown()
        Me.nudZ_RabatOsnP = New System.Windows.Forms.NumericUpDown()
        Me.nudZ_NC = New System.Windows.Forms.NumericUpDown()
        Me.nudZ_Rabat5 = New System.Windows.Forms.NumericUpDown()
        Me.nudZ_Rabat4 = New System.Windows.Forms.NumericUpDown()
        Me.nudZ_Rabat3 = New System.Windows.Forms.NumericUpDown()
        Me.nudZ_Rabat2 = New System.Windows.Forms.NumericUpDown()
        Me.nudZ_Rabat1 = New System.Windows.Forms.NumericUpDown()
        Me.nudZ_RabatOsn = New System.Windows.Forms.NumericUpDown()
        Me.nudZ_Fakturna = New System.Windows.Forms.NumericUpDown()
        Me.nudMPC = New System.Windows.Forms.NumericUpDown()
        Me.nudAmbalaza = New System.Windows.Forms.NumericUpDown()
        Me.nudPorez = New System.Windows.Forms.NumericUpDown()
        Me.nudMarza = New System.Windows.Forms.NumericUpDown()
        Me.nudPDVPosto = New System.Windows.Forms.NumericUpDown()
        Me.nudMarzaPosto = New System.Windows.Forms.NumericUpDown()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.nudRbtPostoDod5 = New System.Windows.Forms.NumericUpDown()
        Me.nudRbtPostoDod4 = New System.Windows.Forms.NumericUpDown()
        Me.nudRbtPostoDod3 = New System.Windows.Forms.NumericUpDown()
        Me.nudRbtPostoDod2 = New System.Windows.Forms.NumericUpDown()
        Me.nudRbtPostoDod1 = New System.Windows.Forms.NumericUpDown()
        Me.nudRbtPosto = New System.Windows.Forms.NumericUpDown()
        Me.nudNC = New System.Windows.Forms.NumericUpDown()
        Me.nudRabatDodatni5 = New System.Windows.Forms.NumericUpDown()
        Me.nudRabatDodatni4 = New System.Windows.Forms.NumericUpDown()
        Me.nudRabatDodatni3 = New System.Windows.Forms.NumericUpDown()
        Me.nudRabatDodatni2 = New System.Windows.Forms.NumericUpDown()
        Me.nudRabatDodatni1 = New System.Windows.Forms.NumericUpDown()
        Me.nudRabatOsnovni = New System.Windows.Forms.NumericUpDown()
        Me.nudFakturna = New System.Windows.Forms.NumericUpDown()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.lblValuta = New System.Windows.Forms.Label()
        Me.btnBrisi2 = New System.Windows.Forms.Button()
        Me.nudMPC2 = New System.Windows.Forms.NumericUpDown()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.btnSpremi2 = New System.Windows.Forms.Button()
        Me.cboDrzava = New System.Windows.Forms.ComboBox()
        Me.Label49 = New System.Windows.Forms.Label()
        Me.dgvMPCDrzave = New System.Windows.Forms.DataGridView()
        Me.IDDrzave = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Drzava = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.MPC2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvKalkulacija = New System.Windows.Forms.DataGridView()
        Me.ID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.RB = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.IDArtikla = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Naziv = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.NC = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.MPC = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Kolicina = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ZadnjaCijena = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.FakturnaCijena = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.RbtZbroj = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.RbtOsnovni_P = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.RbtOsnovni_KN = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.RbtDodatni1_P = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.RbtDodatni1_KN = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.RbtDodatni2_P = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.RbtDodatni2_KN = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.RbtDodatni3_P = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.RbtDodatni3_KN = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.RbtDodatni4_P = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.RbtDodatni4_KN = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.RbtDodatni5_P = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.RbtDodatni5_KN = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.UkupniRabat_P = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.UkupniRabat_KN = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Marza_P = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Marza_KN = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PDV_P = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PDV_KN = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ambalaza = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.EAN = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ZavisniTrosak = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.KalkulacijeBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.RenveRiaDataSet = New SmartOffice.RenveRiaDataSet()
        Me.nudRB = New System.Windows.Forms.NumericUpDown()
        Me.nudIDArtikla = New System.Windows.Forms.NumericUpDown()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.KalkulacijeGridBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.KalkulacijeGridTableAdapter = New SmartOffice.RenveRiaDataSetTableAdapters.KalkulacijeGridTableAdapter()
        Me.GroupBox1.SuspendLayout()
        CType(Me.nudIznosRacuna, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudZavisniTroskovi, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudIDPrimke, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudGodina, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudBroj, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudIDKalk, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.pnlUdio.SuspendLayout()
        CType(Me.nudUdioJMJ, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudUnesenaKolicina, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudZ_Trosak, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudTrosak, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudUkupniIznos, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudKolicina, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudPDVID, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudZ_UkRbtP, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudZ_UkRbt, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudRbtUkP, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudRbtUk, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudZ_MPC, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudZ_Ambalaza, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudZ_PDV, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudZ_Marza, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudZ_PDVP, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudZ_MarzaP, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudZ_Rabat5P, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudZ_Rabat4P, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudZ_Rabat3P, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudZ_Rabat2P, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudZ_Rabat1P, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudZ_RabatOsnP, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudZ_NC, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudZ_Rabat5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudZ_Rabat4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudZ_Rabat3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudZ_Rabat2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudZ_Rabat1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudZ_RabatOsn, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudZ_Fakturna, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudMPC, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudAmbalaza, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudPorez, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudMarza, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudPDVPosto, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudMarzaPosto, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudRbtPostoDod5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudRbtPostoDod4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudRbtPostoDod3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudRbtPostoDod2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudRbtPostoDod1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudRbtPosto, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudNC, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudRabatDodatni5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudRabatDodatni4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudRabatDodatni3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudRabatDodatni2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudRabatDodatni1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudRabatOsnovni, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudFakturna, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage2.SuspendLayout()
        CType(Me.nudMPC2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvMPCDrzave, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvKalkulacija, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.KalkulacijeBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RenveRiaDataSet, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudRB, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudIDArtikla, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.KalkulacijeGridBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.LightSlateGray
        Me.GroupBox1.Controls.Add(Me.btnTecajDrzave)
        Me.GroupBox1.Controls.Add(Me.btnInfo)
        Me.GroupBox1.Controls.Add(Me.nudIznosRacuna)
        Me.GroupBox1.Controls.Add(Me.Label33)
        Me.GroupBox1.Controls.Add(Me.nudZavisniTroskovi)
        Me.GroupBox1.Controls.Add(Me.Label31)
        Me.GroupBox1.Controls.Add(Me.btnTroskovi)
        Me.GroupBox1.Controls.Add(Me.dtpDatumZaklj)
        Me.GroupBox1.Controls.Add(Me.Label30)
        Me.GroupBox1.Controls.Add(Me.nudIDPrimke)
        Me.GroupBox1.Controls.Add(Me.dtpVrijediDo)
        Me.GroupBox1.Controls.Add(Me.Label29)
        Me.GroupBox1.Controls.Add(Me.btnUpdateGlave)
        Me.GroupBox1.Controls.Add(Me.dtpVrijediOd)
        Me.GroupBox1.Controls.Add(Me.Label7)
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
        Me.btnTecajDrzave.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnTecajDrzave.Image = My.Resources.Resources.euro_32x32
        resources.ApplyResources(Me.btnTecajDrzave, "btnTecajDrzave")
        Me.btnTecajDrzave.Name = "btnTecajDrzave"
        Me.btnTecajDrzave.TabStop = False
        Me.btnTecajDrzave.UseVisualStyleBackColor = True
        '
        'btnInfo
        '
        Me.btnInfo.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnInfo.Image = My.Resources.Resources.info1
        resources.ApplyResources(Me.btnInfo, "btnInfo")
        Me.btnInfo.Name = "btnInfo"
        Me.btnInfo.TabStop = False
        Me.btnInfo.UseVisualStyleBackColor = True
        '
        'nudIznosRacuna
        '
        Me.nudIznosRacuna.BackColor = System.Drawing.Color.White
        Me.nudIznosRacuna.DecimalPlaces = 2
        resources.ApplyResources(Me.nudIznosRacuna, "nudIznosRacuna")
        Me.nudIznosRacuna.Maximum = New Decimal(New Integer() {-1486618625, 232830643, 0, 0})
        Me.nudIznosRacuna.Minimum = New Decimal(New Integer() {-1486618625, 232830643, 0, -2147483648})
        Me.nudIznosRacuna.Name = "nudIznosRacuna"
        '
        'Label33
        '
        resources.ApplyResources(Me.Label33, "Label33")
        Me.Label33.ForeColor = System.Drawing.Color.White
        Me.Label33.Name = "Label33"
        '
        'nudZavisniTroskovi
        '
        Me.nudZavisniTroskovi.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.nudZavisniTroskovi.DecimalPlaces = 2
        resources.ApplyResources(Me.nudZavisniTroskovi, "nudZavisniTroskovi")
        Me.nudZavisniTroskovi.Maximum = New Decimal(New Integer() {-1486618625, 232830643, 0, 0})
        Me.nudZavisniTroskovi.Minimum = New Decimal(New Integer() {-1486618625, 232830643, 0, -2147483648})
        Me.nudZavisniTroskovi.Name = "nudZavisniTroskovi"
        Me.nudZavisniTroskovi.TabStop = False
        '
        'Label31
        '
        resources.ApplyResources(Me.Label31, "Label31")
        Me.Label31.ForeColor = System.Drawing.Color.White
        Me.Label31.Name = "Label31"
        '
        'btnTroskovi
        '
        Me.btnTroskovi.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnTroskovi.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.btnTroskovi, "btnTroskovi")
        Me.btnTroskovi.ForeColor = System.Drawing.Color.MidnightBlue
        Me.btnTroskovi.Name = "btnTroskovi"
        Me.btnTroskovi.UseVisualStyleBackColor = True
        '
        'dtpDatumZaklj
        '
        Me.dtpDatumZaklj.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.dtpDatumZaklj, "dtpDatumZaklj")
        Me.dtpDatumZaklj.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpDatumZaklj.Name = "dtpDatumZaklj"
        '
        'Label30
        '
        resources.ApplyResources(Me.Label30, "Label30")
        Me.Label30.ForeColor = System.Drawing.Color.White
        Me.Label30.Name = "Label30"
        '
        'nudIDPrimke
        '
        Me.nudIDPrimke.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        resources.ApplyResources(Me.nudIDPrimke, "nudIDPrimke")
        Me.nudIDPrimke.Maximum = New Decimal(New Integer() {-1486618625, 232830643, 0, 0})
        Me.nudIDPrimke.Name = "nudIDPrimke"
        '
        'dtpVrijediDo
        '
        resources.ApplyResources(Me.dtpVrijediDo, "dtpVrijediDo")
        Me.dtpVrijediDo.Cursor = System.Windows.Forms.Cursors.Hand
        Me.dtpVrijediDo.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpVrijediDo.Name = "dtpVrijediDo"
        '
        'Label29
        '
        resources.ApplyResources(Me.Label29, "Label29")
        Me.Label29.ForeColor = System.Drawing.Color.White
        Me.Label29.Name = "Label29"
        '
        'btnUpdateGlave
        '
        Me.btnUpdateGlave.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnUpdateGlave.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.btnUpdateGlave, "btnUpdateGlave")
        Me.btnUpdateGlave.ForeColor = System.Drawing.Color.MidnightBlue
        Me.btnUpdateGlave.Name = "btnUpdateGlave"
        Me.btnUpdateGlave.TabStop = False
        Me.btnUpdateGlave.UseVisualStyleBackColor = True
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
        'nudIDKalk
        '
        Me.nudIDKalk.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        resources.ApplyResources(Me.nudIDKalk, "nudIDKalk")
        Me.nudIDKalk.Maximum = New Decimal(New Integer() {-1486618625, 232830643, 0, 0})
        Me.nudIDKalk.Name = "nudIDKalk"
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.Color.LightSlateGray
        Me.GroupBox2.Controls.Add(Me.btnOtkljucaj)
        Me.GroupBox2.Controls.Add(Me.btnUlazniPDV)
        Me.GroupBox2.Controls.Add(Me.btnKopiraj)
        Me.GroupBox2.Controls.Add(Me.chkKonsignacija)
        Me.GroupBox2.Controls.Add(Me.btnDeklaracije)
        Me.GroupBox2.Controls.Add(Me.btnZakljuci)
        Me.GroupBox2.Controls.Add(Me.btnBrisi)
        Me.GroupBox2.Controls.Add(Me.btnSpremi)
        Me.GroupBox2.Controls.Add(Me.btnIspis)
        Me.GroupBox2.Controls.Add(Me.btnOdustani)
        Me.GroupBox2.Controls.Add(Me.chkRbtZbroj)
        Me.GroupBox2.Controls.Add(Me.nudIDKalk)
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
        'btnKopiraj
        '
        Me.btnKopiraj.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnKopiraj.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnKopiraj.ForeColor = System.Drawing.Color.MidnightBlue
        Me.btnKopiraj.Image = My.Resources.Resources.copy_32x32
        resources.ApplyResources(Me.btnKopiraj, "btnKopiraj")
        Me.btnKopiraj.Name = "btnKopiraj"
        Me.btnKopiraj.TabStop = False
        Me.btnKopiraj.UseVisualStyleBackColor = True
        '
        'chkKonsignacija
        '
        resources.ApplyResources(Me.chkKonsignacija, "chkKonsignacija")
        Me.chkKonsignacija.ForeColor = System.Drawing.Color.White
        Me.chkKonsignacija.Name = "chkKonsignacija"
        Me.chkKonsignacija.UseVisualStyleBackColor = True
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
        Me.btnBrisi.UseVisualStyleBackColor = False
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
        'chkRbtZbroj
        '
        resources.ApplyResources(Me.chkRbtZbroj, "chkRbtZbroj")
        Me.chkRbtZbroj.Cursor = System.Windows.Forms.Cursors.Hand
        Me.chkRbtZbroj.ForeColor = System.Drawing.Color.White
        Me.chkRbtZbroj.Name = "chkRbtZbroj"
        Me.chkRbtZbroj.TabStop = False
        Me.chkRbtZbroj.UseVisualStyleBackColor = True
        '
        'Label8
        '
        resources.ApplyResources(Me.Label8, "Label8")
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.ForeColor = System.Drawing.Color.White
        Me.Label8.Name = "Label8"
        '
        'txtEAN
        '
        resources.ApplyResources(Me.txtEAN, "txtEAN")
        Me.txtEAN.Name = "txtEAN"
        '
        'lblNazivArtikla
        '
        Me.lblNazivArtikla.BackColor = System.Drawing.Color.LightSteelBlue
        Me.lblNazivArtikla.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.lblNazivArtikla, "lblNazivArtikla")
        Me.lblNazivArtikla.ForeColor = System.Drawing.Color.Red
        Me.lblNazivArtikla.Name = "lblNazivArtikla"
        '
        'GroupBox3
        '
        Me.GroupBox3.BackColor = System.Drawing.Color.LightSlateGray
        Me.GroupBox3.Controls.Add(Me.lblZDatum)
        Me.GroupBox3.Controls.Add(Me.lblZKalk)
        Me.GroupBox3.Controls.Add(Me.Label27)
        Me.GroupBox3.Controls.Add(Me.TabControl1)
        resources.ApplyResources(Me.GroupBox3, "GroupBox3")
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.TabStop = False
        '
        'lblZDatum
        '
        Me.lblZDatum.BackColor = System.Drawing.Color.LightSteelBlue
        Me.lblZDatum.ForeColor = System.Drawing.Color.MidnightBlue
        resources.ApplyResources(Me.lblZDatum, "lblZDatum")
        Me.lblZDatum.Name = "lblZDatum"
        '
        'lblZKalk
        '
        Me.lblZKalk.BackColor = System.Drawing.Color.LightSteelBlue
        Me.lblZKalk.ForeColor = System.Drawing.Color.MidnightBlue
        resources.ApplyResources(Me.lblZKalk, "lblZKalk")
        Me.lblZKalk.Name = "lblZKalk"
        '
        'Label27
        '
        resources.ApplyResources(Me.Label27, "Label27")
        Me.Label27.ForeColor = System.Drawing.Color.MidnightBlue
        Me.Label27.Name = "Label27"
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
        Me.TabPage1.Controls.Add(Me.pnlUdio)
        Me.TabPage1.Controls.Add(Me.Label12)
        Me.TabPage1.Controls.Add(Me.nudZ_Trosak)
        Me.TabPage1.Controls.Add(Me.nudTrosak)
        Me.TabPage1.Controls.Add(Me.Label32)
        Me.TabPage1.Controls.Add(Me.lblUkupno)
        Me.TabPage1.Controls.Add(Me.nudUkupniIznos)
        Me.TabPage1.Controls.Add(Me.nudKolicina)
        Me.TabPage1.Controls.Add(Me.lblKolicina)
        Me.TabPage1.Controls.Add(Me.nudPDVID)
        Me.TabPage1.Controls.Add(Me.nudZ_UkRbtP)
        Me.TabPage1.Controls.Add(Me.nudZ_UkRbt)
        Me.TabPage1.Controls.Add(Me.nudRbtUkP)
        Me.TabPage1.Controls.Add(Me.nudRbtUk)
        Me.TabPage1.Controls.Add(Me.Label10)
        Me.TabPage1.Controls.Add(Me.Label25)
        Me.TabPage1.Controls.Add(Me.Label26)
        Me.TabPage1.Controls.Add(Me.Label24)
        Me.TabPage1.Controls.Add(Me.Label23)
        Me.TabPage1.Controls.Add(Me.nudZ_MPC)
        Me.TabPage1.Controls.Add(Me.nudZ_Ambalaza)
        Me.TabPage1.Controls.Add(Me.nudZ_PDV)
        Me.TabPage1.Controls.Add(Me.nudZ_Marza)
        Me.TabPage1.Controls.Add(Me.nudZ_PDVP)
        Me.TabPage1.Controls.Add(Me.nudZ_MarzaP)
        Me.TabPage1.Controls.Add(Me.nudZ_Rabat5P)
        Me.TabPage1.Controls.Add(Me.nudZ_Rabat4P)
        Me.TabPage1.Controls.Add(Me.nudZ_Rabat3P)
        Me.TabPage1.Controls.Add(Me.nudZ_Rabat2P)
        Me.TabPage1.Controls.Add(Me.nudZ_Rabat1P)
        Me.TabPage1.Controls.Add(Me.nudZ_RabatOsnP)
        Me.TabPage1.Controls.Add(Me.nudZ_NC)
        Me.TabPage1.Controls.Add(Me.nudZ_Rabat5)
        Me.TabPage1.Controls.Add(Me.nudZ_Rabat4)
        Me.TabPage1.Controls.Add(Me.nudZ_Rabat3)
        Me.TabPage1.Controls.Add(Me.nudZ_Rabat2)
        Me.TabPage1.Controls.Add(Me.nudZ_Rabat1)
        Me.TabPage1.Controls.Add(Me.nudZ_RabatOsn)
        Me.TabPage1.Controls.Add(Me.nudZ_Fakturna)
        Me.TabPage1.Controls.Add(Me.nudMPC)
        Me.TabPage1.Controls.Add(Me.nudAmbalaza)
        Me.TabPage1.Controls.Add(Me.nudPorez)
        Me.TabPage1.Controls.Add(Me.nudMarza)
        Me.TabPage1.Controls.Add(Me.nudPDVPosto)
        Me.TabPage1.Controls.Add(Me.nudMarzaPosto)
        Me.TabPage1.Controls.Add(Me.Label22)
        Me.TabPage1.Controls.Add(Me.Label21)
        Me.TabPage1.Controls.Add(Me.Label20)
        Me.TabPage1.Controls.Add(Me.Label19)
        Me.TabPage1.Controls.Add(Me.nudRbtPostoDod5)
        Me.TabPage1.Controls.Add(Me.nudRbtPostoDod4)
        Me.TabPage1.Controls.Add(Me.nudRbtPostoDod3)
        Me.TabPage1.Controls.Add(Me.nudRbtPostoDod2)
        Me.TabPage1.Controls.Add(Me.nudRbtPostoDod1)
        Me.TabPage1.Controls.Add(Me.nudRbtPosto)
        Me.TabPage1.Controls.Add(Me.nudNC)
        Me.TabPage1.Controls.Add(Me.nudRabatDodatni5)
        Me.TabPage1.Controls.Add(Me.nudRabatDodatni4)
        Me.TabPage1.Controls.Add(Me.nudRabatDodatni3)
        Me.TabPage1.Controls.Add(Me.nudRabatDodatni2)
        Me.TabPage1.Controls.Add(Me.nudRabatDodatni1)
        Me.TabPage1.Controls.Add(Me.nudRabatOsnovni)
        Me.TabPage1.Controls.Add(Me.nudFakturna)
        Me.TabPage1.Controls.Add(Me.Label18)
        Me.TabPage1.Controls.Add(Me.Label17)
        Me.TabPage1.Controls.Add(Me.Label16)
        Me.TabPage1.Controls.Add(Me.Label15)
        Me.TabPage1.Controls.Add(Me.Label14)
        Me.TabPage1.Controls.Add(Me.Label13)
        Me.TabPage1.Controls.Add(Me.Label11)
        resources.ApplyResources(Me.TabPage1, "TabPage1")
        Me.TabPage1.Name = "TabPage1"
        '
        'pnlUdio
        '
        Me.pnlUdio.Controls.Add(Me.nudUdioJMJ)
        Me.pnlUdio.Controls.Add(Me.Label34)
        Me.pnlUdio.Controls.Add(Me.nudUnesenaKolicina)
        Me.pnlUdio.Controls.Add(Me.Label35)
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
        'Label34
        '
        resources.ApplyResources(Me.Label34, "Label34")
        Me.Label34.ForeColor = System.Drawing.Color.White
        Me.Label34.Name = "Label34"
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
        'Label35
        '
        resources.ApplyResources(Me.Label35, "Label35")
        Me.Label35.ForeColor = System.Drawing.Color.White
        Me.Label35.Name = "Label35"
        '
        'Label12
        '
        resources.ApplyResources(Me.Label12, "Label12")
        Me.Label12.ForeColor = System.Drawing.Color.White
        Me.Label12.Name = "Label12"
        '
        'nudZ_Trosak
        '
        Me.nudZ_Trosak.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.nudZ_Trosak.DecimalPlaces = 5
        resources.ApplyResources(Me.nudZ_Trosak, "nudZ_Trosak")
        Me.nudZ_Trosak.Maximum = New Decimal(New Integer() {-1486618625, 232830643, 0, 0})
        Me.nudZ_Trosak.Minimum = New Decimal(New Integer() {-1486618625, 232830643, 0, -2147483648})
        Me.nudZ_Trosak.Name = "nudZ_Trosak"
        '
        'nudTrosak
        '
        Me.nudTrosak.BackColor = System.Drawing.Color.White
        Me.nudTrosak.DecimalPlaces = 5
        resources.ApplyResources(Me.nudTrosak, "nudTrosak")
        Me.nudTrosak.Maximum = New Decimal(New Integer() {-1486618625, 232830643, 0, 0})
        Me.nudTrosak.Minimum = New Decimal(New Integer() {-1486618625, 232830643, 0, -2147483648})
        Me.nudTrosak.Name = "nudTrosak"
        '
        'Label32
        '
        resources.ApplyResources(Me.Label32, "Label32")
        Me.Label32.ForeColor = System.Drawing.Color.White
        Me.Label32.Name = "Label32"
        '
        'lblUkupno
        '
        resources.ApplyResources(Me.lblUkupno, "lblUkupno")
        Me.lblUkupno.ForeColor = System.Drawing.Color.White
        Me.lblUkupno.Name = "lblUkupno"
        '
        'nudUkupniIznos
        '
        Me.nudUkupniIznos.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.nudUkupniIznos.DecimalPlaces = 2
        resources.ApplyResources(Me.nudUkupniIznos, "nudUkupniIznos")
        Me.nudUkupniIznos.Maximum = New Decimal(New Integer() {-1486618625, 232830643, 0, 0})
        Me.nudUkupniIznos.Minimum = New Decimal(New Integer() {-1486618625, 232830643, 0, -2147483648})
        Me.nudUkupniIznos.Name = "nudUkupniIznos"
        '
        'nudKolicina
        '
        Me.nudKolicina.DecimalPlaces = 3
        resources.ApplyResources(Me.nudKolicina, "nudKolicina")
        Me.nudKolicina.Maximum = New Decimal(New Integer() {1410065407, 2, 0, 0})
        Me.nudKolicina.Minimum = New Decimal(New Integer() {1410065407, 2, 0, -2147483648})
        Me.nudKolicina.Name = "nudKolicina"
        Me.nudKolicina.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'lblKolicina
        '
        resources.ApplyResources(Me.lblKolicina, "lblKolicina")
        Me.lblKolicina.ForeColor = System.Drawing.Color.White
        Me.lblKolicina.Name = "lblKolicina"
        '
        'nudPDVID
        '
        resources.ApplyResources(Me.nudPDVID, "nudPDVID")
        Me.nudPDVID.Maximum = New Decimal(New Integer() {999, 0, 0, 0})
        Me.nudPDVID.Name = "nudPDVID"
        '
        'nudZ_UkRbtP
        '
        Me.nudZ_UkRbtP.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.nudZ_UkRbtP.DecimalPlaces = 5
        resources.ApplyResources(Me.nudZ_UkRbtP, "nudZ_UkRbtP")
        Me.nudZ_UkRbtP.Name = "nudZ_UkRbtP"
        '
        'nudZ_UkRbt
        '
        Me.nudZ_UkRbt.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.nudZ_UkRbt.DecimalPlaces = 5
        resources.ApplyResources(Me.nudZ_UkRbt, "nudZ_UkRbt")
        Me.nudZ_UkRbt.Maximum = New Decimal(New Integer() {1410065407, 2, 0, 0})
        Me.nudZ_UkRbt.Minimum = New Decimal(New Integer() {1410065407, 2, 0, -2147483648})
        Me.nudZ_UkRbt.Name = "nudZ_UkRbt"
        '
        'nudRbtUkP
        '
        Me.nudRbtUkP.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.nudRbtUkP.DecimalPlaces = 5
        resources.ApplyResources(Me.nudRbtUkP, "nudRbtUkP")
        Me.nudRbtUkP.Name = "nudRbtUkP"
        '
        'nudRbtUk
        '
        Me.nudRbtUk.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.nudRbtUk.DecimalPlaces = 5
        resources.ApplyResources(Me.nudRbtUk, "nudRbtUk")
        Me.nudRbtUk.Maximum = New Decimal(New Integer() {1410065407, 2, 0, 0})
        Me.nudRbtUk.Minimum = New Decimal(New Integer() {1410065407, 2, 0, -2147483648})
        Me.nudRbtUk.Name = "nudRbtUk"
        '
        'Label10
        '
        resources.ApplyResources(Me.Label10, "Label10")
        Me.Label10.ForeColor = System.Drawing.Color.White
        Me.Label10.Name = "Label10"
        '
        'Label25
        '
        resources.ApplyResources(Me.Label25, "Label25")
        Me.Label25.ForeColor = System.Drawing.Color.White
        Me.Label25.Name = "Label25"
        '
        'Label26
        '
        resources.ApplyResources(Me.Label26, "Label26")
        Me.Label26.ForeColor = System.Drawing.Color.White
        Me.Label26.Name = "Label26"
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
        'nudZ_MPC
        '
        Me.nudZ_MPC.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.nudZ_MPC.DecimalPlaces = 5
        resources.ApplyResources(Me.nudZ_MPC, "nudZ_MPC")
        Me.nudZ_MPC.Maximum = New Decimal(New Integer() {1410065407, 2, 0, 0})
        Me.nudZ_MPC.Minimum = New Decimal(New Integer() {1410065407, 2, 0, -2147483648})
        Me.nudZ_MPC.Name = "nudZ_MPC"
        '
        'nudZ_Ambalaza
        '
        Me.nudZ_Ambalaza.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.nudZ_Ambalaza.DecimalPlaces = 5
        resources.ApplyResources(Me.nudZ_Ambalaza, "nudZ_Ambalaza")
        Me.nudZ_Ambalaza.Maximum = New Decimal(New Integer() {1410065407, 2, 0, 0})
        Me.nudZ_Ambalaza.Minimum = New Decimal(New Integer() {1410065407, 2, 0, -2147483648})
        Me.nudZ_Ambalaza.Name = "nudZ_Ambalaza"
        '
        'nudZ_PDV
        '
        Me.nudZ_PDV.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.nudZ_PDV.DecimalPlaces = 5
        resources.ApplyResources(Me.nudZ_PDV, "nudZ_PDV")
        Me.nudZ_PDV.Maximum = New Decimal(New Integer() {1410065407, 2, 0, 0})
        Me.nudZ_PDV.Minimum = New Decimal(New Integer() {1410065407, 2, 0, -2147483648})
        Me.nudZ_PDV.Name = "nudZ_PDV"
        '
        'nudZ_Marza
        '
        Me.nudZ_Marza.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.nudZ_Marza.DecimalPlaces = 5
        resources.ApplyResources(Me.nudZ_Marza, "nudZ_Marza")
        Me.nudZ_Marza.Maximum = New Decimal(New Integer() {1410065407, 2, 0, 0})
        Me.nudZ_Marza.Minimum = New Decimal(New Integer() {1410065407, 2, 0, -2147483648})
        Me.nudZ_Marza.Name = "nudZ_Marza"
        '
        'nudZ_PDVP
        '
        Me.nudZ_PDVP.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.nudZ_PDVP.DecimalPlaces = 5
        resources.ApplyResources(Me.nudZ_PDVP, "nudZ_PDVP")
        Me.nudZ_PDVP.Maximum = New Decimal(New Integer() {1410065407, 2, 0, 0})
        Me.nudZ_PDVP.Minimum = New Decimal(New Integer() {1410065407, 2, 0, -2147483648})
        Me.nudZ_PDVP.Name = "nudZ_PDVP"
        '
        'nudZ_MarzaP
        '
        Me.nudZ_MarzaP.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.nudZ_MarzaP.DecimalPlaces = 5
        resources.ApplyResources(Me.nudZ_MarzaP, "nudZ_MarzaP")
        Me.nudZ_MarzaP.Maximum = New Decimal(New Integer() {1410065407, 2, 0, 0})
        Me.nudZ_MarzaP.Minimum = New Decimal(New Integer() {1410065407, 2, 0, -2147483648})
        Me.nudZ_MarzaP.Name = "nudZ_MarzaP"
        '
        'nudZ_Rabat5P
        '
        Me.nudZ_Rabat5P.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.nudZ_Rabat5P.DecimalPlaces = 5
        resources.ApplyResources(Me.nudZ_Rabat5P, "nudZ_Rabat5P")
        Me.nudZ_Rabat5P.Name = "nudZ_Rabat5P"
        '
        'nudZ_Rabat4P
        '
        Me.nudZ_Rabat4P.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.nudZ_Rabat4P.DecimalPlaces = 5
        resources.ApplyResources(Me.nudZ_Rabat4P, "nudZ_Rabat4P")
        Me.nudZ_Rabat4P.Name = "nudZ_Rabat4P"
        '
        'nudZ_Rabat3P
        '
        Me.nudZ_Rabat3P.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.nudZ_Rabat3P.DecimalPlaces = 5
        resources.ApplyResources(Me.nudZ_Rabat3P, "nudZ_Rabat3P")
        Me.nudZ_Rabat3P.Name = "nudZ_Rabat3P"
        '
        'nudZ_Rabat2P
        '
        Me.nudZ_Rabat2P.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.nudZ_Rabat2P.DecimalPlaces = 5
        resources.ApplyResources(Me.nudZ_Rabat2P, "nudZ_Rabat2P")
        Me.nudZ_Rabat2P.Name = "nudZ_Rabat2P"
        '
        'nudZ_Rabat1P
        '
        Me.nudZ_Rabat1P.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.nudZ_Rabat1P.DecimalPlaces = 5
        resources.ApplyResources(Me.nudZ_Rabat1P, "nudZ_Rabat1P")
        Me.nudZ_Rabat1P.Name = "nudZ_Rabat1P"
        '
        'nudZ_RabatOsnP
        '
        Me.nudZ_RabatOsnP.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.nudZ_RabatOsnP.DecimalPlaces = 5
        resources.ApplyResources(Me.nudZ_RabatOsnP, "nudZ_RabatOsnP")
        Me.nudZ_RabatOsnP.Name = "nudZ_RabatOsnP"
        '
        'nudZ_NC
        '
        Me.nudZ_NC.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.nudZ_NC.DecimalPlaces = 5
        resources.ApplyResources(Me.nudZ_NC, "nudZ_NC")
        Me.nudZ_NC.Maximum = New Decimal(New Integer() {1410065407, 2, 0, 0})
        Me.nudZ_NC.Minimum = New Decimal(New Integer() {1410065407, 2, 0, -2147483648})
        Me.nudZ_NC.Name = "nudZ_NC"
        '
        'nudZ_Rabat5
        '
        Me.nudZ_Rabat5.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.nudZ_Rabat5.DecimalPlaces = 5
        resources.ApplyResources(Me.nudZ_Rabat5, "nudZ_Rabat5")
        Me.nudZ_Rabat5.Maximum = New Decimal(New Integer() {1410065407, 2, 0, 0})
        Me.nudZ_Rabat5.Minimum = New Decimal(New Integer() {1410065407, 2, 0, -2147483648})
        Me.nudZ_Rabat5.Name = "nudZ_Rabat5"
        '
        'nudZ_Rabat4
        '
        Me.nudZ_Rabat4.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.nudZ_Rabat4.DecimalPlaces = 5
        resources.ApplyResources(Me.nudZ_Rabat4, "nudZ_Rabat4")
        Me.nudZ_Rabat4.Maximum = New Decimal(New Integer() {1410065407, 2, 0, 0})
        Me.nudZ_Rabat4.Minimum = New Decimal(New Integer() {1410065407, 2, 0, -2147483648})
        Me.nudZ_Rabat4.Name = "nudZ_Rabat4"
        '
        'nudZ_Rabat3
        '
        Me.nudZ_Rabat3.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.nudZ_Rabat3.DecimalPlaces = 5
        resources.ApplyResources(Me.nudZ_Rabat3, "nudZ_Rabat3")
        Me.nudZ_Rabat3.Maximum = New Decimal(New Integer() {1410065407, 2, 0, 0})
        Me.nudZ_Rabat3.Minimum = New Decimal(New Integer() {1410065407, 2, 0, -2147483648})
        Me.nudZ_Rabat3.Name = "nudZ_Rabat3"
        '
        'nudZ_Rabat2
        '
        Me.nudZ_Rabat2.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.nudZ_Rabat2.DecimalPlaces = 5
        resources.ApplyResources(Me.nudZ_Rabat2, "nudZ_Rabat2")
        Me.nudZ_Rabat2.Maximum = New Decimal(New Integer() {1410065407, 2, 0, 0})
        Me.nudZ_Rabat2.Minimum = New Decimal(New Integer() {1410065407, 2, 0, -2147483648})
        Me.nudZ_Rabat2.Name = "nudZ_Rabat2"
        '
        'nudZ_Rabat1
        '
        Me.nudZ_Rabat1.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.nudZ_Rabat1.DecimalPlaces = 5
        resources.ApplyResources(Me.nudZ_Rabat1, "nudZ_Rabat1")
        Me.nudZ_Rabat1.Maximum = New Decimal(New Integer() {1410065407, 2, 0, 0})
        Me.nudZ_Rabat1.Minimum = New Decimal(New Integer() {1410065407, 2, 0, -2147483648})
        Me.nudZ_Rabat1.Name = "nudZ_Rabat1"
        '
        'nudZ_RabatOsn
        '
        Me.nudZ_RabatOsn.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.nudZ_RabatOsn.DecimalPlaces = 5
        resources.ApplyResources(Me.nudZ_RabatOsn, "nudZ_RabatOsn")
        Me.nudZ_RabatOsn.Maximum = New Decimal(New Integer() {1410065407, 2, 0, 0})
        Me.nudZ_RabatOsn.Minimum = New Decimal(New Integer() {1410065407, 2, 0, -2147483648})
        Me.nudZ_RabatOsn.Name = "nudZ_RabatOsn"
        '
        'nudZ_Fakturna
        '
        Me.nudZ_Fakturna.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.nudZ_Fakturna.DecimalPlaces = 2
        resources.ApplyResources(Me.nudZ_Fakturna, "nudZ_Fakturna")
        Me.nudZ_Fakturna.Maximum = New Decimal(New Integer() {1410065407, 2, 0, 0})
        Me.nudZ_Fakturna.Minimum = New Decimal(New Integer() {1410065407, 2, 0, -2147483648})
        Me.nudZ_Fakturna.Name = "nudZ_Fakturna"
        '
        'nudMPC
        '
        Me.nudMPC.DecimalPlaces = 5
        resources.ApplyResources(Me.nudMPC, "nudMPC")
        Me.nudMPC.Maximum = New Decimal(New Integer() {1410065407, 2, 0, 0})
        Me.nudMPC.Name = "nudMPC"
        '
        'nudAmbalaza
        '
        Me.nudAmbalaza.DecimalPlaces = 5
        resources.ApplyResources(Me.nudAmbalaza, "nudAmbalaza")
        Me.nudAmbalaza.Maximum = New Decimal(New Integer() {1410065407, 2, 0, 0})
        Me.nudAmbalaza.Minimum = New Decimal(New Integer() {1410065407, 2, 0, -2147483648})
        Me.nudAmbalaza.Name = "nudAmbalaza"
        '
        'nudPorez
        '
        Me.nudPorez.DecimalPlaces = 5
        resources.ApplyResources(Me.nudPorez, "nudPorez")
        Me.nudPorez.Maximum = New Decimal(New Integer() {1410065407, 2, 0, 0})
        Me.nudPorez.Minimum = New Decimal(New Integer() {1410065407, 2, 0, -2147483648})
        Me.nudPorez.Name = "nudPorez"
        '
        'nudMarza
        '
        Me.nudMarza.DecimalPlaces = 5
        resources.ApplyResources(Me.nudMarza, "nudMarza")
        Me.nudMarza.Maximum = New Decimal(New Integer() {1410065407, 2, 0, 0})
        Me.nudMarza.Minimum = New Decimal(New Integer() {1410065407, 2, 0, -2147483648})
        Me.nudMarza.Name = "nudMarza"
        '
        'nudPDVPosto
        '
        Me.nudPDVPosto.DecimalPlaces = 5
        resources.ApplyResources(Me.nudPDVPosto, "nudPDVPosto")
        Me.nudPDVPosto.Maximum = New Decimal(New Integer() {1410065407, 2, 0, 0})
        Me.nudPDVPosto.Minimum = New Decimal(New Integer() {1410065407, 2, 0, -2147483648})
        Me.nudPDVPosto.Name = "nudPDVPosto"
        '
        'nudMarzaPosto
        '
        Me.nudMarzaPosto.DecimalPlaces = 5
        resources.ApplyResources(Me.nudMarzaPosto, "nudMarzaPosto")
        Me.nudMarzaPosto.Maximum = New Decimal(New Integer() {1410065407, 2, 0, 0})
        Me.nudMarzaPosto.Minimum = New Decimal(New Integer() {1410065407, 2, 0, -2147483648})
        Me.nudMarzaPosto.Name = "nudMarzaPosto"
        '
        'Label22
        '
        resources.ApplyResources(Me.Label22, "Label22")
        Me.Label22.ForeColor = System.Drawing.Color.White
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
        'nudRbtPostoDod5
        '
        Me.nudRbtPostoDod5.DecimalPlaces = 5
        resources.ApplyResources(Me.nudRbtPostoDod5, "nudRbtPostoDod5")
        Me.nudRbtPostoDod5.Name = "nudRbtPostoDod5"
        '
        'nudRbtPostoDod4
        '
        Me.nudRbtPostoDod4.DecimalPlaces = 5
        resources.ApplyResources(Me.nudRbtPostoDod4, "nudRbtPostoDod4")
        Me.nudRbtPostoDod4.Name = "nudRbtPostoDod4"
        '
        'nudRbtPostoDod3
        '
        Me.nudRbtPostoDod3.DecimalPlaces = 5
        resources.ApplyResources(Me.nudRbtPostoDod3, "nudRbtPostoDod3")
        Me.nudRbtPostoDod3.Name = "nudRbtPostoDod3"
        '
        'nudRbtPostoDod2
        '
        Me.nudRbtPostoDod2.DecimalPlaces = 5
        resources.ApplyResources(Me.nudRbtPostoDod2, "nudRbtPostoDod2")
        Me.nudRbtPostoDod2.Name = "nudRbtPostoDod2"
        '
        'nudRbtPostoDod1
        '
        Me.nudRbtPostoDod1.DecimalPlaces = 5
        resources.ApplyResources(Me.nudRbtPostoDod1, "nudRbtPostoDod1")
        Me.nudRbtPostoDod1.Name = "nudRbtPostoDod1"
        '
        'nudRbtPosto
        '
        Me.nudRbtPosto.DecimalPlaces = 5
        resources.ApplyResources(Me.nudRbtPosto, "nudRbtPosto")
        Me.nudRbtPosto.Name = "nudRbtPosto"
        '
        'nudNC
        '
        Me.nudNC.DecimalPlaces = 5
        resources.ApplyResources(Me.nudNC, "nudNC")
        Me.nudNC.Maximum = New Decimal(New Integer() {1410065407, 2, 0, 0})
        Me.nudNC.Minimum = New Decimal(New Integer() {1410065407, 2, 0, -2147483648})
        Me.nudNC.Name = "nudNC"
        '
        'nudRabatDodatni5
        '
        Me.nudRabatDodatni5.DecimalPlaces = 5
        resources.ApplyResources(Me.nudRabatDodatni5, "nudRabatDodatni5")
        Me.nudRabatDodatni5.Maximum = New Decimal(New Integer() {1410065407, 2, 0, 0})
        Me.nudRabatDodatni5.Minimum = New Decimal(New Integer() {1410065407, 2, 0, -2147483648})
        Me.nudRabatDodatni5.Name = "nudRabatDodatni5"
        '
        'nudRabatDodatni4
        '
        Me.nudRabatDodatni4.DecimalPlaces = 5
        resources.ApplyResources(Me.nudRabatDodatni4, "nudRabatDodatni4")
        Me.nudRabatDodatni4.Maximum = New Decimal(New Integer() {1410065407, 2, 0, 0})
        Me.nudRabatDodatni4.Minimum = New Decimal(New Integer() {1410065407, 2, 0, -2147483648})
        Me.nudRabatDodatni4.Name = "nudRabatDodatni4"
        '
        'nudRabatDodatni3
        '
        Me.nudRabatDodatni3.DecimalPlaces = 5
        resources.ApplyResources(Me.nudRabatDodatni3, "nudRabatDodatni3")
        Me.nudRabatDodatni3.Maximum = New Decimal(New Integer() {1410065407, 2, 0, 0})
        Me.nudRabatDodatni3.Minimum = New Decimal(New Integer() {1410065407, 2, 0, -2147483648})
        Me.nudRabatDodatni3.Name = "nudRabatDodatni3"
        '
        'nudRabatDodatni2
        '
        Me.nudRabatDodatni2.DecimalPlaces = 5
        resources.ApplyResources(Me.nudRabatDodatni2, "nudRabatDodatni2")
        Me.nudRabatDodatni2.Maximum = New Decimal(New Integer() {1410065407, 2, 0, 0})
        Me.nudRabatDodatni2.Minimum = New Decimal(New Integer() {1410065407, 2, 0, -2147483648})
        Me.nudRabatDodatni2.Name = "nudRabatDodatni2"
        '
        'nudRabatDodatni1
        '
        Me.nudRabatDodatni1.DecimalPlaces = 5
        resources.ApplyResources(Me.nudRabatDodatni1, "nudRabatDodatni1")
        Me.nudRabatDodatni1.Maximum = New Decimal(New Integer() {1410065407, 2, 0, 0})
        Me.nudRabatDodatni1.Minimum = New Decimal(New Integer() {1410065407, 2, 0, -2147483648})
        Me.nudRabatDodatni1.Name = "nudRabatDodatni1"
        '
        'nudRabatOsnovni
        '
        Me.nudRabatOsnovni.DecimalPlaces = 5
        resources.ApplyResources(Me.nudRabatOsnovni, "nudRabatOsnovni")
        Me.nudRabatOsnovni.Maximum = New Decimal(New Integer() {1410065407, 2, 0, 0})
        Me.nudRabatOsnovni.Minimum = New Decimal(New Integer() {1410065407, 2, 0, -2147483648})
        Me.nudRabatOsnovni.Name = "nudRabatOsnovni"
        '
        'nudFakturna
        '
        Me.nudFakturna.DecimalPlaces = 2
        resources.ApplyResources(Me.nudFakturna, "nudFakturna")
        Me.nudFakturna.Maximum = New Decimal(New Integer() {1410065407, 2, 0, 0})
        Me.nudFakturna.Minimum = New Decimal(New Integer() {1410065407, 2, 0, -2147483648})
        Me.nudFakturna.Name = "nudFakturna"
        '
        'Label18
        '
        resources.ApplyResources(Me.Label18, "Label18")
        Me.Label18.ForeColor = System.Drawing.Color.White
        Me.Label18.Name = "Label18"
        '
        'Label17
        '
        resources.ApplyResources(Me.Label17, "Label17")
        Me.Label17.ForeColor = System.Drawing.Color.White
        Me.Label17.Name = "Label17"
        '
        'Label16
        '
        resources.ApplyResources(Me.Label16, "Label16")
        Me.Label16.ForeColor = System.Drawing.Color.White
        Me.Label16.Name = "Label16"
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
        'TabPage2
        '
        Me.TabPage2.BackColor = System.Drawing.Color.SteelBlue
        Me.TabPage2.Controls.Add(Me.lblValuta)
        Me.TabPage2.Controls.Add(Me.btnBrisi2)
        Me.TabPage2.Controls.Add(Me.nudMPC2)
        Me.TabPage2.Controls.Add(Me.Label9)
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
        'Label9
        '
        resources.ApplyResources(Me.Label9, "Label9")
        Me.Label9.ForeColor = System.Drawing.Color.White
        Me.Label9.Name = "Label9"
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
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvMPCDrzave.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvMPCDrzave.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvMPCDrzave.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.IDDrzave, Me.Drzava, Me.MPC2})
        Me.dgvMPCDrzave.Cursor = System.Windows.Forms.Cursors.Hand
        DataGridViewCellStyle43.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle43.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle43.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        DataGridViewCellStyle43.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle43.SelectionBackColor = System.Drawing.Color.MidnightBlue
        DataGridViewCellStyle43.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle43.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvMPCDrzave.DefaultCellStyle = DataGridViewCellStyle43
        Me.dgvMPCDrzave.GridColor = System.Drawing.Color.LightSteelBlue
        resources.ApplyResources(Me.dgvMPCDrzave, "dgvMPCDrzave")
        Me.dgvMPCDrzave.MultiSelect = False
        Me.dgvMPCDrzave.Name = "dgvMPCDrzave"
        Me.dgvMPCDrzave.ReadOnly = True
        Me.dgvMPCDrzave.RowHeadersVisible = False
        DataGridViewCellStyle44.ForeColor = System.Drawing.Color.MidnightBlue
        Me.dgvMPCDrzave.RowsDefaultCellStyle = DataGridViewCellStyle44
        Me.dgvMPCDrzave.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvMPCDrzave.TabStop = False
        '
        'IDDrzave
        '
        Me.IDDrzave.DataPropertyName = "IDDrzave"
        DataGridViewCellStyle45.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.IDDrzave.DefaultCellStyle = DataGridViewCellStyle45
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
        DataGridViewCellStyle30.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle30.Format = "N2"
        DataGridViewCellStyle30.NullValue = "0"
        Me.MPC2.DefaultCellStyle = DataGridViewCellStyle30
        resources.ApplyResources(Me.MPC2, "MPC2")
        Me.MPC2.Name = "MPC2"
        Me.MPC2.ReadOnly = True
        '
        'dgvKalkulacija
        '
        Me.dgvKalkulacija.AllowUserToAddRows = False
        Me.dgvKalkulacija.AllowUserToDeleteRows = False
        Me.dgvKalkulacija.AllowUserToResizeColumns = False
        Me.dgvKalkulacija.AllowUserToResizeRows = False
        Me.dgvKalkulacija.AutoGenerateColumns = False
        Me.dgvKalkulacija.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle41.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle41.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        DataGridViewCellStyle41.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle41.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle41.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle41.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvKalkulacija.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle41
        Me.dgvKalkulacija.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvKalkulacija.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ID, Me.RB, Me.IDArtikla, Me.Naziv, Me.NC, Me.MPC, Me.Kolicina, Me.ZadnjaCijena, Me.FakturnaCijena, Me.RbtZbroj, Me.RbtOsnovni_P, Me.RbtOsnovni_KN, Me.RbtDodatni1_P, Me.RbtDodatni1_KN, Me.RbtDodatni2_P, Me.RbtDodatni2_KN, Me.RbtDodatni3_P, Me.RbtDodatni3_KN, Me.RbtDodatni4_P, Me.RbtDodatni4_KN, Me.RbtDodatni5_P, Me.RbtDodatni5_KN, Me.UkupniRabat_P, Me.UkupniRabat_KN, Me.Marza_P, Me.Marza_KN, Me.PDV_P, Me.PDV_KN, Me.Ambalaza, Me.EAN, Me.ZavisniTrosak})
        Me.dgvKalkulacija.Cursor = System.Windows.Forms.Cursors.Hand
        Me.dgvKalkulacija.DataSource = Me.KalkulacijeBindingSource
        DataGridViewCellStyle20.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle20.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle20.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        DataGridViewCellStyle20.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle20.SelectionBackColor = System.Drawing.Color.MidnightBlue
        DataGridViewCellStyle20.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle20.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvKalkulacija.DefaultCellStyle = DataGridViewCellStyle20
        Me.dgvKalkulacija.GridColor = System.Drawing.Color.LightSteelBlue
        resources.ApplyResources(Me.dgvKalkulacija, "dgvKalkulacija")
        Me.dgvKalkulacija.MultiSelect = False
        Me.dgvKalkulacija.Name = "dgvKalkulacija"
        Me.dgvKalkulacija.ReadOnly = True
        Me.dgvKalkulacija.RowHeadersVisible = False
        DataGridViewCellStyle21.ForeColor = System.Drawing.Color.MidnightBlue
        Me.dgvKalkulacija.RowsDefaultCellStyle = DataGridViewCellStyle21
        Me.dgvKalkulacija.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvKalkulacija.TabStop = False
        '
        'ID
        '
        Me.ID.DataPropertyName = "ID"
        resources.ApplyResources(Me.ID, "ID")
        Me.ID.Name = "ID"
        Me.ID.ReadOnly = True
        '
        'RB
        '
        Me.RB.DataPropertyName = "RB"
        DataGridViewCellStyle23.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle23.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.RB.DefaultCellStyle = DataGridViewCellStyle23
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
        DataGridViewCellStyle24.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle24.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Naziv.DefaultCellStyle = DataGridViewCellStyle24
        resources.ApplyResources(Me.Naziv, "Naziv")
        Me.Naziv.Name = "Naziv"
        Me.Naziv.ReadOnly = True
        '
        'NC
        '
        Me.NC.DataPropertyName = "NC"
        DataGridViewCellStyle22.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.NC.DefaultCellStyle = DataGridViewCellStyle22
        resources.ApplyResources(Me.NC, "NC")
        Me.NC.Name = "NC"
        Me.NC.ReadOnly = True
        '
        'MPC
        '
        Me.MPC.DataPropertyName = "MPC"
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.MPC.DefaultCellStyle = DataGridViewCellStyle2
        resources.ApplyResources(Me.MPC, "MPC")
        Me.MPC.Name = "MPC"
        Me.MPC.ReadOnly = True
        '
        'Kolicina
        '
        Me.Kolicina.DataPropertyName = "Kolicina"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle3.Format = "N3"
        DataGridViewCellStyle3.NullValue = "0"
        Me.Kolicina.DefaultCellStyle = DataGridViewCellStyle3
        resources.ApplyResources(Me.Kolicina, "Kolicina")
        Me.Kolicina.Name = "Kolicina"
        Me.Kolicina.ReadOnly = True
        '
        'ZadnjaCijena
        '
        Me.ZadnjaCijena.DataPropertyName = "ZadnjaCijena"
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle4.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ZadnjaCijena.DefaultCellStyle = DataGridViewCellStyle4
        resources.ApplyResources(Me.ZadnjaCijena, "ZadnjaCijena")
        Me.ZadnjaCijena.Name = "ZadnjaCijena"
        Me.ZadnjaCijena.ReadOnly = True
        '
        'FakturnaCijena
        '
        Me.FakturnaCijena.DataPropertyName = "FakturnaCijena"
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.FakturnaCijena.DefaultCellStyle = DataGridViewCellStyle5
        resources.ApplyResources(Me.FakturnaCijena, "FakturnaCijena")
        Me.FakturnaCijena.Name = "FakturnaCijena"
        Me.FakturnaCijena.ReadOnly = True
        '
        'RbtZbroj
        '
        Me.RbtZbroj.DataPropertyName = "RbtZbroj"
        resources.ApplyResources(Me.RbtZbroj, "RbtZbroj")
        Me.RbtZbroj.Name = "RbtZbroj"
        Me.RbtZbroj.ReadOnly = True
        '
        'RbtOsnovni_P
        '
        Me.RbtOsnovni_P.DataPropertyName = "RbtOsnovni_P"
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.RbtOsnovni_P.DefaultCellStyle = DataGridViewCellStyle6
        resources.ApplyResources(Me.RbtOsnovni_P, "RbtOsnovni_P")
        Me.RbtOsnovni_P.Name = "RbtOsnovni_P"
        Me.RbtOsnovni_P.ReadOnly = True
        '
        'RbtOsnovni_KN
        '
        Me.RbtOsnovni_KN.DataPropertyName = "RbtOsnovni_KN"
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.RbtOsnovni_KN.DefaultCellStyle = DataGridViewCellStyle7
        resources.ApplyResources(Me.RbtOsnovni_KN, "RbtOsnovni_KN")
        Me.RbtOsnovni_KN.Name = "RbtOsnovni_KN"
        Me.RbtOsnovni_KN.ReadOnly = True
        '
        'RbtDodatni1_P
        '
        Me.RbtDodatni1_P.DataPropertyName = "RbtDodatni1_P"
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.RbtDodatni1_P.DefaultCellStyle = DataGridViewCellStyle8
        resources.ApplyResources(Me.RbtDodatni1_P, "RbtDodatni1_P")
        Me.RbtDodatni1_P.Name = "RbtDodatni1_P"
        Me.RbtDodatni1_P.ReadOnly = True
        '
        'RbtDodatni1_KN
        '
        Me.RbtDodatni1_KN.DataPropertyName = "RbtDodatni1_KN"
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.RbtDodatni1_KN.DefaultCellStyle = DataGridViewCellStyle9
        resources.ApplyResources(Me.RbtDodatni1_KN, "RbtDodatni1_KN")
        Me.RbtDodatni1_KN.Name = "RbtDodatni1_KN"
        Me.RbtDodatni1_KN.ReadOnly = True
        '
        'RbtDodatni2_P
        '
        Me.RbtDodatni2_P.DataPropertyName = "RbtDodatni2_P"
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.RbtDodatni2_P.DefaultCellStyle = DataGridViewCellStyle10
        resources.ApplyResources(Me.RbtDodatni2_P, "RbtDodatni2_P")
        Me.RbtDodatni2_P.Name = "RbtDodatni2_P"
        Me.RbtDodatni2_P.ReadOnly = True
        '
        'RbtDodatni2_KN
        '
        Me.RbtDodatni2_KN.DataPropertyName = "RbtDodatni2_KN"
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.RbtDodatni2_KN.DefaultCellStyle = DataGridViewCellStyle11
        resources.ApplyResources(Me.RbtDodatni2_KN, "RbtDodatni2_KN")
        Me.RbtDodatni2_KN.Name = "RbtDodatni2_KN"
        Me.RbtDodatni2_KN.ReadOnly = True
        '
        'RbtDodatni3_P
        '
        Me.RbtDodatni3_P.DataPropertyName = "RbtDodatni3_P"
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.RbtDodatni3_P.DefaultCellStyle = DataGridViewCellStyle12
        resources.ApplyResources(Me.RbtDodatni3_P, "RbtDodatni3_P")
        Me.RbtDodatni3_P.Name = "RbtDodatni3_P"
        Me.RbtDodatni3_P.ReadOnly = True
        '
        'RbtDodatni3_KN
        '
        Me.RbtDodatni3_KN.DataPropertyName = "RbtDodatni3_KN"
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.RbtDodatni3_KN.DefaultCellStyle = DataGridViewCellStyle13
        resources.ApplyResources(Me.RbtDodatni3_KN, "RbtDodatni3_KN")
        Me.RbtDodatni3_KN.Name = "RbtDodatni3_KN"
        Me.RbtDodatni3_KN.ReadOnly = True
        '
        'RbtDodatni4_P
        '
        Me.RbtDodatni4_P.DataPropertyName = "RbtDodatni4_P"
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.RbtDodatni4_P.DefaultCellStyle = DataGridViewCellStyle14
        resources.ApplyResources(Me.RbtDodatni4_P, "RbtDodatni4_P")
        Me.RbtDodatni4_P.Name = "RbtDodatni4_P"
        Me.RbtDodatni4_P.ReadOnly = True
        '
        'RbtDodatni4_KN
        '
        Me.RbtDodatni4_KN.DataPropertyName = "RbtDodatni4_KN"
        DataGridViewCellStyle15.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.RbtDodatni4_KN.DefaultCellStyle = DataGridViewCellStyle15
        resources.ApplyResources(Me.RbtDodatni4_KN, "RbtDodatni4_KN")
        Me.RbtDodatni4_KN.Name = "RbtDodatni4_KN"
        Me.RbtDodatni4_KN.ReadOnly = True
        '
        'RbtDodatni5_P
        '
        Me.RbtDodatni5_P.DataPropertyName = "RbtDodatni5_P"
        DataGridViewCellStyle16.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.RbtDodatni5_P.DefaultCellStyle = DataGridViewCellStyle16
        resources.ApplyResources(Me.RbtDodatni5_P, "RbtDodatni5_P")
        Me.RbtDodatni5_P.Name = "RbtDodatni5_P"
        Me.RbtDodatni5_P.ReadOnly = True
        '
        'RbtDodatni5_KN
        '
        Me.RbtDodatni5_KN.DataPropertyName = "RbtDodatni5_KN"
        DataGridViewCellStyle17.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.RbtDodatni5_KN.DefaultCellStyle = DataGridViewCellStyle17
        resources.ApplyResources(Me.RbtDodatni5_KN, "RbtDodatni5_KN")
        Me.RbtDodatni5_KN.Name = "RbtDodatni5_KN"
        Me.RbtDodatni5_KN.ReadOnly = True
        '
        'UkupniRabat_P
        '
        Me.UkupniRabat_P.DataPropertyName = "UkupniRabat_P"
        DataGridViewCellStyle18.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.UkupniRabat_P.DefaultCellStyle = DataGridViewCellStyle18
        resources.ApplyResources(Me.UkupniRabat_P, "UkupniRabat_P")
        Me.UkupniRabat_P.Name = "UkupniRabat_P"
        Me.UkupniRabat_P.ReadOnly = True
        '
        'UkupniRabat_KN
        '
        Me.UkupniRabat_KN.DataPropertyName = "UkupniRabat_KN"
        DataGridViewCellStyle19.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.UkupniRabat_KN.DefaultCellStyle = DataGridViewCellStyle19
        resources.ApplyResources(Me.UkupniRabat_KN, "UkupniRabat_KN")
        Me.UkupniRabat_KN.Name = "UkupniRabat_KN"
        Me.UkupniRabat_KN.ReadOnly = True
        '
        'Marza_P
        '
        Me.Marza_P.DataPropertyName = "Marza_P"
        DataGridViewCellStyle25.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.Marza_P.DefaultCellStyle = DataGridViewCellStyle25
        resources.ApplyResources(Me.Marza_P, "Marza_P")
        Me.Marza_P.Name = "Marza_P"
        Me.Marza_P.ReadOnly = True
        '
        'Marza_KN
        '
        Me.Marza_KN.DataPropertyName = "Marza_KN"
        DataGridViewCellStyle46.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.Marza_KN.DefaultCellStyle = DataGridViewCellStyle46
        resources.ApplyResources(Me.Marza_KN, "Marza_KN")
        Me.Marza_KN.Name = "Marza_KN"
        Me.Marza_KN.ReadOnly = True
        '
        'PDV_P
        '
        Me.PDV_P.DataPropertyName = "PDV_P"
        DataGridViewCellStyle38.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.PDV_P.DefaultCellStyle = DataGridViewCellStyle38
        resources.ApplyResources(Me.PDV_P, "PDV_P")
        Me.PDV_P.Name = "PDV_P"
        Me.PDV_P.ReadOnly = True
        '
        'PDV_KN
        '
        Me.PDV_KN.DataPropertyName = "PDV_KN"
        DataGridViewCellStyle39.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.PDV_KN.DefaultCellStyle = DataGridViewCellStyle39
        resources.ApplyResources(Me.PDV_KN, "PDV_KN")
        Me.PDV_KN.Name = "PDV_KN"
        Me.PDV_KN.ReadOnly = True
        '
        'Ambalaza
        '
        Me.Ambalaza.DataPropertyName = "Ambalaza"
        DataGridViewCellStyle40.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.Ambalaza.DefaultCellStyle = DataGridViewCellStyle40
        resources.ApplyResources(Me.Ambalaza, "Ambalaza")
        Me.Ambalaza.Name = "Ambalaza"
        Me.Ambalaza.ReadOnly = True
        '
        'EAN
        '
        Me.EAN.DataPropertyName = "EAN"
        resources.ApplyResources(Me.EAN, "EAN")
        Me.EAN.Name = "EAN"
        Me.EAN.ReadOnly = True
        '
        'ZavisniTrosak
        '
        Me.ZavisniTrosak.DataPropertyName = "ZavisniTrosak"
        DataGridViewCellStyle29.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle29.Format = "N2"
        DataGridViewCellStyle29.NullValue = "0"
        Me.ZavisniTrosak.DefaultCellStyle = DataGridViewCellStyle29
        resources.ApplyResources(Me.ZavisniTrosak, "ZavisniTrosak")
        Me.ZavisniTrosak.Name = "ZavisniTrosak"
        Me.ZavisniTrosak.ReadOnly = True
        '
        'KalkulacijeBindingSource
        '
        Me.KalkulacijeBindingSource.DataMember = "Kalkulacije"
        Me.KalkulacijeBindingSource.DataSource = Me.RenveRiaDataSet
        '
        'RenveRiaDataSet
        '
        Me.RenveRiaDataSet.DataSetName = "RenveRiaDataSet"
        Me.RenveRiaDataSet.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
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
        Me.nudIDArtikla.Maximum = New Decimal(New Integer() {1410065407, 2, 0, 0})
        Me.nudIDArtikla.Name = "nudIDArtikla"
        Me.nudIDArtikla.TabStop = False
        '
        'Label28
        '
        resources.ApplyResources(Me.Label28, "Label28")
        Me.Label28.BackColor = System.Drawing.Color.Transparent
        Me.Label28.ForeColor = System.Drawing.Color.White
        Me.Label28.Name = "Label28"
        '
        'KalkulacijeGridBindingSource
        '
        Me.KalkulacijeGridBindingSource.DataMember = "KalkulacijeGrid"
        Me.KalkulacijeGridBindingSource.DataSource = Me.RenveRiaDataSet
        '
        'KalkulacijeGridTableAdapter
        '
        Me.KalkulacijeGridTableAdapter.ClearBeforeFill = True
        '
        'frmKalkulacijaTrg
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightSlateGray
        Me.Controls.Add(Me.Label28)
        Me.Controls.Add(Me.nudIDArtikla)
        Me.Controls.Add(Me.nudRB)
        Me.Controls.Add(Me.dgvKalkulacija)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.lblNazivArtikla)
        Me.Controls.Add(Me.txtEAN)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.Name = "frmKalkulacijaTrg"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.nudIznosRacuna, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudZavisniTroskovi, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudIDPrimke, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudGodina, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudBroj, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudIDKalk, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.pnlUdio.ResumeLayout(False)
        Me.pnlUdio.PerformLayout()
        CType(Me.nudUdioJMJ, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudUnesenaKolicina, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudZ_Trosak, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudTrosak, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudUkupniIznos, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudKolicina, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudPDVID, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudZ_UkRbtP, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudZ_UkRbt, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudRbtUkP, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudRbtUk, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudZ_MPC, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudZ_Ambalaza, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudZ_PDV, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudZ_Marza, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudZ_PDVP, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudZ_MarzaP, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudZ_Rabat5P, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudZ_Rabat4P, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudZ_Rabat3P, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudZ_Rabat2P, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudZ_Rabat1P, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudZ_RabatOsnP, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudZ_NC, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudZ_Rabat5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudZ_Rabat4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudZ_Rabat3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudZ_Rabat2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudZ_Rabat1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudZ_RabatOsn, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudZ_Fakturna, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudMPC, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudAmbalaza, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudPorez, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudMarza, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudPDVPosto, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudMarzaPosto, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudRbtPostoDod5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudRbtPostoDod4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudRbtPostoDod3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudRbtPostoDod2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudRbtPostoDod1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudRbtPosto, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudNC, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudRabatDodatni5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudRabatDodatni4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudRabatDodatni3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudRabatDodatni2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudRabatDodatni1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudRabatOsnovni, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudFakturna, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        CType(Me.nudMPC2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvMPCDrzave, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvKalkulacija, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.KalkulacijeBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RenveRiaDataSet, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudRB, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudIDArtikla, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.KalkulacijeGridBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
