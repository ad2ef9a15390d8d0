Partial Class frmKonekcija2
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmKonekcija2))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle35 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle36 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle28 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle33 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle29 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle30 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle31 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle34 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.lblKonekcija = New System.Windows.Forms.Label()
        Me.rbWinAuth = New System.Windows.Forms.RadioButton()
        Me.rbSQLServerAuth = New System.Windows.Forms.RadioButton()
        Me.btnDalje1 = New System.Windows.Forms.Button()
        Me.lblPasswordConfirm = New System.Windows.Forms.Label()
        Me.txtDatabase = New System.Windows.Forms.TextBox()
        Me.txtPasswordConfirm = New System.Windows.Forms.TextBox()
        Me.btnTest = New System.Windows.Forms.Button()
        Me.btnBriši = New System.Windows.Forms.Button()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.dgvKonekcije = New System.Windows.Forms.DataGridView()
        Me.ID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Naziv = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Server = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Baza = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.User = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Zaporka = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.KonekcijaAuth = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.btnOdustani = New System.Windows.Forms.Button()
        Me.lblDatabase = New System.Windows.Forms.Label()
        Me.txtUser = New System.Windows.Forms.TextBox()
        Me.lblUser = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtPassword = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.lblPassword = New System.Windows.Forms.Label()
        Me.txtNazivKonekcije = New System.Windows.Forms.TextBox()
        Me.txtServer = New System.Windows.Forms.TextBox()
        Me.nudIDKonekcije = New System.Windows.Forms.NumericUpDown()
        Me.lblServer = New System.Windows.Forms.Label()
        Me.lblFeedback = New System.Windows.Forms.Label()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.btnPrev1 = New System.Windows.Forms.Button()
        Me.btnDalje2 = New System.Windows.Forms.Button()
        Me.gbOperateri = New System.Windows.Forms.GroupBox()
        Me.btnBrisiAdmin = New System.Windows.Forms.Button()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtSifra = New System.Windows.Forms.TextBox()
        Me.txtIme = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.nudKratkaSifra = New System.Windows.Forms.NumericUpDown()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.nudIDOper = New System.Windows.Forms.NumericUpDown()
        Me.txtUserName = New System.Windows.Forms.TextBox()
        Me.txtPwd = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.gbMT = New System.Windows.Forms.GroupBox()
        Me.txtNazivMT = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.nudID = New System.Windows.Forms.NumericUpDown()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.TabControl2 = New System.Windows.Forms.TabControl()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.GroupBox12 = New System.Windows.Forms.GroupBox()
        Me.rbDefTekstil = New System.Windows.Forms.RadioButton()
        Me.chkTekstil = New System.Windows.Forms.CheckBox()
        Me.rbDefUgo = New System.Windows.Forms.RadioButton()
        Me.rbDefTrg = New System.Windows.Forms.RadioButton()
        Me.chkGO = New System.Windows.Forms.CheckBox()
        Me.chkOM = New System.Windows.Forms.CheckBox()
        Me.GroupBox9 = New System.Windows.Forms.GroupBox()
        Me.chkNedozvoljenOdlazakUMinusTRG = New System.Windows.Forms.CheckBox()
        Me.chkSmartCommSRV = New System.Windows.Forms.CheckBox()
        Me.chkSmartLoySRV = New System.Windows.Forms.CheckBox()
        Me.tx_vanjskiEXE = New System.Windows.Forms.TextBox()
        Me.Label53 = New System.Windows.Forms.Label()
        Me.chkUdioJMJTRGPrimka = New System.Windows.Forms.CheckBox()
        Me.chkDevRacDevize = New System.Windows.Forms.CheckBox()
        Me.chkAzurirajPodatkeDrugeDrzave = New System.Windows.Forms.CheckBox()
        Me.chkPovezivanjePoduzeca = New System.Windows.Forms.CheckBox()
        Me.chkFinStanjeNaSklKartici = New System.Windows.Forms.CheckBox()
        Me.chkUnosBrutoCijeneUGOPrimka = New System.Windows.Forms.CheckBox()
        Me.chkPitajZaPotvrduCjenika = New System.Windows.Forms.CheckBox()
        Me.chkZbrojiKolicinuNaDokumentima = New System.Windows.Forms.CheckBox()
        Me.chkDirektnaKomunikacija = New System.Windows.Forms.CheckBox()
        Me.chkPretrazivanjePoIdentGrupe = New System.Windows.Forms.CheckBox()
        Me.cboIdentGrupe = New System.Windows.Forms.ComboBox()
        Me.chkPretrazivanjePoSifri = New System.Windows.Forms.CheckBox()
        Me.chkKonsignacija = New System.Windows.Forms.CheckBox()
        Me.chkKopirajMaticnePodatkeUDrugeBaze = New System.Windows.Forms.CheckBox()
        Me.chkNeStavljajUKnjiguPopisa = New System.Windows.Forms.CheckBox()
        Me.chkLorraren = New System.Windows.Forms.CheckBox()
        Me.chkUvijekZapisnik = New System.Windows.Forms.CheckBox()
        Me.chkTrenutnaZalihaDok = New System.Windows.Forms.CheckBox()
        Me.chkZapisnikMPCNC = New System.Windows.Forms.CheckBox()
        Me.chkZalihaInvLista = New System.Windows.Forms.CheckBox()
        Me.chkZakljucavanjePoslovanja = New System.Windows.Forms.CheckBox()
        Me.chkPretvorbaPristigliPodaci = New System.Windows.Forms.CheckBox()
        Me.chkAutoGenTrgMedjuskl = New System.Windows.Forms.CheckBox()
        Me.chkVPCUOtpremnici = New System.Windows.Forms.CheckBox()
        Me.chkAutoKreiranjeZapisnika = New System.Windows.Forms.CheckBox()
        Me.chkHotelTuristSoft = New System.Windows.Forms.CheckBox()
        Me.chkDeviznaKalkulacija = New System.Windows.Forms.CheckBox()
        Me.chkArtikliDobavDokumenti = New System.Windows.Forms.CheckBox()
        Me.chkPrimkaKalkulacija = New System.Windows.Forms.CheckBox()
        Me.chkAutoBrojDok = New System.Windows.Forms.CheckBox()
        Me.chkFiskalniDan = New System.Windows.Forms.CheckBox()
        Me.chkOrderman = New System.Windows.Forms.CheckBox()
        Me.chkIDPlacanjaVanjski = New System.Windows.Forms.CheckBox()
        Me.chkIDMTVanjski = New System.Windows.Forms.CheckBox()
        Me.chkIDPartneraVanjski = New System.Windows.Forms.CheckBox()
        Me.chkIDOdjelaVanjski = New System.Windows.Forms.CheckBox()
        Me.chkIDArtiklaVanjski = New System.Windows.Forms.CheckBox()
        Me.chkAutoGenGastroPlu = New System.Windows.Forms.CheckBox()
        Me.chkPrijenosVage = New System.Windows.Forms.CheckBox()
        Me.chkKalkVidljivaUDok = New System.Windows.Forms.CheckBox()
        Me.chkNedozvoljenOdlazakUMinusUGO = New System.Windows.Forms.CheckBox()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.rbSamostalni = New System.Windows.Forms.RadioButton()
        Me.rbCentrala = New System.Windows.Forms.RadioButton()
        Me.rbBackOffice = New System.Windows.Forms.RadioButton()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.cboMT = New System.Windows.Forms.ComboBox()
        Me.TabPage5 = New System.Windows.Forms.TabPage()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.pnlVage = New System.Windows.Forms.Panel()
        Me.cboBrojTipki = New System.Windows.Forms.ComboBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.nudIDVage = New System.Windows.Forms.NumericUpDown()
        Me.btnSpremiVagu = New System.Windows.Forms.Button()
        Me.cboModelVage = New System.Windows.Forms.ComboBox()
        Me.btnBrisiVagu = New System.Windows.Forms.Button()
        Me.txtNazivVage = New System.Windows.Forms.TextBox()
        Me.btnNovaVaga = New System.Windows.Forms.Button()
        Me.lblNazivVage = New System.Windows.Forms.Label()
        Me.dgvVage = New System.Windows.Forms.DataGridView()
        Me.IDVage = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.NazivVage = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.IPAdresa = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.BrojTipki = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Aktivno = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.ModelVage = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.VrstaKomunikacije = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.lblModelVage = New System.Windows.Forms.Label()
        Me.chkAktivno = New System.Windows.Forms.CheckBox()
        Me.lblVrstaKomunikacije = New System.Windows.Forms.Label()
        Me.lblIPAdresa = New System.Windows.Forms.Label()
        Me.cboVrstaKomunikacije = New System.Windows.Forms.ComboBox()
        Me.txtIPAdresa = New System.Windows.Forms.TextBox()
        Me.lblVrstaVage = New System.Windows.Forms.Label()
        Me.cboVaga_Broj = New System.Windows.Forms.ComboBox()
        Me.lblBrojVaga = New System.Windows.Forms.Label()
        Me.cboVaga_Port = New System.Windows.Forms.ComboBox()
        Me.lblPort = New System.Windows.Forms.Label()
        Me.cboVaga_Vrsta = New System.Windows.Forms.ComboBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.GroupBox7 = New System.Windows.Forms.GroupBox()
        Me.txtFlagVagano = New System.Windows.Forms.TextBox()
        Me.btnSpremiFlag = New System.Windows.Forms.Button()
        Me.btnBrisiFlag = New System.Windows.Forms.Button()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.dgFlagVagano = New System.Windows.Forms.DataGridView()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.cboZnamSifre = New System.Windows.Forms.ComboBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.TabPage6 = New System.Windows.Forms.TabPage()
        Me.TabControl3 = New System.Windows.Forms.TabControl()
        Me.TabPage7 = New System.Windows.Forms.TabPage()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.rbCypherlab8200 = New System.Windows.Forms.RadioButton()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.rbArgoxPT90 = New System.Windows.Forms.RadioButton()
        Me.rbZebexPDL20 = New System.Windows.Forms.RadioButton()
        Me.rbDatalogic = New System.Windows.Forms.RadioButton()
        Me.gbVerzijaDatalogic = New System.Windows.Forms.GroupBox()
        Me.rbFormulaF734Merge = New System.Windows.Forms.RadioButton()
        Me.rbFormulaStara = New System.Windows.Forms.RadioButton()
        Me.rbFormulaNova = New System.Windows.Forms.RadioButton()
        Me.gbPutanjaProgramazaRT = New System.Windows.Forms.GroupBox()
        Me.btnProgramRT = New System.Windows.Forms.Button()
        Me.txtProgramRT = New System.Windows.Forms.TextBox()
        Me.gbLokacijaRTDatUlaz = New System.Windows.Forms.GroupBox()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.txtRTUlaz = New System.Windows.Forms.TextBox()
        Me.btnRTUlaz = New System.Windows.Forms.Button()
        Me.gbLokacijaRTDatIzlaz = New System.Windows.Forms.GroupBox()
        Me.txtRTIzlaz = New System.Windows.Forms.TextBox()
        Me.btnRTIzlaz = New System.Windows.Forms.Button()
        Me.TabPage8 = New System.Windows.Forms.TabPage()
        Me.GroupBox10 = New System.Windows.Forms.GroupBox()
        Me.rbUSusPDVDA = New System.Windows.Forms.RadioButton()
        Me.rbUSusPDVNE = New System.Windows.Forms.RadioButton()
        Me.GroupBox14 = New System.Windows.Forms.GroupBox()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.chkIspisiNazivFirmeNaA4 = New System.Windows.Forms.CheckBox()
        Me.chkLogoDokPlusTekst = New System.Windows.Forms.CheckBox()
        Me.chkIspisMemorandum = New System.Windows.Forms.CheckBox()
        Me.Label75 = New System.Windows.Forms.Label()
        Me.Label76 = New System.Windows.Forms.Label()
        Me.nudVisinaMemorandumaFooter = New System.Windows.Forms.NumericUpDown()
        Me.Label74 = New System.Windows.Forms.Label()
        Me.nudVisinaMemoranduma = New System.Windows.Forms.NumericUpDown()
        Me.Label73 = New System.Windows.Forms.Label()
        Me.chkLogoDok = New System.Windows.Forms.CheckBox()
        Me.picLogo = New System.Windows.Forms.PictureBox()
        Me.btnBrisiLogo = New System.Windows.Forms.Button()
        Me.lblSlika = New System.Windows.Forms.Label()
        Me.btnPostaviLogo = New System.Windows.Forms.Button()
        Me.GroupBox15 = New System.Windows.Forms.GroupBox()
        Me.GroupBox19 = New System.Windows.Forms.GroupBox()
        Me.txtSRVCommPwd = New System.Windows.Forms.TextBox()
        Me.txtSRVCommUsr = New System.Windows.Forms.TextBox()
        Me.Label56 = New System.Windows.Forms.Label()
        Me.Label55 = New System.Windows.Forms.Label()
        Me.txtSRVCommEndp = New System.Windows.Forms.TextBox()
        Me.Label54 = New System.Windows.Forms.Label()
        Me.cboJezik = New System.Windows.Forms.ComboBox()
        Me.Label52 = New System.Windows.Forms.Label()
        Me.Label51 = New System.Windows.Forms.Label()
        Me.txtKucniBroj = New System.Windows.Forms.TextBox()
        Me.Label50 = New System.Windows.Forms.Label()
        Me.txtMjesto = New System.Windows.Forms.TextBox()
        Me.txtNadleznaPU = New System.Windows.Forms.TextBox()
        Me.Label49 = New System.Windows.Forms.Label()
        Me.txtEmail = New System.Windows.Forms.TextBox()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.txtEori = New System.Windows.Forms.TextBox()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.txtSwift3 = New System.Windows.Forms.TextBox()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.txtIBAN3 = New System.Windows.Forms.TextBox()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.txtSwift2 = New System.Windows.Forms.TextBox()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.txtIBAN2 = New System.Windows.Forms.TextBox()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.txtSwift = New System.Windows.Forms.TextBox()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.txtIBAN = New System.Windows.Forms.TextBox()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.cboDrzava = New System.Windows.Forms.ComboBox()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.txtOIB = New System.Windows.Forms.TextBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.txtMB = New System.Windows.Forms.TextBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.txtNaziv = New System.Windows.Forms.TextBox()
        Me.txtAdresa = New System.Windows.Forms.TextBox()
        Me.txtZiroRn = New System.Windows.Forms.TextBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.txtFax = New System.Windows.Forms.TextBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.txtTel2 = New System.Windows.Forms.TextBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.txtTel1 = New System.Windows.Forms.TextBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.GroupBox16 = New System.Windows.Forms.GroupBox()
        Me.rbPDV_R2 = New System.Windows.Forms.RadioButton()
        Me.rbPDV_R1 = New System.Windows.Forms.RadioButton()
        Me.TabPage9 = New System.Windows.Forms.TabPage()
        Me.GroupBox18 = New System.Windows.Forms.GroupBox()
        Me.Label48 = New System.Windows.Forms.Label()
        Me.nudSMTPServerPort = New System.Windows.Forms.NumericUpDown()
        Me.GroupBox13 = New System.Windows.Forms.GroupBox()
        Me.cboPrinteri2 = New System.Windows.Forms.ComboBox()
        Me.lblPOSPrinter2 = New System.Windows.Forms.Label()
        Me.rbWin = New System.Windows.Forms.RadioButton()
        Me.rbRaw = New System.Windows.Forms.RadioButton()
        Me.cboPrinteri = New System.Windows.Forms.ComboBox()
        Me.lblPOSPrinter = New System.Windows.Forms.Label()
        Me.GroupBox11 = New System.Windows.Forms.GroupBox()
        Me.rbStanjeSviArtikli = New System.Windows.Forms.RadioButton()
        Me.rbStanjePromet = New System.Windows.Forms.RadioButton()
        Me.GroupBox8 = New System.Windows.Forms.GroupBox()
        Me.cboRFIDTip = New System.Windows.Forms.ComboBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.txtMSRSufix3 = New System.Windows.Forms.TextBox()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.txtMSRPrefix3 = New System.Windows.Forms.TextBox()
        Me.txtMSRSufix2 = New System.Windows.Forms.TextBox()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.txtMSRPrefix2 = New System.Windows.Forms.TextBox()
        Me.txtMSRSufix = New System.Windows.Forms.TextBox()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.txtMSRPrefix = New System.Windows.Forms.TextBox()
        Me.GroupBox17 = New System.Windows.Forms.GroupBox()
        Me.rbNC_Aritmeticka = New System.Windows.Forms.RadioButton()
        Me.rbNC_prosjek = New System.Windows.Forms.RadioButton()
        Me.btnPrev2 = New System.Windows.Forms.Button()
        Me.btnSpremi = New System.Windows.Forms.Button()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.dgvKonekcije, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudIDKonekcije, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage2.SuspendLayout()
        Me.gbOperateri.SuspendLayout()
        CType(Me.nudKratkaSifra, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudIDOper, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbMT.SuspendLayout()
        CType(Me.nudID, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage3.SuspendLayout()
        Me.TabControl2.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        Me.GroupBox12.SuspendLayout()
        Me.GroupBox9.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.TabPage5.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.pnlVage.SuspendLayout()
        CType(Me.nudIDVage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvVage, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox7.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.dgFlagVagano, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage6.SuspendLayout()
        Me.TabControl3.SuspendLayout()
        Me.TabPage7.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.gbVerzijaDatalogic.SuspendLayout()
        Me.gbPutanjaProgramazaRT.SuspendLayout()
        Me.gbLokacijaRTDatUlaz.SuspendLayout()
        Me.gbLokacijaRTDatIzlaz.SuspendLayout()
        Me.TabPage8.SuspendLayout()
        Me.GroupBox10.SuspendLayout()
        Me.GroupBox14.SuspendLayout()
        CType(Me.nudVisinaMemorandumaFooter, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudVisinaMemoranduma, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox15.SuspendLayout()
        Me.GroupBox19.SuspendLayout()
        Me.GroupBox16.SuspendLayout()
        Me.TabPage9.SuspendLayout()
        Me.GroupBox18.SuspendLayout()
        CType(Me.nudSMTPServerPort, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox13.SuspendLayout()
        Me.GroupBox11.SuspendLayout()
        Me.GroupBox8.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox17.SuspendLayout()
        Me.SuspendLayout()
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        resources.ApplyResources(Me.TabControl1, "TabControl1")
        Me.TabControl1.Multiline = True
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.SizeMode = System.Windows.Forms.TabSizeMode.Fixed
        Me.TabControl1.TabStop = False
        '
        'TabPage1
        '
        Me.TabPage1.BackColor = System.Drawing.Color.LightSlateGray
        resources.ApplyResources(Me.TabPage1, "TabPage1")
        Me.TabPage1.Controls.Add(Me.lblKonekcija)
        Me.TabPage1.Controls.Add(Me.rbWinAuth)
        Me.TabPage1.Controls.Add(Me.rbSQLServerAuth)
        Me.TabPage1.Controls.Add(Me.btnDalje1)
        Me.TabPage1.Controls.Add(Me.lblPasswordConfirm)
        Me.TabPage1.Controls.Add(Me.txtDatabase)
        Me.TabPage1.Controls.Add(Me.txtPasswordConfirm)
        Me.TabPage1.Controls.Add(Me.btnTest)
        Me.TabPage1.Controls.Add(Me.btnBriši)
        Me.TabPage1.Controls.Add(Me.GroupBox2)
        Me.TabPage1.Controls.Add(Me.btnOdustani)
        Me.TabPage1.Controls.Add(Me.lblDatabase)
        Me.TabPage1.Controls.Add(Me.txtUser)
        Me.TabPage1.Controls.Add(Me.lblUser)
        Me.TabPage1.Controls.Add(Me.Label7)
        Me.TabPage1.Controls.Add(Me.txtPassword)
        Me.TabPage1.Controls.Add(Me.Label5)
        Me.TabPage1.Controls.Add(Me.lblPassword)
        Me.TabPage1.Controls.Add(Me.txtNazivKonekcije)
        Me.TabPage1.Controls.Add(Me.txtServer)
        Me.TabPage1.Controls.Add(Me.nudIDKonekcije)
        Me.TabPage1.Controls.Add(Me.lblServer)
        Me.TabPage1.Controls.Add(Me.lblFeedback)
        Me.TabPage1.Name = "TabPage1"
        '
        'lblKonekcija
        '
        resources.ApplyResources(Me.lblKonekcija, "lblKonekcija")
        Me.lblKonekcija.BackColor = System.Drawing.Color.Transparent
        Me.lblKonekcija.ForeColor = System.Drawing.Color.White
        Me.lblKonekcija.Name = "lblKonekcija"
        '
        'rbWinAuth
        '
        resources.ApplyResources(Me.rbWinAuth, "rbWinAuth")
        Me.rbWinAuth.ForeColor = System.Drawing.Color.White
        Me.rbWinAuth.Name = "rbWinAuth"
        Me.rbWinAuth.UseVisualStyleBackColor = True
        '
        'rbSQLServerAuth
        '
        resources.ApplyResources(Me.rbSQLServerAuth, "rbSQLServerAuth")
        Me.rbSQLServerAuth.Checked = True
        Me.rbSQLServerAuth.ForeColor = System.Drawing.Color.White
        Me.rbSQLServerAuth.Name = "rbSQLServerAuth"
        Me.rbSQLServerAuth.TabStop = True
        Me.rbSQLServerAuth.UseVisualStyleBackColor = True
        '
        'btnDalje1
        '
        resources.ApplyResources(Me.btnDalje1, "btnDalje1")
        Me.btnDalje1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnDalje1.Image = My.Resources.Resources.arrow_right_blue
        Me.btnDalje1.Name = "btnDalje1"
        Me.btnDalje1.UseVisualStyleBackColor = True
        '
        'lblPasswordConfirm
        '
        resources.ApplyResources(Me.lblPasswordConfirm, "lblPasswordConfirm")
        Me.lblPasswordConfirm.BackColor = System.Drawing.Color.Transparent
        Me.lblPasswordConfirm.ForeColor = System.Drawing.Color.White
        Me.lblPasswordConfirm.Name = "lblPasswordConfirm"
        '
        'txtDatabase
        '
        resources.ApplyResources(Me.txtDatabase, "txtDatabase")
        Me.txtDatabase.Name = "txtDatabase"
        '
        'txtPasswordConfirm
        '
        resources.ApplyResources(Me.txtPasswordConfirm, "txtPasswordConfirm")
        Me.txtPasswordConfirm.Name = "txtPasswordConfirm"
        Me.txtPasswordConfirm.UseSystemPasswordChar = True
        '
        'btnTest
        '
        resources.ApplyResources(Me.btnTest, "btnTest")
        Me.btnTest.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnTest.ForeColor = System.Drawing.Color.MidnightBlue
        Me.btnTest.Image = My.Resources.Resources.net_32x32
        Me.btnTest.Name = "btnTest"
        Me.btnTest.UseVisualStyleBackColor = True
        '
        'btnBriši
        '
        Me.btnBriši.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnBriši.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnBriši.ForeColor = System.Drawing.Color.MidnightBlue
        Me.btnBriši.Image = My.Resources.Resources.delete_database_32x32
        resources.ApplyResources(Me.btnBriši, "btnBriši")
        Me.btnBriši.Name = "btnBriši"
        Me.btnBriši.TabStop = False
        Me.btnBriši.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox2.Controls.Add(Me.dgvKonekcije)
        resources.ApplyResources(Me.GroupBox2, "GroupBox2")
        Me.GroupBox2.ForeColor = System.Drawing.Color.White
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.TabStop = False
        '
        'dgvKonekcije
        '
        Me.dgvKonekcije.AllowUserToAddRows = False
        Me.dgvKonekcije.AllowUserToDeleteRows = False
        Me.dgvKonekcije.AllowUserToResizeRows = False
        Me.dgvKonekcije.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvKonekcije.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvKonekcije.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvKonekcije.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ID, Me.Naziv, Me.Server, Me.Baza, Me.User, Me.Zaporka, Me.KonekcijaAuth})
        Me.dgvKonekcije.Cursor = System.Windows.Forms.Cursors.Hand
        DataGridViewCellStyle35.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle35.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle35.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        DataGridViewCellStyle35.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle35.SelectionBackColor = System.Drawing.Color.MidnightBlue
        DataGridViewCellStyle35.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle35.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvKonekcije.DefaultCellStyle = DataGridViewCellStyle35
        resources.ApplyResources(Me.dgvKonekcije, "dgvKonekcije")
        Me.dgvKonekcije.GridColor = System.Drawing.Color.LightSteelBlue
        Me.dgvKonekcije.Name = "dgvKonekcije"
        Me.dgvKonekcije.ReadOnly = True
        Me.dgvKonekcije.RowHeadersVisible = False
        DataGridViewCellStyle36.ForeColor = System.Drawing.Color.MidnightBlue
        DataGridViewCellStyle36.SelectionBackColor = System.Drawing.Color.MidnightBlue
        Me.dgvKonekcije.RowsDefaultCellStyle = DataGridViewCellStyle36
        Me.dgvKonekcije.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvKonekcije.TabStop = False
        '
        'ID
        '
        Me.ID.DataPropertyName = "ID"
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle8.Format = "0"
        DataGridViewCellStyle8.NullValue = "0"
        Me.ID.DefaultCellStyle = DataGridViewCellStyle8
        resources.ApplyResources(Me.ID, "ID")
        Me.ID.Name = "ID"
        Me.ID.ReadOnly = True
        Me.ID.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Naziv
        '
        Me.Naziv.DataPropertyName = "Naziv"
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.Naziv.DefaultCellStyle = DataGridViewCellStyle9
        resources.ApplyResources(Me.Naziv, "Naziv")
        Me.Naziv.Name = "Naziv"
        Me.Naziv.ReadOnly = True
        Me.Naziv.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Server
        '
        Me.Server.DataPropertyName = "Server"
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.Server.DefaultCellStyle = DataGridViewCellStyle10
        resources.ApplyResources(Me.Server, "Server")
        Me.Server.Name = "Server"
        Me.Server.ReadOnly = True
        Me.Server.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Baza
        '
        Me.Baza.DataPropertyName = "Baza"
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.Baza.DefaultCellStyle = DataGridViewCellStyle11
        resources.ApplyResources(Me.Baza, "Baza")
        Me.Baza.Name = "Baza"
        Me.Baza.ReadOnly = True
        Me.Baza.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'User
        '
        Me.User.DataPropertyName = "User"
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.User.DefaultCellStyle = DataGridViewCellStyle12
        resources.ApplyResources(Me.User, "User")
        Me.User.Name = "User"
        Me.User.ReadOnly = True
        Me.User.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Zaporka
        '
        Me.Zaporka.DataPropertyName = "Zaporka"
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.Zaporka.DefaultCellStyle = DataGridViewCellStyle13
        resources.ApplyResources(Me.Zaporka, "Zaporka")
        Me.Zaporka.Name = "Zaporka"
        Me.Zaporka.ReadOnly = True
        Me.Zaporka.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'KonekcijaAuth
        '
        Me.KonekcijaAuth.DataPropertyName = "KonekcijaAuth"
        resources.ApplyResources(Me.KonekcijaAuth, "KonekcijaAuth")
        Me.KonekcijaAuth.Name = "KonekcijaAuth"
        Me.KonekcijaAuth.ReadOnly = True
        '
        'btnOdustani
        '
        Me.btnOdustani.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnOdustani.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnOdustani.ForeColor = System.Drawing.Color.MidnightBlue
        Me.btnOdustani.Image = My.Resources.Resources.close_32x32
        resources.ApplyResources(Me.btnOdustani, "btnOdustani")
        Me.btnOdustani.Name = "btnOdustani"
        Me.btnOdustani.TabStop = False
        Me.btnOdustani.UseVisualStyleBackColor = True
        '
        'lblDatabase
        '
        resources.ApplyResources(Me.lblDatabase, "lblDatabase")
        Me.lblDatabase.BackColor = System.Drawing.Color.Transparent
        Me.lblDatabase.ForeColor = System.Drawing.Color.White
        Me.lblDatabase.Name = "lblDatabase"
        '
        'txtUser
        '
        resources.ApplyResources(Me.txtUser, "txtUser")
        Me.txtUser.Name = "txtUser"
        '
        'lblUser
        '
        resources.ApplyResources(Me.lblUser, "lblUser")
        Me.lblUser.BackColor = System.Drawing.Color.Transparent
        Me.lblUser.ForeColor = System.Drawing.Color.White
        Me.lblUser.Name = "lblUser"
        '
        'Label7
        '
        resources.ApplyResources(Me.Label7, "Label7")
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.ForeColor = System.Drawing.Color.White
        Me.Label7.Name = "Label7"
        '
        'txtPassword
        '
        resources.ApplyResources(Me.txtPassword, "txtPassword")
        Me.txtPassword.Name = "txtPassword"
        Me.txtPassword.UseSystemPasswordChar = True
        '
        'Label5
        '
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.ForeColor = System.Drawing.Color.White
        Me.Label5.Name = "Label5"
        '
        'lblPassword
        '
        resources.ApplyResources(Me.lblPassword, "lblPassword")
        Me.lblPassword.BackColor = System.Drawing.Color.Transparent
        Me.lblPassword.ForeColor = System.Drawing.Color.White
        Me.lblPassword.Name = "lblPassword"
        '
        'txtNazivKonekcije
        '
        resources.ApplyResources(Me.txtNazivKonekcije, "txtNazivKonekcije")
        Me.txtNazivKonekcije.Name = "txtNazivKonekcije"
        '
        'txtServer
        '
        resources.ApplyResources(Me.txtServer, "txtServer")
        Me.txtServer.Name = "txtServer"
        '
        'nudIDKonekcije
        '
        Me.nudIDKonekcije.InterceptArrowKeys = False
        resources.ApplyResources(Me.nudIDKonekcije, "nudIDKonekcije")
        Me.nudIDKonekcije.Maximum = New Decimal(New Integer() {99999999, 0, 0, 0})
        Me.nudIDKonekcije.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudIDKonekcije.Name = "nudIDKonekcije"
        Me.nudIDKonekcije.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'lblServer
        '
        resources.ApplyResources(Me.lblServer, "lblServer")
        Me.lblServer.BackColor = System.Drawing.Color.Transparent
        Me.lblServer.ForeColor = System.Drawing.Color.White
        Me.lblServer.Name = "lblServer"
        '
        'lblFeedback
        '
        resources.ApplyResources(Me.lblFeedback, "lblFeedback")
        Me.lblFeedback.BackColor = System.Drawing.Color.Transparent
        Me.lblFeedback.ForeColor = System.Drawing.Color.White
        Me.lblFeedback.Name = "lblFeedback"
        '
        'TabPage2
        '
        Me.TabPage2.BackColor = System.Drawing.Color.LightSlateGray
        resources.ApplyResources(Me.TabPage2, "TabPage2")
        Me.TabPage2.Controls.Add(Me.btnPrev1)
        Me.TabPage2.Controls.Add(Me.btnDalje2)
        Me.TabPage2.Controls.Add(Me.gbOperateri)
        Me.TabPage2.Controls.Add(Me.gbMT)
        Me.TabPage2.Name = "TabPage2"
        '
        'btnPrev1
        '
        resources.ApplyResources(Me.btnPrev1, "btnPrev1")
        Me.btnPrev1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnPrev1.Image = My.Resources.Resources.arrow_left_blue
        Me.btnPrev1.Name = "btnPrev1"
        Me.btnPrev1.TabStop = False
        Me.btnPrev1.UseVisualStyleBackColor = True
        '
        'btnDalje2
        '
        resources.ApplyResources(Me.btnDalje2, "btnDalje2")
        Me.btnDalje2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnDalje2.Image = My.Resources.Resources.arrow_right_blue
        Me.btnDalje2.Name = "btnDalje2"
        Me.btnDalje2.UseVisualStyleBackColor = True
        '
        'gbOperateri
        '
        Me.gbOperateri.Controls.Add(Me.btnBrisiAdmin)
        Me.gbOperateri.Controls.Add(Me.Label11)
        Me.gbOperateri.Controls.Add(Me.Label10)
        Me.gbOperateri.Controls.Add(Me.Label9)
        Me.gbOperateri.Controls.Add(Me.Label1)
        Me.gbOperateri.Controls.Add(Me.txtSifra)
        Me.gbOperateri.Controls.Add(Me.txtIme)
        Me.gbOperateri.Controls.Add(Me.Label2)
        Me.gbOperateri.Controls.Add(Me.nudKratkaSifra)
        Me.gbOperateri.Controls.Add(Me.Label4)
        Me.gbOperateri.Controls.Add(Me.Label6)
        Me.gbOperateri.Controls.Add(Me.Label8)
        Me.gbOperateri.Controls.Add(Me.nudIDOper)
        Me.gbOperateri.Controls.Add(Me.txtUserName)
        Me.gbOperateri.Controls.Add(Me.txtPwd)
        Me.gbOperateri.Controls.Add(Me.Label13)
        resources.ApplyResources(Me.gbOperateri, "gbOperateri")
        Me.gbOperateri.ForeColor = System.Drawing.Color.White
        Me.gbOperateri.Name = "gbOperateri"
        Me.gbOperateri.TabStop = False
        '
        'btnBrisiAdmin
        '
        Me.btnBrisiAdmin.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnBrisiAdmin.ForeColor = System.Drawing.Color.MidnightBlue
        resources.ApplyResources(Me.btnBrisiAdmin, "btnBrisiAdmin")
        Me.btnBrisiAdmin.Name = "btnBrisiAdmin"
        Me.btnBrisiAdmin.TabStop = False
        Me.btnBrisiAdmin.UseVisualStyleBackColor = True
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
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Name = "Label1"
        '
        'txtSifra
        '
        resources.ApplyResources(Me.txtSifra, "txtSifra")
        Me.txtSifra.Name = "txtSifra"
        '
        'txtIme
        '
        resources.ApplyResources(Me.txtIme, "txtIme")
        Me.txtIme.Name = "txtIme"
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.ForeColor = System.Drawing.Color.White
        Me.Label2.Name = "Label2"
        '
        'nudKratkaSifra
        '
        resources.ApplyResources(Me.nudKratkaSifra, "nudKratkaSifra")
        Me.nudKratkaSifra.Maximum = New Decimal(New Integer() {99999999, 0, 0, 0})
        Me.nudKratkaSifra.Name = "nudKratkaSifra"
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.ForeColor = System.Drawing.Color.White
        Me.Label4.Name = "Label4"
        '
        'Label6
        '
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.ForeColor = System.Drawing.Color.White
        Me.Label6.Name = "Label6"
        '
        'Label8
        '
        resources.ApplyResources(Me.Label8, "Label8")
        Me.Label8.ForeColor = System.Drawing.Color.White
        Me.Label8.Name = "Label8"
        '
        'nudIDOper
        '
        resources.ApplyResources(Me.nudIDOper, "nudIDOper")
        Me.nudIDOper.Maximum = New Decimal(New Integer() {99999999, 0, 0, 0})
        Me.nudIDOper.Name = "nudIDOper"
        '
        'txtUserName
        '
        resources.ApplyResources(Me.txtUserName, "txtUserName")
        Me.txtUserName.Name = "txtUserName"
        '
        'txtPwd
        '
        resources.ApplyResources(Me.txtPwd, "txtPwd")
        Me.txtPwd.Name = "txtPwd"
        '
        'Label13
        '
        resources.ApplyResources(Me.Label13, "Label13")
        Me.Label13.ForeColor = System.Drawing.Color.White
        Me.Label13.Name = "Label13"
        '
        'gbMT
        '
        Me.gbMT.Controls.Add(Me.txtNazivMT)
        Me.gbMT.Controls.Add(Me.Label3)
        Me.gbMT.Controls.Add(Me.Label12)
        Me.gbMT.Controls.Add(Me.nudID)
        resources.ApplyResources(Me.gbMT, "gbMT")
        Me.gbMT.ForeColor = System.Drawing.Color.White
        Me.gbMT.Name = "gbMT"
        Me.gbMT.TabStop = False
        '
        'txtNazivMT
        '
        resources.ApplyResources(Me.txtNazivMT, "txtNazivMT")
        Me.txtNazivMT.Name = "txtNazivMT"
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.ForeColor = System.Drawing.Color.White
        Me.Label3.Name = "Label3"
        '
        'Label12
        '
        resources.ApplyResources(Me.Label12, "Label12")
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.ForeColor = System.Drawing.Color.White
        Me.Label12.Name = "Label12"
        '
        'nudID
        '
        resources.ApplyResources(Me.nudID, "nudID")
        Me.nudID.Maximum = New Decimal(New Integer() {1410065407, 2, 0, 0})
        Me.nudID.Name = "nudID"
        '
        'TabPage3
        '
        Me.TabPage3.BackColor = System.Drawing.Color.LightSlateGray
        resources.ApplyResources(Me.TabPage3, "TabPage3")
        Me.TabPage3.Controls.Add(Me.TabControl2)
        Me.TabPage3.Controls.Add(Me.btnPrev2)
        Me.TabPage3.Controls.Add(Me.btnSpremi)
        Me.TabPage3.Name = "TabPage3"
        '
        'TabControl2
        '
        Me.TabControl2.Controls.Add(Me.TabPage4)
        Me.TabControl2.Controls.Add(Me.TabPage5)
        Me.TabControl2.Controls.Add(Me.TabPage6)
        Me.TabControl2.Controls.Add(Me.TabPage8)
        Me.TabControl2.Controls.Add(Me.TabPage9)
        resources.ApplyResources(Me.TabControl2, "TabControl2")
        Me.TabControl2.Name = "TabControl2"
        Me.TabControl2.SelectedIndex = 0
        Me.TabControl2.SizeMode = System.Windows.Forms.TabSizeMode.Fixed
        '
        'TabPage4
        '
        Me.TabPage4.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TabPage4.Controls.Add(Me.GroupBox12)
        Me.TabPage4.Controls.Add(Me.GroupBox9)
        Me.TabPage4.Controls.Add(Me.GroupBox4)
        Me.TabPage4.Controls.Add(Me.GroupBox5)
        resources.ApplyResources(Me.TabPage4, "TabPage4")
        Me.TabPage4.Name = "TabPage4"
        '
        'GroupBox12
        '
        Me.GroupBox12.Controls.Add(Me.rbDefTekstil)
        Me.GroupBox12.Controls.Add(Me.chkTekstil)
        Me.GroupBox12.Controls.Add(Me.rbDefUgo)
        Me.GroupBox12.Controls.Add(Me.rbDefTrg)
        Me.GroupBox12.Controls.Add(Me.chkGO)
        Me.GroupBox12.Controls.Add(Me.chkOM)
        resources.ApplyResources(Me.GroupBox12, "GroupBox12")
        Me.GroupBox12.Name = "GroupBox12"
        Me.GroupBox12.TabStop = False
        '
        'rbDefTekstil
        '
        resources.ApplyResources(Me.rbDefTekstil, "rbDefTekstil")
        Me.rbDefTekstil.Cursor = System.Windows.Forms.Cursors.Hand
        Me.rbDefTekstil.Name = "rbDefTekstil"
        Me.rbDefTekstil.UseVisualStyleBackColor = True
        '
        'chkTekstil
        '
        resources.ApplyResources(Me.chkTekstil, "chkTekstil")
        Me.chkTekstil.Checked = True
        Me.chkTekstil.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkTekstil.Cursor = System.Windows.Forms.Cursors.Hand
        Me.chkTekstil.Name = "chkTekstil"
        Me.chkTekstil.UseVisualStyleBackColor = True
        '
        'rbDefUgo
        '
        resources.ApplyResources(Me.rbDefUgo, "rbDefUgo")
        Me.rbDefUgo.Checked = True
        Me.rbDefUgo.Cursor = System.Windows.Forms.Cursors.Hand
        Me.rbDefUgo.Name = "rbDefUgo"
        Me.rbDefUgo.TabStop = True
        Me.rbDefUgo.UseVisualStyleBackColor = True
        '
        'rbDefTrg
        '
        resources.ApplyResources(Me.rbDefTrg, "rbDefTrg")
        Me.rbDefTrg.Cursor = System.Windows.Forms.Cursors.Hand
        Me.rbDefTrg.Name = "rbDefTrg"
        Me.rbDefTrg.UseVisualStyleBackColor = True
        '
        'chkGO
        '
        resources.ApplyResources(Me.chkGO, "chkGO")
        Me.chkGO.Checked = True
        Me.chkGO.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkGO.Cursor = System.Windows.Forms.Cursors.Hand
        Me.chkGO.Name = "chkGO"
        Me.chkGO.UseVisualStyleBackColor = True
        '
        'chkOM
        '
        resources.ApplyResources(Me.chkOM, "chkOM")
        Me.chkOM.Checked = True
        Me.chkOM.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkOM.Cursor = System.Windows.Forms.Cursors.Hand
        Me.chkOM.Name = "chkOM"
        Me.chkOM.UseVisualStyleBackColor = True
        '
        'GroupBox9
        '
        Me.GroupBox9.Controls.Add(Me.chkNedozvoljenOdlazakUMinusTRG)
        Me.GroupBox9.Controls.Add(Me.chkSmartCommSRV)
        Me.GroupBox9.Controls.Add(Me.chkSmartLoySRV)
        Me.GroupBox9.Controls.Add(Me.tx_vanjskiEXE)
        Me.GroupBox9.Controls.Add(Me.Label53)
        Me.GroupBox9.Controls.Add(Me.chkUdioJMJTRGPrimka)
        Me.GroupBox9.Controls.Add(Me.chkDevRacDevize)
        Me.GroupBox9.Controls.Add(Me.chkAzurirajPodatkeDrugeDrzave)
        Me.GroupBox9.Controls.Add(Me.chkPovezivanjePoduzeca)
        Me.GroupBox9.Controls.Add(Me.chkFinStanjeNaSklKartici)
        Me.GroupBox9.Controls.Add(Me.chkUnosBrutoCijeneUGOPrimka)
        Me.GroupBox9.Controls.Add(Me.chkPitajZaPotvrduCjenika)
        Me.GroupBox9.Controls.Add(Me.chkZbrojiKolicinuNaDokumentima)
        Me.GroupBox9.Controls.Add(Me.chkDirektnaKomunikacija)
        Me.GroupBox9.Controls.Add(Me.chkPretrazivanjePoIdentGrupe)
        Me.GroupBox9.Controls.Add(Me.cboIdentGrupe)
        Me.GroupBox9.Controls.Add(Me.chkPretrazivanjePoSifri)
        Me.GroupBox9.Controls.Add(Me.chkKonsignacija)
        Me.GroupBox9.Controls.Add(Me.chkKopirajMaticnePodatkeUDrugeBaze)
        Me.GroupBox9.Controls.Add(Me.chkNeStavljajUKnjiguPopisa)
        Me.GroupBox9.Controls.Add(Me.chkLorraren)
        Me.GroupBox9.Controls.Add(Me.chkUvijekZapisnik)
        Me.GroupBox9.Controls.Add(Me.chkTrenutnaZalihaDok)
        Me.GroupBox9.Controls.Add(Me.chkZapisnikMPCNC)
        Me.GroupBox9.Controls.Add(Me.chkZalihaInvLista)
        Me.GroupBox9.Controls.Add(Me.chkZakljucavanjePoslovanja)
        Me.GroupBox9.Controls.Add(Me.chkPretvorbaPristigliPodaci)
        Me.GroupBox9.Controls.Add(Me.chkAutoGenTrgMedjuskl)
        Me.GroupBox9.Controls.Add(Me.chkVPCUOtpremnici)
        Me.GroupBox9.Controls.Add(Me.chkAutoKreiranjeZapisnika)
        Me.GroupBox9.Controls.Add(Me.chkHotelTuristSoft)
        Me.GroupBox9.Controls.Add(Me.chkDeviznaKalkulacija)
        Me.GroupBox9.Controls.Add(Me.chkArtikliDobavDokumenti)
        Me.GroupBox9.Controls.Add(Me.chkPrimkaKalkulacija)
        Me.GroupBox9.Controls.Add(Me.chkAutoBrojDok)
        Me.GroupBox9.Controls.Add(Me.chkFiskalniDan)
        Me.GroupBox9.Controls.Add(Me.chkOrderman)
        Me.GroupBox9.Controls.Add(Me.chkIDPlacanjaVanjski)
        Me.GroupBox9.Controls.Add(Me.chkIDMTVanjski)
        Me.GroupBox9.Controls.Add(Me.chkIDPartneraVanjski)
        Me.GroupBox9.Controls.Add(Me.chkIDOdjelaVanjski)
        Me.GroupBox9.Controls.Add(Me.chkIDArtiklaVanjski)
        Me.GroupBox9.Controls.Add(Me.chkAutoGenGastroPlu)
        Me.GroupBox9.Controls.Add(Me.chkPrijenosVage)
        Me.GroupBox9.Controls.Add(Me.chkKalkVidljivaUDok)
        Me.GroupBox9.Controls.Add(Me.chkNedozvoljenOdlazakUMinusUGO)
        resources.ApplyResources(Me.GroupBox9, "GroupBox9")
        Me.GroupBox9.Name = "GroupBox9"
        Me.GroupBox9.TabStop = False
        '
        'chkNedozvoljenOdlazakUMinusTRG
        '
        resources.ApplyResources(Me.chkNedozvoljenOdlazakUMinusTRG, "chkNedozvoljenOdlazakUMinusTRG")
        Me.chkNedozvoljenOdlazakUMinusTRG.Cursor = System.Windows.Forms.Cursors.Hand
        Me.chkNedozvoljenOdlazakUMinusTRG.Name = "chkNedozvoljenOdlazakUMinusTRG"
        Me.chkNedozvoljenOdlazakUMinusTRG.UseVisualStyleBackColor = True
        '
        'chkSmartCommSRV
        '
        resources.ApplyResources(Me.chkSmartCommSRV, "chkSmartCommSRV")
        Me.chkSmartCommSRV.Cursor = System.Windows.Forms.Cursors.Hand
        Me.chkSmartCommSRV.Name = "chkSmartCommSRV"
        Me.chkSmartCommSRV.UseVisualStyleBackColor = True
        '
        'chkSmartLoySRV
        '
        resources.ApplyResources(Me.chkSmartLoySRV, "chkSmartLoySRV")
        Me.chkSmartLoySRV.Cursor = System.Windows.Forms.Cursors.Hand
        Me.chkSmartLoySRV.Name = "chkSmartLoySRV"
        Me.chkSmartLoySRV.UseVisualStyleBackColor = True
        '
        'tx_vanjskiEXE
        '
        resources.ApplyResources(Me.tx_vanjskiEXE, "tx_vanjskiEXE")
        Me.tx_vanjskiEXE.Name = "tx_vanjskiEXE"
        '
        'Label53
        '
        resources.ApplyResources(Me.Label53, "Label53")
        Me.Label53.Name = "Label53"
        '
        'chkUdioJMJTRGPrimka
        '
        resources.ApplyResources(Me.chkUdioJMJTRGPrimka, "chkUdioJMJTRGPrimka")
        Me.chkUdioJMJTRGPrimka.Cursor = System.Windows.Forms.Cursors.Hand
        Me.chkUdioJMJTRGPrimka.Name = "chkUdioJMJTRGPrimka"
        Me.chkUdioJMJTRGPrimka.UseVisualStyleBackColor = True
        '
        'chkDevRacDevize
        '
        resources.ApplyResources(Me.chkDevRacDevize, "chkDevRacDevize")
        Me.chkDevRacDevize.Cursor = System.Windows.Forms.Cursors.Hand
        Me.chkDevRacDevize.Name = "chkDevRacDevize"
        Me.chkDevRacDevize.UseVisualStyleBackColor = True
        '
        'chkAzurirajPodatkeDrugeDrzave
        '
        resources.ApplyResources(Me.chkAzurirajPodatkeDrugeDrzave, "chkAzurirajPodatkeDrugeDrzave")
        Me.chkAzurirajPodatkeDrugeDrzave.Cursor = System.Windows.Forms.Cursors.Hand
        Me.chkAzurirajPodatkeDrugeDrzave.Name = "chkAzurirajPodatkeDrugeDrzave"
        Me.chkAzurirajPodatkeDrugeDrzave.UseVisualStyleBackColor = True
        '
        'chkPovezivanjePoduzeca
        '
        resources.ApplyResources(Me.chkPovezivanjePoduzeca, "chkPovezivanjePoduzeca")
        Me.chkPovezivanjePoduzeca.Cursor = System.Windows.Forms.Cursors.Hand
        Me.chkPovezivanjePoduzeca.Name = "chkPovezivanjePoduzeca"
        Me.chkPovezivanjePoduzeca.UseVisualStyleBackColor = True
        '
        'chkFinStanjeNaSklKartici
        '
        resources.ApplyResources(Me.chkFinStanjeNaSklKartici, "chkFinStanjeNaSklKartici")
        Me.chkFinStanjeNaSklKartici.Cursor = System.Windows.Forms.Cursors.Hand
        Me.chkFinStanjeNaSklKartici.Name = "chkFinStanjeNaSklKartici"
        Me.chkFinStanjeNaSklKartici.UseVisualStyleBackColor = True
        '
        'chkUnosBrutoCijeneUGOPrimka
        '
        resources.ApplyResources(Me.chkUnosBrutoCijeneUGOPrimka, "chkUnosBrutoCijeneUGOPrimka")
        Me.chkUnosBrutoCijeneUGOPrimka.Cursor = System.Windows.Forms.Cursors.Hand
        Me.chkUnosBrutoCijeneUGOPrimka.Name = "chkUnosBrutoCijeneUGOPrimka"
        Me.chkUnosBrutoCijeneUGOPrimka.UseVisualStyleBackColor = True
        '
        'chkPitajZaPotvrduCjenika
        '
        resources.ApplyResources(Me.chkPitajZaPotvrduCjenika, "chkPitajZaPotvrduCjenika")
        Me.chkPitajZaPotvrduCjenika.Cursor = System.Windows.Forms.Cursors.Hand
        Me.chkPitajZaPotvrduCjenika.Name = "chkPitajZaPotvrduCjenika"
        Me.chkPitajZaPotvrduCjenika.UseVisualStyleBackColor = True
        '
        'chkZbrojiKolicinuNaDokumentima
        '
        resources.ApplyResources(Me.chkZbrojiKolicinuNaDokumentima, "chkZbrojiKolicinuNaDokumentima")
        Me.chkZbrojiKolicinuNaDokumentima.Cursor = System.Windows.Forms.Cursors.Hand
        Me.chkZbrojiKolicinuNaDokumentima.Name = "chkZbrojiKolicinuNaDokumentima"
        Me.chkZbrojiKolicinuNaDokumentima.UseVisualStyleBackColor = True
        '
        'chkDirektnaKomunikacija
        '
        resources.ApplyResources(Me.chkDirektnaKomunikacija, "chkDirektnaKomunikacija")
        Me.chkDirektnaKomunikacija.Cursor = System.Windows.Forms.Cursors.Hand
        Me.chkDirektnaKomunikacija.Name = "chkDirektnaKomunikacija"
        Me.chkDirektnaKomunikacija.UseVisualStyleBackColor = True
        '
        'chkPretrazivanjePoIdentGrupe
        '
        resources.ApplyResources(Me.chkPretrazivanjePoIdentGrupe, "chkPretrazivanjePoIdentGrupe")
        Me.chkPretrazivanjePoIdentGrupe.Cursor = System.Windows.Forms.Cursors.Hand
        Me.chkPretrazivanjePoIdentGrupe.Name = "chkPretrazivanjePoIdentGrupe"
        Me.chkPretrazivanjePoIdentGrupe.UseVisualStyleBackColor = True
        '
        'cboIdentGrupe
        '
        Me.cboIdentGrupe.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboIdentGrupe.FormattingEnabled = True
        resources.ApplyResources(Me.cboIdentGrupe, "cboIdentGrupe")
        Me.cboIdentGrupe.Name = "cboIdentGrupe"
        '
        'chkPretrazivanjePoSifri
        '
        resources.ApplyResources(Me.chkPretrazivanjePoSifri, "chkPretrazivanjePoSifri")
        Me.chkPretrazivanjePoSifri.Cursor = System.Windows.Forms.Cursors.Hand
        Me.chkPretrazivanjePoSifri.Name = "chkPretrazivanjePoSifri"
        Me.chkPretrazivanjePoSifri.UseVisualStyleBackColor = True
        '
        'chkKonsignacija
        '
        resources.ApplyResources(Me.chkKonsignacija, "chkKonsignacija")
        Me.chkKonsignacija.Cursor = System.Windows.Forms.Cursors.Hand
        Me.chkKonsignacija.Name = "chkKonsignacija"
        Me.chkKonsignacija.UseVisualStyleBackColor = True
        '
        'chkKopirajMaticnePodatkeUDrugeBaze
        '
        resources.ApplyResources(Me.chkKopirajMaticnePodatkeUDrugeBaze, "chkKopirajMaticnePodatkeUDrugeBaze")
        Me.chkKopirajMaticnePodatkeUDrugeBaze.Cursor = System.Windows.Forms.Cursors.Hand
        Me.chkKopirajMaticnePodatkeUDrugeBaze.Name = "chkKopirajMaticnePodatkeUDrugeBaze"
        Me.chkKopirajMaticnePodatkeUDrugeBaze.UseVisualStyleBackColor = True
        '
        'chkNeStavljajUKnjiguPopisa
        '
        resources.ApplyResources(Me.chkNeStavljajUKnjiguPopisa, "chkNeStavljajUKnjiguPopisa")
        Me.chkNeStavljajUKnjiguPopisa.Cursor = System.Windows.Forms.Cursors.Hand
        Me.chkNeStavljajUKnjiguPopisa.Name = "chkNeStavljajUKnjiguPopisa"
        Me.chkNeStavljajUKnjiguPopisa.UseVisualStyleBackColor = True
        '
        'chkLorraren
        '
        resources.ApplyResources(Me.chkLorraren, "chkLorraren")
        Me.chkLorraren.Cursor = System.Windows.Forms.Cursors.Hand
        Me.chkLorraren.Name = "chkLorraren"
        Me.chkLorraren.UseVisualStyleBackColor = True
        '
        'chkUvijekZapisnik
        '
        resources.ApplyResources(Me.chkUvijekZapisnik, "chkUvijekZapisnik")
        Me.chkUvijekZapisnik.Cursor = System.Windows.Forms.Cursors.Hand
        Me.chkUvijekZapisnik.Name = "chkUvijekZapisnik"
        Me.chkUvijekZapisnik.UseVisualStyleBackColor = True
        '
        'chkTrenutnaZalihaDok
        '
        resources.ApplyResources(Me.chkTrenutnaZalihaDok, "chkTrenutnaZalihaDok")
        Me.chkTrenutnaZalihaDok.Cursor = System.Windows.Forms.Cursors.Hand
        Me.chkTrenutnaZalihaDok.Name = "chkTrenutnaZalihaDok"
        Me.chkTrenutnaZalihaDok.UseVisualStyleBackColor = True
        '
        'chkZapisnikMPCNC
        '
        resources.ApplyResources(Me.chkZapisnikMPCNC, "chkZapisnikMPCNC")
        Me.chkZapisnikMPCNC.Cursor = System.Windows.Forms.Cursors.Hand
        Me.chkZapisnikMPCNC.Name = "chkZapisnikMPCNC"
        Me.chkZapisnikMPCNC.UseVisualStyleBackColor = True
        '
        'chkZalihaInvLista
        '
        resources.ApplyResources(Me.chkZalihaInvLista, "chkZalihaInvLista")
        Me.chkZalihaInvLista.Cursor = System.Windows.Forms.Cursors.Hand
        Me.chkZalihaInvLista.Name = "chkZalihaInvLista"
        Me.chkZalihaInvLista.UseVisualStyleBackColor = True
        '
        'chkZakljucavanjePoslovanja
        '
        resources.ApplyResources(Me.chkZakljucavanjePoslovanja, "chkZakljucavanjePoslovanja")
        Me.chkZakljucavanjePoslovanja.Cursor = System.Windows.Forms.Cursors.Hand
        Me.chkZakljucavanjePoslovanja.Name = "chkZakljucavanjePoslovanja"
        Me.chkZakljucavanjePoslovanja.UseVisualStyleBackColor = True
        '
        'chkPretvorbaPristigliPodaci
        '
        resources.ApplyResources(Me.chkPretvorbaPristigliPodaci, "chkPretvorbaPristigliPodaci")
        Me.chkPretvorbaPristigliPodaci.Cursor = System.Windows.Forms.Cursors.Hand
        Me.chkPretvorbaPristigliPodaci.Name = "chkPretvorbaPristigliPodaci"
        Me.chkPretvorbaPristigliPodaci.UseVisualStyleBackColor = True
        '
        'chkAutoGenTrgMedjuskl
        '
        resources.ApplyResources(Me.chkAutoGenTrgMedjuskl, "chkAutoGenTrgMedjuskl")
        Me.chkAutoGenTrgMedjuskl.Cursor = System.Windows.Forms.Cursors.Hand
        Me.chkAutoGenTrgMedjuskl.Name = "chkAutoGenTrgMedjuskl"
        Me.chkAutoGenTrgMedjuskl.UseVisualStyleBackColor = True
        '
        'chkVPCUOtpremnici
        '
        resources.ApplyResources(Me.chkVPCUOtpremnici, "chkVPCUOtpremnici")
        Me.chkVPCUOtpremnici.Cursor = System.Windows.Forms.Cursors.Hand
        Me.chkVPCUOtpremnici.Name = "chkVPCUOtpremnici"
        Me.chkVPCUOtpremnici.UseVisualStyleBackColor = True
        '
        'chkAutoKreiranjeZapisnika
        '
        resources.ApplyResources(Me.chkAutoKreiranjeZapisnika, "chkAutoKreiranjeZapisnika")
        Me.chkAutoKreiranjeZapisnika.Cursor = System.Windows.Forms.Cursors.Hand
        Me.chkAutoKreiranjeZapisnika.Name = "chkAutoKreiranjeZapisnika"
        Me.chkAutoKreiranjeZapisnika.UseVisualStyleBackColor = True
        '
        'chkHotelTuristSoft
        '
        resources.ApplyResources(Me.chkHotelTuristSoft, "chkHotelTuristSoft")
        Me.chkHotelTuristSoft.Cursor = System.Windows.Forms.Cursors.Hand
        Me.chkHotelTuristSoft.Name = "chkHotelTuristSoft"
        Me.chkHotelTuristSoft.UseVisualStyleBackColor = True
        '
        'chkDeviznaKalkulacija
        '
        resources.ApplyResources(Me.chkDeviznaKalkulacija, "chkDeviznaKalkulacija")
        Me.chkDeviznaKalkulacija.Name = "chkDeviznaKalkulacija"
        Me.chkDeviznaKalkulacija.UseVisualStyleBackColor = True
        '
        'chkArtikliDobavDokumenti
        '
        resources.ApplyResources(Me.chkArtikliDobavDokumenti, "chkArtikliDobavDokumenti")
        Me.chkArtikliDobavDokumenti.Cursor = System.Windows.Forms.Cursors.Hand
        Me.chkArtikliDobavDokumenti.Name = "chkArtikliDobavDokumenti"
        Me.chkArtikliDobavDokumenti.UseVisualStyleBackColor = True
        '
        'chkPrimkaKalkulacija
        '
        resources.ApplyResources(Me.chkPrimkaKalkulacija, "chkPrimkaKalkulacija")
        Me.chkPrimkaKalkulacija.Cursor = System.Windows.Forms.Cursors.Hand
        Me.chkPrimkaKalkulacija.Name = "chkPrimkaKalkulacija"
        Me.chkPrimkaKalkulacija.UseVisualStyleBackColor = True
        '
        'chkAutoBrojDok
        '
        resources.ApplyResources(Me.chkAutoBrojDok, "chkAutoBrojDok")
        Me.chkAutoBrojDok.Cursor = System.Windows.Forms.Cursors.Hand
        Me.chkAutoBrojDok.Name = "chkAutoBrojDok"
        Me.chkAutoBrojDok.UseVisualStyleBackColor = True
        '
        'chkFiskalniDan
        '
        resources.ApplyResources(Me.chkFiskalniDan, "chkFiskalniDan")
        Me.chkFiskalniDan.Cursor = System.Windows.Forms.Cursors.Hand
        Me.chkFiskalniDan.Name = "chkFiskalniDan"
        Me.chkFiskalniDan.UseVisualStyleBackColor = True
        '
        'chkOrderman
        '
        resources.ApplyResources(Me.chkOrderman, "chkOrderman")
        Me.chkOrderman.Cursor = System.Windows.Forms.Cursors.Hand
        Me.chkOrderman.Name = "chkOrderman"
        Me.chkOrderman.UseVisualStyleBackColor = True
        '
        'chkIDPlacanjaVanjski
        '
        resources.ApplyResources(Me.chkIDPlacanjaVanjski, "chkIDPlacanjaVanjski")
        Me.chkIDPlacanjaVanjski.Cursor = System.Windows.Forms.Cursors.Hand
        Me.chkIDPlacanjaVanjski.Name = "chkIDPlacanjaVanjski"
        Me.chkIDPlacanjaVanjski.UseVisualStyleBackColor = True
        '
        'chkIDMTVanjski
        '
        resources.ApplyResources(Me.chkIDMTVanjski, "chkIDMTVanjski")
        Me.chkIDMTVanjski.Cursor = System.Windows.Forms.Cursors.Hand
        Me.chkIDMTVanjski.Name = "chkIDMTVanjski"
        Me.chkIDMTVanjski.UseVisualStyleBackColor = True
        '
        'chkIDPartneraVanjski
        '
        resources.ApplyResources(Me.chkIDPartneraVanjski, "chkIDPartneraVanjski")
        Me.chkIDPartneraVanjski.Cursor = System.Windows.Forms.Cursors.Hand
        Me.chkIDPartneraVanjski.Name = "chkIDPartneraVanjski"
        Me.chkIDPartneraVanjski.UseVisualStyleBackColor = True
        '
        'chkIDOdjelaVanjski
        '
        resources.ApplyResources(Me.chkIDOdjelaVanjski, "chkIDOdjelaVanjski")
        Me.chkIDOdjelaVanjski.Cursor = System.Windows.Forms.Cursors.Hand
        Me.chkIDOdjelaVanjski.Name = "chkIDOdjelaVanjski"
        Me.chkIDOdjelaVanjski.UseVisualStyleBackColor = True
        '
        'chkIDArtiklaVanjski
        '
        resources.ApplyResources(Me.chkIDArtiklaVanjski, "chkIDArtiklaVanjski")
        Me.chkIDArtiklaVanjski.Cursor = System.Windows.Forms.Cursors.Hand
        Me.chkIDArtiklaVanjski.Name = "chkIDArtiklaVanjski"
        Me.chkIDArtiklaVanjski.UseVisualStyleBackColor = True
        '
        'chkAutoGenGastroPlu
        '
        resources.ApplyResources(Me.chkAutoGenGastroPlu, "chkAutoGenGastroPlu")
        Me.chkAutoGenGastroPlu.Cursor = System.Windows.Forms.Cursors.Hand
        Me.chkAutoGenGastroPlu.Name = "chkAutoGenGastroPlu"
        Me.chkAutoGenGastroPlu.UseVisualStyleBackColor = True
        '
        'chkPrijenosVage
        '
        resources.ApplyResources(Me.chkPrijenosVage, "chkPrijenosVage")
        Me.chkPrijenosVage.Cursor = System.Windows.Forms.Cursors.Hand
        Me.chkPrijenosVage.Name = "chkPrijenosVage"
        Me.chkPrijenosVage.UseVisualStyleBackColor = True
        '
        'chkKalkVidljivaUDok
        '
        resources.ApplyResources(Me.chkKalkVidljivaUDok, "chkKalkVidljivaUDok")
        Me.chkKalkVidljivaUDok.Cursor = System.Windows.Forms.Cursors.Hand
        Me.chkKalkVidljivaUDok.Name = "chkKalkVidljivaUDok"
        Me.chkKalkVidljivaUDok.UseVisualStyleBackColor = True
        '
        'chkNedozvoljenOdlazakUMinusUGO
        '
        resources.ApplyResources(Me.chkNedozvoljenOdlazakUMinusUGO, "chkNedozvoljenOdlazakUMinusUGO")
        Me.chkNedozvoljenOdlazakUMinusUGO.Cursor = System.Windows.Forms.Cursors.Hand
        Me.chkNedozvoljenOdlazakUMinusUGO.Name = "chkNedozvoljenOdlazakUMinusUGO"
        Me.chkNedozvoljenOdlazakUMinusUGO.UseVisualStyleBackColor = True
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.rbSamostalni)
        Me.GroupBox4.Controls.Add(Me.rbCentrala)
        Me.GroupBox4.Controls.Add(Me.rbBackOffice)
        resources.ApplyResources(Me.GroupBox4, "GroupBox4")
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.TabStop = False
        '
        'rbSamostalni
        '
        resources.ApplyResources(Me.rbSamostalni, "rbSamostalni")
        Me.rbSamostalni.Checked = True
        Me.rbSamostalni.Cursor = System.Windows.Forms.Cursors.Hand
        Me.rbSamostalni.Name = "rbSamostalni"
        Me.rbSamostalni.TabStop = True
        Me.rbSamostalni.UseVisualStyleBackColor = True
        '
        'rbCentrala
        '
        resources.ApplyResources(Me.rbCentrala, "rbCentrala")
        Me.rbCentrala.Cursor = System.Windows.Forms.Cursors.Hand
        Me.rbCentrala.Name = "rbCentrala"
        Me.rbCentrala.UseVisualStyleBackColor = True
        '
        'rbBackOffice
        '
        resources.ApplyResources(Me.rbBackOffice, "rbBackOffice")
        Me.rbBackOffice.Cursor = System.Windows.Forms.Cursors.Hand
        Me.rbBackOffice.Name = "rbBackOffice"
        Me.rbBackOffice.UseVisualStyleBackColor = True
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.cboMT)
        resources.ApplyResources(Me.GroupBox5, "GroupBox5")
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.TabStop = False
        '
        'cboMT
        '
        Me.cboMT.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cboMT.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboMT.FormattingEnabled = True
        resources.ApplyResources(Me.cboMT, "cboMT")
        Me.cboMT.Name = "cboMT"
        '
        'TabPage5
        '
        Me.TabPage5.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TabPage5.Controls.Add(Me.GroupBox6)
        Me.TabPage5.Controls.Add(Me.GroupBox7)
        resources.ApplyResources(Me.TabPage5, "TabPage5")
        Me.TabPage5.Name = "TabPage5"
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.pnlVage)
        Me.GroupBox6.Controls.Add(Me.lblVrstaVage)
        Me.GroupBox6.Controls.Add(Me.cboVaga_Broj)
        Me.GroupBox6.Controls.Add(Me.lblBrojVaga)
        Me.GroupBox6.Controls.Add(Me.cboVaga_Port)
        Me.GroupBox6.Controls.Add(Me.lblPort)
        Me.GroupBox6.Controls.Add(Me.cboVaga_Vrsta)
        Me.GroupBox6.Controls.Add(Me.Label16)
        resources.ApplyResources(Me.GroupBox6, "GroupBox6")
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.TabStop = False
        '
        'pnlVage
        '
        Me.pnlVage.Controls.Add(Me.cboBrojTipki)
        Me.pnlVage.Controls.Add(Me.Label15)
        Me.pnlVage.Controls.Add(Me.Label14)
        Me.pnlVage.Controls.Add(Me.nudIDVage)
        Me.pnlVage.Controls.Add(Me.btnSpremiVagu)
        Me.pnlVage.Controls.Add(Me.cboModelVage)
        Me.pnlVage.Controls.Add(Me.btnBrisiVagu)
        Me.pnlVage.Controls.Add(Me.txtNazivVage)
        Me.pnlVage.Controls.Add(Me.btnNovaVaga)
        Me.pnlVage.Controls.Add(Me.lblNazivVage)
        Me.pnlVage.Controls.Add(Me.dgvVage)
        Me.pnlVage.Controls.Add(Me.lblModelVage)
        Me.pnlVage.Controls.Add(Me.chkAktivno)
        Me.pnlVage.Controls.Add(Me.lblVrstaKomunikacije)
        Me.pnlVage.Controls.Add(Me.lblIPAdresa)
        Me.pnlVage.Controls.Add(Me.cboVrstaKomunikacije)
        Me.pnlVage.Controls.Add(Me.txtIPAdresa)
        resources.ApplyResources(Me.pnlVage, "pnlVage")
        Me.pnlVage.Name = "pnlVage"
        '
        'cboBrojTipki
        '
        Me.cboBrojTipki.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cboBrojTipki.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboBrojTipki.FormattingEnabled = True
        Me.cboBrojTipki.Items.AddRange(New Object() {resources.GetString("cboBrojTipki.Items"), resources.GetString("cboBrojTipki.Items1")})
        resources.ApplyResources(Me.cboBrojTipki, "cboBrojTipki")
        Me.cboBrojTipki.Name = "cboBrojTipki"
        '
        'Label15
        '
        resources.ApplyResources(Me.Label15, "Label15")
        Me.Label15.Name = "Label15"
        '
        'Label14
        '
        resources.ApplyResources(Me.Label14, "Label14")
        Me.Label14.Name = "Label14"
        '
        'nudIDVage
        '
        resources.ApplyResources(Me.nudIDVage, "nudIDVage")
        Me.nudIDVage.Maximum = New Decimal(New Integer() {-1486618625, 232830643, 0, 0})
        Me.nudIDVage.Name = "nudIDVage"
        Me.nudIDVage.TabStop = False
        '
        'btnSpremiVagu
        '
        Me.btnSpremiVagu.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnSpremiVagu.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.btnSpremiVagu, "btnSpremiVagu")
        Me.btnSpremiVagu.ForeColor = System.Drawing.Color.MidnightBlue
        Me.btnSpremiVagu.Image = My.Resources.Resources.save_32x32
        Me.btnSpremiVagu.Name = "btnSpremiVagu"
        Me.btnSpremiVagu.UseVisualStyleBackColor = True
        '
        'cboModelVage
        '
        Me.cboModelVage.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cboModelVage.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboModelVage.FormattingEnabled = True
        Me.cboModelVage.Items.AddRange(New Object() {resources.GetString("cboModelVage.Items")})
        resources.ApplyResources(Me.cboModelVage, "cboModelVage")
        Me.cboModelVage.Name = "cboModelVage"
        '
        'btnBrisiVagu
        '
        Me.btnBrisiVagu.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnBrisiVagu.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.btnBrisiVagu, "btnBrisiVagu")
        Me.btnBrisiVagu.ForeColor = System.Drawing.Color.MidnightBlue
        Me.btnBrisiVagu.Name = "btnBrisiVagu"
        Me.btnBrisiVagu.UseVisualStyleBackColor = True
        '
        'txtNazivVage
        '
        resources.ApplyResources(Me.txtNazivVage, "txtNazivVage")
        Me.txtNazivVage.Name = "txtNazivVage"
        '
        'btnNovaVaga
        '
        Me.btnNovaVaga.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnNovaVaga.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnNovaVaga.ForeColor = System.Drawing.Color.MidnightBlue
        Me.btnNovaVaga.Image = My.Resources.Resources.add_database_32x32
        resources.ApplyResources(Me.btnNovaVaga, "btnNovaVaga")
        Me.btnNovaVaga.Name = "btnNovaVaga"
        Me.btnNovaVaga.UseVisualStyleBackColor = True
        '
        'lblNazivVage
        '
        resources.ApplyResources(Me.lblNazivVage, "lblNazivVage")
        Me.lblNazivVage.Name = "lblNazivVage"
        '
        'dgvVage
        '
        Me.dgvVage.AllowUserToAddRows = False
        Me.dgvVage.AllowUserToDeleteRows = False
        Me.dgvVage.AllowUserToResizeColumns = False
        Me.dgvVage.AllowUserToResizeRows = False
        Me.dgvVage.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle28.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle28.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle28.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        DataGridViewCellStyle28.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle28.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle28.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle28.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvVage.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle28
        Me.dgvVage.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvVage.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.IDVage, Me.NazivVage, Me.IPAdresa, Me.BrojTipki, Me.Aktivno, Me.ModelVage, Me.VrstaKomunikacije})
        Me.dgvVage.Cursor = System.Windows.Forms.Cursors.Hand
        DataGridViewCellStyle33.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle33.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle33.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        DataGridViewCellStyle33.ForeColor = System.Drawing.Color.MidnightBlue
        DataGridViewCellStyle33.SelectionBackColor = System.Drawing.Color.MidnightBlue
        DataGridViewCellStyle33.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle33.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvVage.DefaultCellStyle = DataGridViewCellStyle33
        Me.dgvVage.GridColor = System.Drawing.Color.LightSteelBlue
        resources.ApplyResources(Me.dgvVage, "dgvVage")
        Me.dgvVage.MultiSelect = False
        Me.dgvVage.Name = "dgvVage"
        Me.dgvVage.ReadOnly = True
        Me.dgvVage.RowHeadersVisible = False
        Me.dgvVage.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        '
        'IDVage
        '
        Me.IDVage.DataPropertyName = "IDVage"
        resources.ApplyResources(Me.IDVage, "IDVage")
        Me.IDVage.Name = "IDVage"
        Me.IDVage.ReadOnly = True
        Me.IDVage.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'NazivVage
        '
        Me.NazivVage.DataPropertyName = "NazivVage"
        DataGridViewCellStyle29.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.NazivVage.DefaultCellStyle = DataGridViewCellStyle29
        resources.ApplyResources(Me.NazivVage, "NazivVage")
        Me.NazivVage.Name = "NazivVage"
        Me.NazivVage.ReadOnly = True
        Me.NazivVage.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'IPAdresa
        '
        Me.IPAdresa.DataPropertyName = "IPAdresa"
        DataGridViewCellStyle30.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.IPAdresa.DefaultCellStyle = DataGridViewCellStyle30
        resources.ApplyResources(Me.IPAdresa, "IPAdresa")
        Me.IPAdresa.Name = "IPAdresa"
        Me.IPAdresa.ReadOnly = True
        Me.IPAdresa.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'BrojTipki
        '
        Me.BrojTipki.DataPropertyName = "BrojTipki"
        DataGridViewCellStyle31.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.BrojTipki.DefaultCellStyle = DataGridViewCellStyle31
        resources.ApplyResources(Me.BrojTipki, "BrojTipki")
        Me.BrojTipki.Name = "BrojTipki"
        Me.BrojTipki.ReadOnly = True
        Me.BrojTipki.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Aktivno
        '
        Me.Aktivno.DataPropertyName = "Aktivno"
        resources.ApplyResources(Me.Aktivno, "Aktivno")
        Me.Aktivno.Name = "Aktivno"
        Me.Aktivno.ReadOnly = True
        '
        'ModelVage
        '
        Me.ModelVage.DataPropertyName = "ModelVage"
        resources.ApplyResources(Me.ModelVage, "ModelVage")
        Me.ModelVage.Name = "ModelVage"
        Me.ModelVage.ReadOnly = True
        Me.ModelVage.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'VrstaKomunikacije
        '
        Me.VrstaKomunikacije.DataPropertyName = "VrstaKomunikacije"
        resources.ApplyResources(Me.VrstaKomunikacije, "VrstaKomunikacije")
        Me.VrstaKomunikacije.Name = "VrstaKomunikacije"
        Me.VrstaKomunikacije.ReadOnly = True
        Me.VrstaKomunikacije.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'lblModelVage
        '
        resources.ApplyResources(Me.lblModelVage, "lblModelVage")
        Me.lblModelVage.Name = "lblModelVage"
        '
        'chkAktivno
        '
        resources.ApplyResources(Me.chkAktivno, "chkAktivno")
        Me.chkAktivno.Name = "chkAktivno"
        Me.chkAktivno.UseVisualStyleBackColor = True
        '
        'lblVrstaKomunikacije
        '
        resources.ApplyResources(Me.lblVrstaKomunikacije, "lblVrstaKomunikacije")
        Me.lblVrstaKomunikacije.Name = "lblVrstaKomunikacije"
        '
        'lblIPAdresa
        '
        resources.ApplyResources(Me.lblIPAdresa, "lblIPAdresa")
        Me.lblIPAdresa.Name = "lblIPAdresa"
        '
        'cboVrstaKomunikacije
        '
        Me.cboVrstaKomunikacije.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cboVrstaKomunikacije.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboVrstaKomunikacije.FormattingEnabled = True
        Me.cboVrstaKomunikacije.Items.AddRange(New Object() {resources.GetString("cboVrstaKomunikacije.Items"), resources.GetString("cboVrstaKomunikacije.Items1")})
        resources.ApplyResources(Me.cboVrstaKomunikacije, "cboVrstaKomunikacije")
        Me.cboVrstaKomunikacije.Name = "cboVrstaKomunikacije"
        '
        'txtIPAdresa
        '
        resources.ApplyResources(Me.txtIPAdresa, "txtIPAdresa")
        Me.txtIPAdresa.Name = "txtIPAdresa"
        '
        'lblVrstaVage
        '
        resources.ApplyResources(Me.lblVrstaVage, "lblVrstaVage")
        Me.lblVrstaVage.Name = "lblVrstaVage"
        '
        'cboVaga_Broj
        '
        Me.cboVaga_Broj.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cboVaga_Broj.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboVaga_Broj.FormattingEnabled = True
        Me.cboVaga_Broj.Items.AddRange(New Object() {resources.GetString("cboVaga_Broj.Items"), resources.GetString("cboVaga_Broj.Items1"), resources.GetString("cboVaga_Broj.Items2"), resources.GetString("cboVaga_Broj.Items3"), resources.GetString("cboVaga_Broj.Items4")})
        resources.ApplyResources(Me.cboVaga_Broj, "cboVaga_Broj")
        Me.cboVaga_Broj.Name = "cboVaga_Broj"
        '
        'lblBrojVaga
        '
        resources.ApplyResources(Me.lblBrojVaga, "lblBrojVaga")
        Me.lblBrojVaga.Name = "lblBrojVaga"
        '
        'cboVaga_Port
        '
        Me.cboVaga_Port.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cboVaga_Port.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboVaga_Port.FormattingEnabled = True
        Me.cboVaga_Port.Items.AddRange(New Object() {resources.GetString("cboVaga_Port.Items"), resources.GetString("cboVaga_Port.Items1"), resources.GetString("cboVaga_Port.Items2"), resources.GetString("cboVaga_Port.Items3")})
        resources.ApplyResources(Me.cboVaga_Port, "cboVaga_Port")
        Me.cboVaga_Port.Name = "cboVaga_Port"
        '
        'lblPort
        '
        resources.ApplyResources(Me.lblPort, "lblPort")
        Me.lblPort.Name = "lblPort"
        '
        'cboVaga_Vrsta
        '
        Me.cboVaga_Vrsta.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cboVaga_Vrsta.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboVaga_Vrsta.FormattingEnabled = True
        Me.cboVaga_Vrsta.Items.AddRange(New Object() {resources.GetString("cboVaga_Vrsta.Items"), resources.GetString("cboVaga_Vrsta.Items1"), resources.GetString("cboVaga_Vrsta.Items2"), resources.GetString("cboVaga_Vrsta.Items3"), resources.GetString("cboVaga_Vrsta.Items4")})
        resources.ApplyResources(Me.cboVaga_Vrsta, "cboVaga_Vrsta")
        Me.cboVaga_Vrsta.Name = "cboVaga_Vrsta"
        '
        'Label16
        '
        resources.ApplyResources(Me.Label16, "Label16")
        Me.Label16.Name = "Label16"
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.txtFlagVagano)
        Me.GroupBox7.Controls.Add(Me.btnSpremiFlag)
        Me.GroupBox7.Controls.Add(Me.btnBrisiFlag)
        Me.GroupBox7.Controls.Add(Me.Panel1)
        Me.GroupBox7.Controls.Add(Me.Label17)
        Me.GroupBox7.Controls.Add(Me.cboZnamSifre)
        Me.GroupBox7.Controls.Add(Me.Label18)
        resources.ApplyResources(Me.GroupBox7, "GroupBox7")
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.TabStop = False
        '
        'txtFlagVagano
        '
        resources.ApplyResources(Me.txtFlagVagano, "txtFlagVagano")
        Me.txtFlagVagano.Name = "txtFlagVagano"
        '
        'btnSpremiFlag
        '
        Me.btnSpremiFlag.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnSpremiFlag.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnSpremiFlag.Image = My.Resources.Resources.save_32x32
        resources.ApplyResources(Me.btnSpremiFlag, "btnSpremiFlag")
        Me.btnSpremiFlag.Name = "btnSpremiFlag"
        Me.btnSpremiFlag.UseVisualStyleBackColor = True
        '
        'btnBrisiFlag
        '
        Me.btnBrisiFlag.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnBrisiFlag.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.btnBrisiFlag, "btnBrisiFlag")
        Me.btnBrisiFlag.Name = "btnBrisiFlag"
        Me.btnBrisiFlag.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.dgFlagVagano)
        resources.ApplyResources(Me.Panel1, "Panel1")
        Me.Panel1.Name = "Panel1"
        '
        'dgFlagVagano
        '
        Me.dgFlagVagano.AllowUserToAddRows = False
        Me.dgFlagVagano.AllowUserToDeleteRows = False
        Me.dgFlagVagano.AllowUserToResizeColumns = False
        Me.dgFlagVagano.AllowUserToResizeRows = False
        Me.dgFlagVagano.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.dgFlagVagano.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgFlagVagano.Cursor = System.Windows.Forms.Cursors.Hand
        DataGridViewCellStyle34.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle34.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle34.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        DataGridViewCellStyle34.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle34.SelectionBackColor = System.Drawing.Color.MidnightBlue
        DataGridViewCellStyle34.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle34.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgFlagVagano.DefaultCellStyle = DataGridViewCellStyle34
        resources.ApplyResources(Me.dgFlagVagano, "dgFlagVagano")
        Me.dgFlagVagano.GridColor = System.Drawing.Color.LightSteelBlue
        Me.dgFlagVagano.MultiSelect = False
        Me.dgFlagVagano.Name = "dgFlagVagano"
        Me.dgFlagVagano.ReadOnly = True
        Me.dgFlagVagano.RowHeadersVisible = False
        Me.dgFlagVagano.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgFlagVagano.TabStop = False
        '
        'Label17
        '
        resources.ApplyResources(Me.Label17, "Label17")
        Me.Label17.Name = "Label17"
        '
        'cboZnamSifre
        '
        Me.cboZnamSifre.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cboZnamSifre.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboZnamSifre.FormattingEnabled = True
        Me.cboZnamSifre.Items.AddRange(New Object() {resources.GetString("cboZnamSifre.Items"), resources.GetString("cboZnamSifre.Items1"), resources.GetString("cboZnamSifre.Items2"), resources.GetString("cboZnamSifre.Items3"), resources.GetString("cboZnamSifre.Items4")})
        resources.ApplyResources(Me.cboZnamSifre, "cboZnamSifre")
        Me.cboZnamSifre.Name = "cboZnamSifre"
        '
        'Label18
        '
        resources.ApplyResources(Me.Label18, "Label18")
        Me.Label18.Name = "Label18"
        '
        'TabPage6
        '
        Me.TabPage6.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TabPage6.Controls.Add(Me.TabControl3)
        resources.ApplyResources(Me.TabPage6, "TabPage6")
        Me.TabPage6.Name = "TabPage6"
        '
        'TabControl3
        '
        Me.TabControl3.Controls.Add(Me.TabPage7)
        resources.ApplyResources(Me.TabControl3, "TabControl3")
        Me.TabControl3.Name = "TabControl3"
        Me.TabControl3.SelectedIndex = 0
        '
        'TabPage7
        '
        Me.TabPage7.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TabPage7.Controls.Add(Me.GroupBox1)
        Me.TabPage7.Controls.Add(Me.gbVerzijaDatalogic)
        Me.TabPage7.Controls.Add(Me.gbPutanjaProgramazaRT)
        Me.TabPage7.Controls.Add(Me.gbLokacijaRTDatUlaz)
        Me.TabPage7.Controls.Add(Me.gbLokacijaRTDatIzlaz)
        resources.ApplyResources(Me.TabPage7, "TabPage7")
        Me.TabPage7.Name = "TabPage7"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.rbCypherlab8200)
        Me.GroupBox1.Controls.Add(Me.Label34)
        Me.GroupBox1.Controls.Add(Me.Label33)
        Me.GroupBox1.Controls.Add(Me.Label31)
        Me.GroupBox1.Controls.Add(Me.Label30)
        Me.GroupBox1.Controls.Add(Me.rbArgoxPT90)
        Me.GroupBox1.Controls.Add(Me.rbZebexPDL20)
        Me.GroupBox1.Controls.Add(Me.rbDatalogic)
        resources.ApplyResources(Me.GroupBox1, "GroupBox1")
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabStop = False
        '
        'rbCypherlab8200
        '
        resources.ApplyResources(Me.rbCypherlab8200, "rbCypherlab8200")
        Me.rbCypherlab8200.Name = "rbCypherlab8200"
        Me.rbCypherlab8200.TabStop = True
        Me.rbCypherlab8200.UseVisualStyleBackColor = True
        '
        'Label34
        '
        resources.ApplyResources(Me.Label34, "Label34")
        Me.Label34.Name = "Label34"
        '
        'Label33
        '
        resources.ApplyResources(Me.Label33, "Label33")
        Me.Label33.Name = "Label33"
        '
        'Label31
        '
        resources.ApplyResources(Me.Label31, "Label31")
        Me.Label31.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label31.Name = "Label31"
        '
        'Label30
        '
        resources.ApplyResources(Me.Label30, "Label30")
        Me.Label30.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label30.Name = "Label30"
        '
        'rbArgoxPT90
        '
        resources.ApplyResources(Me.rbArgoxPT90, "rbArgoxPT90")
        Me.rbArgoxPT90.Name = "rbArgoxPT90"
        Me.rbArgoxPT90.TabStop = True
        Me.rbArgoxPT90.UseVisualStyleBackColor = True
        '
        'rbZebexPDL20
        '
        resources.ApplyResources(Me.rbZebexPDL20, "rbZebexPDL20")
        Me.rbZebexPDL20.Name = "rbZebexPDL20"
        Me.rbZebexPDL20.TabStop = True
        Me.rbZebexPDL20.UseVisualStyleBackColor = True
        '
        'rbDatalogic
        '
        resources.ApplyResources(Me.rbDatalogic, "rbDatalogic")
        Me.rbDatalogic.Name = "rbDatalogic"
        Me.rbDatalogic.TabStop = True
        Me.rbDatalogic.UseVisualStyleBackColor = True
        '
        'gbVerzijaDatalogic
        '
        Me.gbVerzijaDatalogic.Controls.Add(Me.rbFormulaF734Merge)
        Me.gbVerzijaDatalogic.Controls.Add(Me.rbFormulaStara)
        Me.gbVerzijaDatalogic.Controls.Add(Me.rbFormulaNova)
        resources.ApplyResources(Me.gbVerzijaDatalogic, "gbVerzijaDatalogic")
        Me.gbVerzijaDatalogic.Name = "gbVerzijaDatalogic"
        Me.gbVerzijaDatalogic.TabStop = False
        '
        'rbFormulaF734Merge
        '
        resources.ApplyResources(Me.rbFormulaF734Merge, "rbFormulaF734Merge")
        Me.rbFormulaF734Merge.Cursor = System.Windows.Forms.Cursors.Hand
        Me.rbFormulaF734Merge.Name = "rbFormulaF734Merge"
        Me.rbFormulaF734Merge.UseVisualStyleBackColor = True
        '
        'rbFormulaStara
        '
        resources.ApplyResources(Me.rbFormulaStara, "rbFormulaStara")
        Me.rbFormulaStara.Cursor = System.Windows.Forms.Cursors.Hand
        Me.rbFormulaStara.Name = "rbFormulaStara"
        Me.rbFormulaStara.UseVisualStyleBackColor = True
        '
        'rbFormulaNova
        '
        resources.ApplyResources(Me.rbFormulaNova, "rbFormulaNova")
        Me.rbFormulaNova.Checked = True
        Me.rbFormulaNova.Cursor = System.Windows.Forms.Cursors.Hand
        Me.rbFormulaNova.Name = "rbFormulaNova"
        Me.rbFormulaNova.TabStop = True
        Me.rbFormulaNova.UseVisualStyleBackColor = True
        '
        'gbPutanjaProgramazaRT
        '
        Me.gbPutanjaProgramazaRT.Controls.Add(Me.btnProgramRT)
        Me.gbPutanjaProgramazaRT.Controls.Add(Me.txtProgramRT)
        resources.ApplyResources(Me.gbPutanjaProgramazaRT, "gbPutanjaProgramazaRT")
        Me.gbPutanjaProgramazaRT.Name = "gbPutanjaProgramazaRT"
        Me.gbPutanjaProgramazaRT.TabStop = False
        '
        'btnProgramRT
        '
        Me.btnProgramRT.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnProgramRT.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnProgramRT.Image = My.Resources.Resources.search_16x16
        resources.ApplyResources(Me.btnProgramRT, "btnProgramRT")
        Me.btnProgramRT.Name = "btnProgramRT"
        Me.btnProgramRT.TabStop = False
        Me.btnProgramRT.UseVisualStyleBackColor = False
        '
        'txtProgramRT
        '
        resources.ApplyResources(Me.txtProgramRT, "txtProgramRT")
        Me.txtProgramRT.Name = "txtProgramRT"
        '
        'gbLokacijaRTDatUlaz
        '
        Me.gbLokacijaRTDatUlaz.Controls.Add(Me.Label28)
        Me.gbLokacijaRTDatUlaz.Controls.Add(Me.txtRTUlaz)
        Me.gbLokacijaRTDatUlaz.Controls.Add(Me.btnRTUlaz)
        resources.ApplyResources(Me.gbLokacijaRTDatUlaz, "gbLokacijaRTDatUlaz")
        Me.gbLokacijaRTDatUlaz.Name = "gbLokacijaRTDatUlaz"
        Me.gbLokacijaRTDatUlaz.TabStop = False
        '
        'Label28
        '
        resources.ApplyResources(Me.Label28, "Label28")
        Me.Label28.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label28.Name = "Label28"
        '
        'txtRTUlaz
        '
        resources.ApplyResources(Me.txtRTUlaz, "txtRTUlaz")
        Me.txtRTUlaz.Name = "txtRTUlaz"
        '
        'btnRTUlaz
        '
        Me.btnRTUlaz.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnRTUlaz.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnRTUlaz.Image = My.Resources.Resources.search_16x16
        resources.ApplyResources(Me.btnRTUlaz, "btnRTUlaz")
        Me.btnRTUlaz.Name = "btnRTUlaz"
        Me.btnRTUlaz.TabStop = False
        Me.btnRTUlaz.UseVisualStyleBackColor = False
        '
        'gbLokacijaRTDatIzlaz
        '
        Me.gbLokacijaRTDatIzlaz.Controls.Add(Me.txtRTIzlaz)
        Me.gbLokacijaRTDatIzlaz.Controls.Add(Me.btnRTIzlaz)
        resources.ApplyResources(Me.gbLokacijaRTDatIzlaz, "gbLokacijaRTDatIzlaz")
        Me.gbLokacijaRTDatIzlaz.Name = "gbLokacijaRTDatIzlaz"
        Me.gbLokacijaRTDatIzlaz.TabStop = False
        '
        'txtRTIzlaz
        '
        resources.ApplyResources(Me.txtRTIzlaz, "txtRTIzlaz")
        Me.txtRTIzlaz.Name = "txtRTIzlaz"
        '
        'btnRTIzlaz
        '
        Me.btnRTIzlaz.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnRTIzlaz.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnRTIzlaz.Image = My.Resources.Resources.search_16x16
        resources.ApplyResources(Me.btnRTIzlaz, "btnRTIzlaz")
        Me.btnRTIzlaz.Name = "btnRTIzlaz"
        Me.btnRTIzlaz.TabStop = False
        Me.btnRTIzlaz.UseVisualStyleBackColor = False
        '
        'TabPage8
        '
        Me.TabPage8.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TabPage8.Controls.Add(Me.GroupBox10)
        Me.TabPage8.Controls.Add(Me.GroupBox14)
        Me.TabPage8.Controls.Add(Me.GroupBox15)
        Me.TabPage8.Controls.Add(Me.GroupBox16)
        resources.ApplyResources(Me.TabPage8, "TabPage8")
        Me.TabPage8.Name = "TabPage8"
        '
        'GroupBox10
        '
        Me.GroupBox10.Controls.Add(Me.rbUSusPDVDA)
        Me.GroupBox10.Controls.Add(Me.rbUSusPDVNE)
        resources.ApplyResources(Me.GroupBox10, "GroupBox10")
        Me.GroupBox10.Name = "GroupBox10"
        Me.GroupBox10.TabStop = False
        '
        'rbUSusPDVDA
        '
        resources.ApplyResources(Me.rbUSusPDVDA, "rbUSusPDVDA")
        Me.rbUSusPDVDA.Cursor = System.Windows.Forms.Cursors.Hand
        Me.rbUSusPDVDA.Name = "rbUSusPDVDA"
        Me.rbUSusPDVDA.TabStop = True
        Me.rbUSusPDVDA.UseVisualStyleBackColor = True
        '
        'rbUSusPDVNE
        '
        resources.ApplyResources(Me.rbUSusPDVNE, "rbUSusPDVNE")
        Me.rbUSusPDVNE.Cursor = System.Windows.Forms.Cursors.Hand
        Me.rbUSusPDVNE.Name = "rbUSusPDVNE"
        Me.rbUSusPDVNE.TabStop = True
        Me.rbUSusPDVNE.UseVisualStyleBackColor = True
        '
        'GroupBox14
        '
        Me.GroupBox14.Controls.Add(Me.Label45)
        Me.GroupBox14.Controls.Add(Me.chkIspisiNazivFirmeNaA4)
        Me.GroupBox14.Controls.Add(Me.chkLogoDokPlusTekst)
        Me.GroupBox14.Controls.Add(Me.chkIspisMemorandum)
        Me.GroupBox14.Controls.Add(Me.Label75)
        Me.GroupBox14.Controls.Add(Me.Label76)
        Me.GroupBox14.Controls.Add(Me.nudVisinaMemorandumaFooter)
        Me.GroupBox14.Controls.Add(Me.Label74)
        Me.GroupBox14.Controls.Add(Me.nudVisinaMemoranduma)
        Me.GroupBox14.Controls.Add(Me.Label73)
        Me.GroupBox14.Controls.Add(Me.chkLogoDok)
        Me.GroupBox14.Controls.Add(Me.picLogo)
        Me.GroupBox14.Controls.Add(Me.btnBrisiLogo)
        Me.GroupBox14.Controls.Add(Me.lblSlika)
        Me.GroupBox14.Controls.Add(Me.btnPostaviLogo)
        resources.ApplyResources(Me.GroupBox14, "GroupBox14")
        Me.GroupBox14.Name = "GroupBox14"
        Me.GroupBox14.TabStop = False
        '
        'Label45
        '
        resources.ApplyResources(Me.Label45, "Label45")
        Me.Label45.Name = "Label45"
        '
        'chkIspisiNazivFirmeNaA4
        '
        resources.ApplyResources(Me.chkIspisiNazivFirmeNaA4, "chkIspisiNazivFirmeNaA4")
        Me.chkIspisiNazivFirmeNaA4.Cursor = System.Windows.Forms.Cursors.Hand
        Me.chkIspisiNazivFirmeNaA4.Name = "chkIspisiNazivFirmeNaA4"
        Me.chkIspisiNazivFirmeNaA4.UseVisualStyleBackColor = False
        '
        'chkLogoDokPlusTekst
        '
        resources.ApplyResources(Me.chkLogoDokPlusTekst, "chkLogoDokPlusTekst")
        Me.chkLogoDokPlusTekst.Cursor = System.Windows.Forms.Cursors.Hand
        Me.chkLogoDokPlusTekst.Name = "chkLogoDokPlusTekst"
        Me.chkLogoDokPlusTekst.UseVisualStyleBackColor = True
        '
        'chkIspisMemorandum
        '
        resources.ApplyResources(Me.chkIspisMemorandum, "chkIspisMemorandum")
        Me.chkIspisMemorandum.Cursor = System.Windows.Forms.Cursors.Hand
        Me.chkIspisMemorandum.Name = "chkIspisMemorandum"
        Me.chkIspisMemorandum.UseVisualStyleBackColor = True
        '
        'Label75
        '
        resources.ApplyResources(Me.Label75, "Label75")
        Me.Label75.Name = "Label75"
        '
        'Label76
        '
        resources.ApplyResources(Me.Label76, "Label76")
        Me.Label76.Name = "Label76"
        '
        'nudVisinaMemorandumaFooter
        '
        resources.ApplyResources(Me.nudVisinaMemorandumaFooter, "nudVisinaMemorandumaFooter")
        Me.nudVisinaMemorandumaFooter.Maximum = New Decimal(New Integer() {20, 0, 0, 0})
        Me.nudVisinaMemorandumaFooter.Name = "nudVisinaMemorandumaFooter"
        '
        'Label74
        '
        resources.ApplyResources(Me.Label74, "Label74")
        Me.Label74.Name = "Label74"
        '
        'nudVisinaMemoranduma
        '
        resources.ApplyResources(Me.nudVisinaMemoranduma, "nudVisinaMemoranduma")
        Me.nudVisinaMemoranduma.Maximum = New Decimal(New Integer() {20, 0, 0, 0})
        Me.nudVisinaMemoranduma.Name = "nudVisinaMemoranduma"
        Me.nudVisinaMemoranduma.Value = New Decimal(New Integer() {2, 0, 0, 0})
        '
        'Label73
        '
        resources.ApplyResources(Me.Label73, "Label73")
        Me.Label73.Name = "Label73"
        '
        'chkLogoDok
        '
        resources.ApplyResources(Me.chkLogoDok, "chkLogoDok")
        Me.chkLogoDok.Cursor = System.Windows.Forms.Cursors.Hand
        Me.chkLogoDok.Name = "chkLogoDok"
        Me.chkLogoDok.UseVisualStyleBackColor = True
        '
        'picLogo
        '
        Me.picLogo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.picLogo, "picLogo")
        Me.picLogo.Name = "picLogo"
        Me.picLogo.TabStop = False
        '
        'btnBrisiLogo
        '
        Me.btnBrisiLogo.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.btnBrisiLogo, "btnBrisiLogo")
        Me.btnBrisiLogo.Name = "btnBrisiLogo"
        Me.btnBrisiLogo.UseVisualStyleBackColor = True
        '
        'lblSlika
        '
        resources.ApplyResources(Me.lblSlika, "lblSlika")
        Me.lblSlika.ForeColor = System.Drawing.Color.Black
        Me.lblSlika.Name = "lblSlika"
        '
        'btnPostaviLogo
        '
        Me.btnPostaviLogo.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.btnPostaviLogo, "btnPostaviLogo")
        Me.btnPostaviLogo.Name = "btnPostaviLogo"
        Me.btnPostaviLogo.UseVisualStyleBackColor = True
        '
        'GroupBox15
        '
        Me.GroupBox15.Controls.Add(Me.GroupBox19)
        Me.GroupBox15.Controls.Add(Me.cboJezik)
        Me.GroupBox15.Controls.Add(Me.Label52)
        Me.GroupBox15.Controls.Add(Me.Label51)
        Me.GroupBox15.Controls.Add(Me.txtKucniBroj)
        Me.GroupBox15.Controls.Add(Me.Label50)
        Me.GroupBox15.Controls.Add(Me.txtMjesto)
        Me.GroupBox15.Controls.Add(Me.txtNadleznaPU)
        Me.GroupBox15.Controls.Add(Me.Label49)
        Me.GroupBox15.Controls.Add(Me.txtEmail)
        Me.GroupBox15.Controls.Add(Me.Label47)
        Me.GroupBox15.Controls.Add(Me.txtEori)
        Me.GroupBox15.Controls.Add(Me.Label46)
        Me.GroupBox15.Controls.Add(Me.txtSwift3)
        Me.GroupBox15.Controls.Add(Me.Label43)
        Me.GroupBox15.Controls.Add(Me.txtIBAN3)
        Me.GroupBox15.Controls.Add(Me.Label44)
        Me.GroupBox15.Controls.Add(Me.txtSwift2)
        Me.GroupBox15.Controls.Add(Me.Label27)
        Me.GroupBox15.Controls.Add(Me.txtIBAN2)
        Me.GroupBox15.Controls.Add(Me.Label42)
        Me.GroupBox15.Controls.Add(Me.txtSwift)
        Me.GroupBox15.Controls.Add(Me.Label35)
        Me.GroupBox15.Controls.Add(Me.txtIBAN)
        Me.GroupBox15.Controls.Add(Me.Label32)
        Me.GroupBox15.Controls.Add(Me.cboDrzava)
        Me.GroupBox15.Controls.Add(Me.Label29)
        Me.GroupBox15.Controls.Add(Me.txtOIB)
        Me.GroupBox15.Controls.Add(Me.Label19)
        Me.GroupBox15.Controls.Add(Me.Label20)
        Me.GroupBox15.Controls.Add(Me.txtMB)
        Me.GroupBox15.Controls.Add(Me.Label21)
        Me.GroupBox15.Controls.Add(Me.Label22)
        Me.GroupBox15.Controls.Add(Me.txtNaziv)
        Me.GroupBox15.Controls.Add(Me.txtAdresa)
        Me.GroupBox15.Controls.Add(Me.txtZiroRn)
        Me.GroupBox15.Controls.Add(Me.Label23)
        Me.GroupBox15.Controls.Add(Me.txtFax)
        Me.GroupBox15.Controls.Add(Me.Label24)
        Me.GroupBox15.Controls.Add(Me.txtTel2)
        Me.GroupBox15.Controls.Add(Me.Label25)
        Me.GroupBox15.Controls.Add(Me.txtTel1)
        Me.GroupBox15.Controls.Add(Me.Label26)
        resources.ApplyResources(Me.GroupBox15, "GroupBox15")
        Me.GroupBox15.Name = "GroupBox15"
        Me.GroupBox15.TabStop = False
        '
        'GroupBox19
        '
        Me.GroupBox19.Controls.Add(Me.txtSRVCommPwd)
        Me.GroupBox19.Controls.Add(Me.txtSRVCommUsr)
        Me.GroupBox19.Controls.Add(Me.Label56)
        Me.GroupBox19.Controls.Add(Me.Label55)
        Me.GroupBox19.Controls.Add(Me.txtSRVCommEndp)
        Me.GroupBox19.Controls.Add(Me.Label54)
        resources.ApplyResources(Me.GroupBox19, "GroupBox19")
        Me.GroupBox19.Name = "GroupBox19"
        Me.GroupBox19.TabStop = False
        '
        'txtSRVCommPwd
        '
        resources.ApplyResources(Me.txtSRVCommPwd, "txtSRVCommPwd")
        Me.txtSRVCommPwd.Name = "txtSRVCommPwd"
        '
        'txtSRVCommUsr
        '
        resources.ApplyResources(Me.txtSRVCommUsr, "txtSRVCommUsr")
        Me.txtSRVCommUsr.Name = "txtSRVCommUsr"
        '
        'Label56
        '
        resources.ApplyResources(Me.Label56, "Label56")
        Me.Label56.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label56.Name = "Label56"
        '
        'Label55
        '
        resources.ApplyResources(Me.Label55, "Label55")
        Me.Label55.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label55.Name = "Label55"
        '
        'txtSRVCommEndp
        '
        resources.ApplyResources(Me.txtSRVCommEndp, "txtSRVCommEndp")
        Me.txtSRVCommEndp.Name = "txtSRVCommEndp"
        '
        'Label54
        '
        resources.ApplyResources(Me.Label54, "Label54")
        Me.Label54.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label54.Name = "Label54"
        '
        'cboJezik
        '
        Me.cboJezik.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboJezik.FormattingEnabled = True
        resources.ApplyResources(Me.cboJezik, "cboJezik")
        Me.cboJezik.Name = "cboJezik"
        '
        'Label52
        '
        resources.ApplyResources(Me.Label52, "Label52")
        Me.Label52.Name = "Label52"
        '
        'Label51
        '
        resources.ApplyResources(Me.Label51, "Label51")
        Me.Label51.Name = "Label51"
        '
        'txtKucniBroj
        '
        resources.ApplyResources(Me.txtKucniBroj, "txtKucniBroj")
        Me.txtKucniBroj.Name = "txtKucniBroj"
        '
        'Label50
        '
        resources.ApplyResources(Me.Label50, "Label50")
        Me.Label50.Name = "Label50"
        '
        'txtMjesto
        '
        resources.ApplyResources(Me.txtMjesto, "txtMjesto")
        Me.txtMjesto.Name = "txtMjesto"
        '
        'txtNadleznaPU
        '
        resources.ApplyResources(Me.txtNadleznaPU, "txtNadleznaPU")
        Me.txtNadleznaPU.Name = "txtNadleznaPU"
        '
        'Label49
        '
        resources.ApplyResources(Me.Label49, "Label49")
        Me.Label49.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label49.Name = "Label49"
        '
        'txtEmail
        '
        resources.ApplyResources(Me.txtEmail, "txtEmail")
        Me.txtEmail.Name = "txtEmail"
        '
        'Label47
        '
        resources.ApplyResources(Me.Label47, "Label47")
        Me.Label47.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label47.Name = "Label47"
        '
        'txtEori
        '
        resources.ApplyResources(Me.txtEori, "txtEori")
        Me.txtEori.Name = "txtEori"
        '
        'Label46
        '
        resources.ApplyResources(Me.Label46, "Label46")
        Me.Label46.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label46.Name = "Label46"
        '
        'txtSwift3
        '
        resources.ApplyResources(Me.txtSwift3, "txtSwift3")
        Me.txtSwift3.Name = "txtSwift3"
        '
        'Label43
        '
        resources.ApplyResources(Me.Label43, "Label43")
        Me.Label43.Name = "Label43"
        '
        'txtIBAN3
        '
        resources.ApplyResources(Me.txtIBAN3, "txtIBAN3")
        Me.txtIBAN3.Name = "txtIBAN3"
        '
        'Label44
        '
        resources.ApplyResources(Me.Label44, "Label44")
        Me.Label44.Name = "Label44"
        '
        'txtSwift2
        '
        resources.ApplyResources(Me.txtSwift2, "txtSwift2")
        Me.txtSwift2.Name = "txtSwift2"
        '
        'Label27
        '
        resources.ApplyResources(Me.Label27, "Label27")
        Me.Label27.Name = "Label27"
        '
        'txtIBAN2
        '
        resources.ApplyResources(Me.txtIBAN2, "txtIBAN2")
        Me.txtIBAN2.Name = "txtIBAN2"
        '
        'Label42
        '
        resources.ApplyResources(Me.Label42, "Label42")
        Me.Label42.Name = "Label42"
        '
        'txtSwift
        '
        resources.ApplyResources(Me.txtSwift, "txtSwift")
        Me.txtSwift.Name = "txtSwift"
        '
        'Label35
        '
        resources.ApplyResources(Me.Label35, "Label35")
        Me.Label35.Name = "Label35"
        '
        'txtIBAN
        '
        resources.ApplyResources(Me.txtIBAN, "txtIBAN")
        Me.txtIBAN.Name = "txtIBAN"
        '
        'Label32
        '
        resources.ApplyResources(Me.Label32, "Label32")
        Me.Label32.Name = "Label32"
        '
        'cboDrzava
        '
        Me.cboDrzava.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboDrzava.FormattingEnabled = True
        resources.ApplyResources(Me.cboDrzava, "cboDrzava")
        Me.cboDrzava.Name = "cboDrzava"
        '
        'Label29
        '
        resources.ApplyResources(Me.Label29, "Label29")
        Me.Label29.Name = "Label29"
        '
        'txtOIB
        '
        resources.ApplyResources(Me.txtOIB, "txtOIB")
        Me.txtOIB.Name = "txtOIB"
        '
        'Label19
        '
        resources.ApplyResources(Me.Label19, "Label19")
        Me.Label19.Name = "Label19"
        '
        'Label20
        '
        resources.ApplyResources(Me.Label20, "Label20")
        Me.Label20.Name = "Label20"
        '
        'txtMB
        '
        resources.ApplyResources(Me.txtMB, "txtMB")
        Me.txtMB.Name = "txtMB"
        '
        'Label21
        '
        resources.ApplyResources(Me.Label21, "Label21")
        Me.Label21.Name = "Label21"
        '
        'Label22
        '
        resources.ApplyResources(Me.Label22, "Label22")
        Me.Label22.Name = "Label22"
        '
        'txtNaziv
        '
        resources.ApplyResources(Me.txtNaziv, "txtNaziv")
        Me.txtNaziv.Name = "txtNaziv"
        '
        'txtAdresa
        '
        resources.ApplyResources(Me.txtAdresa, "txtAdresa")
        Me.txtAdresa.Name = "txtAdresa"
        '
        'txtZiroRn
        '
        resources.ApplyResources(Me.txtZiroRn, "txtZiroRn")
        Me.txtZiroRn.Name = "txtZiroRn"
        '
        'Label23
        '
        resources.ApplyResources(Me.Label23, "Label23")
        Me.Label23.Name = "Label23"
        '
        'txtFax
        '
        resources.ApplyResources(Me.txtFax, "txtFax")
        Me.txtFax.Name = "txtFax"
        '
        'Label24
        '
        resources.ApplyResources(Me.Label24, "Label24")
        Me.Label24.Name = "Label24"
        '
        'txtTel2
        '
        resources.ApplyResources(Me.txtTel2, "txtTel2")
        Me.txtTel2.Name = "txtTel2"
        '
        'Label25
        '
        resources.ApplyResources(Me.Label25, "Label25")
        Me.Label25.Name = "Label25"
        '
        'txtTel1
        '
        resources.ApplyResources(Me.txtTel1, "txtTel1")
        Me.txtTel1.Name = "txtTel1"
        '
        'Label26
        '
        resources.ApplyResources(Me.Label26, "Label26")
        Me.Label26.Name = "Label26"
        '
        'GroupBox16
        '
        Me.GroupBox16.Controls.Add(Me.rbPDV_R2)
        Me.GroupBox16.Controls.Add(Me.rbPDV_R1)
        resources.ApplyResources(Me.GroupBox16, "GroupBox16")
        Me.GroupBox16.Name = "GroupBox16"
        Me.GroupBox16.TabStop = False
        '
        'rbPDV_R2
        '
        resources.ApplyResources(Me.rbPDV_R2, "rbPDV_R2")
        Me.rbPDV_R2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.rbPDV_R2.Name = "rbPDV_R2"
        Me.rbPDV_R2.TabStop = True
        Me.rbPDV_R2.UseVisualStyleBackColor = True
        '
        'rbPDV_R1
        '
        resources.ApplyResources(Me.rbPDV_R1, "rbPDV_R1")
        Me.rbPDV_R1.Checked = True
        Me.rbPDV_R1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.rbPDV_R1.Name = "rbPDV_R1"
        Me.rbPDV_R1.TabStop = True
        Me.rbPDV_R1.UseVisualStyleBackColor = True
        '
        'TabPage9
        '
        Me.TabPage9.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TabPage9.Controls.Add(Me.GroupBox18)
        Me.TabPage9.Controls.Add(Me.GroupBox13)
        Me.TabPage9.Controls.Add(Me.GroupBox11)
        Me.TabPage9.Controls.Add(Me.GroupBox8)
        Me.TabPage9.Controls.Add(Me.GroupBox3)
        Me.TabPage9.Controls.Add(Me.GroupBox17)
        resources.ApplyResources(Me.TabPage9, "TabPage9")
        Me.TabPage9.Name = "TabPage9"
        '
        'GroupBox18
        '
        Me.GroupBox18.Controls.Add(Me.Label48)
        Me.GroupBox18.Controls.Add(Me.nudSMTPServerPort)
        resources.ApplyResources(Me.GroupBox18, "GroupBox18")
        Me.GroupBox18.Name = "GroupBox18"
        Me.GroupBox18.TabStop = False
        '
        'Label48
        '
        resources.ApplyResources(Me.Label48, "Label48")
        Me.Label48.Name = "Label48"
        '
        'nudSMTPServerPort
        '
        resources.ApplyResources(Me.nudSMTPServerPort, "nudSMTPServerPort")
        Me.nudSMTPServerPort.Maximum = New Decimal(New Integer() {9999, 0, 0, 0})
        Me.nudSMTPServerPort.Name = "nudSMTPServerPort"
        Me.nudSMTPServerPort.Value = New Decimal(New Integer() {587, 0, 0, 0})
        '
        'GroupBox13
        '
        Me.GroupBox13.Controls.Add(Me.cboPrinteri2)
        Me.GroupBox13.Controls.Add(Me.lblPOSPrinter2)
        Me.GroupBox13.Controls.Add(Me.rbWin)
        Me.GroupBox13.Controls.Add(Me.rbRaw)
        Me.GroupBox13.Controls.Add(Me.cboPrinteri)
        Me.GroupBox13.Controls.Add(Me.lblPOSPrinter)
        resources.ApplyResources(Me.GroupBox13, "GroupBox13")
        Me.GroupBox13.Name = "GroupBox13"
        Me.GroupBox13.TabStop = False
        '
        'cboPrinteri2
        '
        Me.cboPrinteri2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cboPrinteri2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPrinteri2.FormattingEnabled = True
        resources.ApplyResources(Me.cboPrinteri2, "cboPrinteri2")
        Me.cboPrinteri2.Name = "cboPrinteri2"
        '
        'lblPOSPrinter2
        '
        resources.ApplyResources(Me.lblPOSPrinter2, "lblPOSPrinter2")
        Me.lblPOSPrinter2.ForeColor = System.Drawing.Color.Black
        Me.lblPOSPrinter2.Name = "lblPOSPrinter2"
        '
        'rbWin
        '
        resources.ApplyResources(Me.rbWin, "rbWin")
        Me.rbWin.Checked = True
        Me.rbWin.Cursor = System.Windows.Forms.Cursors.Hand
        Me.rbWin.Name = "rbWin"
        Me.rbWin.TabStop = True
        Me.rbWin.UseVisualStyleBackColor = True
        '
        'rbRaw
        '
        resources.ApplyResources(Me.rbRaw, "rbRaw")
        Me.rbRaw.Cursor = System.Windows.Forms.Cursors.Hand
        Me.rbRaw.Name = "rbRaw"
        Me.rbRaw.UseVisualStyleBackColor = True
        '
        'cboPrinteri
        '
        Me.cboPrinteri.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cboPrinteri.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPrinteri.FormattingEnabled = True
        resources.ApplyResources(Me.cboPrinteri, "cboPrinteri")
        Me.cboPrinteri.Name = "cboPrinteri"
        '
        'lblPOSPrinter
        '
        resources.ApplyResources(Me.lblPOSPrinter, "lblPOSPrinter")
        Me.lblPOSPrinter.ForeColor = System.Drawing.Color.Black
        Me.lblPOSPrinter.Name = "lblPOSPrinter"
        '
        'GroupBox11
        '
        Me.GroupBox11.Controls.Add(Me.rbStanjeSviArtikli)
        Me.GroupBox11.Controls.Add(Me.rbStanjePromet)
        resources.ApplyResources(Me.GroupBox11, "GroupBox11")
        Me.GroupBox11.Name = "GroupBox11"
        Me.GroupBox11.TabStop = False
        '
        'rbStanjeSviArtikli
        '
        resources.ApplyResources(Me.rbStanjeSviArtikli, "rbStanjeSviArtikli")
        Me.rbStanjeSviArtikli.Cursor = System.Windows.Forms.Cursors.Hand
        Me.rbStanjeSviArtikli.Name = "rbStanjeSviArtikli"
        Me.rbStanjeSviArtikli.TabStop = True
        Me.rbStanjeSviArtikli.UseVisualStyleBackColor = True
        '
        'rbStanjePromet
        '
        resources.ApplyResources(Me.rbStanjePromet, "rbStanjePromet")
        Me.rbStanjePromet.Cursor = System.Windows.Forms.Cursors.Hand
        Me.rbStanjePromet.Name = "rbStanjePromet"
        Me.rbStanjePromet.TabStop = True
        Me.rbStanjePromet.UseVisualStyleBackColor = True
        '
        'GroupBox8
        '
        Me.GroupBox8.Controls.Add(Me.cboRFIDTip)
        resources.ApplyResources(Me.GroupBox8, "GroupBox8")
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.TabStop = False
        '
        'cboRFIDTip
        '
        Me.cboRFIDTip.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboRFIDTip.FormattingEnabled = True
        Me.cboRFIDTip.Items.AddRange(New Object() {resources.GetString("cboRFIDTip.Items"), resources.GetString("cboRFIDTip.Items1"), resources.GetString("cboRFIDTip.Items2"), resources.GetString("cboRFIDTip.Items3"), resources.GetString("cboRFIDTip.Items4"), resources.GetString("cboRFIDTip.Items5")})
        resources.ApplyResources(Me.cboRFIDTip, "cboRFIDTip")
        Me.cboRFIDTip.Name = "cboRFIDTip"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.txtMSRSufix3)
        Me.GroupBox3.Controls.Add(Me.Label40)
        Me.GroupBox3.Controls.Add(Me.Label41)
        Me.GroupBox3.Controls.Add(Me.txtMSRPrefix3)
        Me.GroupBox3.Controls.Add(Me.txtMSRSufix2)
        Me.GroupBox3.Controls.Add(Me.Label38)
        Me.GroupBox3.Controls.Add(Me.Label39)
        Me.GroupBox3.Controls.Add(Me.txtMSRPrefix2)
        Me.GroupBox3.Controls.Add(Me.txtMSRSufix)
        Me.GroupBox3.Controls.Add(Me.Label37)
        Me.GroupBox3.Controls.Add(Me.Label36)
        Me.GroupBox3.Controls.Add(Me.txtMSRPrefix)
        resources.ApplyResources(Me.GroupBox3, "GroupBox3")
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.TabStop = False
        '
        'txtMSRSufix3
        '
        resources.ApplyResources(Me.txtMSRSufix3, "txtMSRSufix3")
        Me.txtMSRSufix3.Name = "txtMSRSufix3"
        '
        'Label40
        '
        resources.ApplyResources(Me.Label40, "Label40")
        Me.Label40.Name = "Label40"
        '
        'Label41
        '
        resources.ApplyResources(Me.Label41, "Label41")
        Me.Label41.Name = "Label41"
        '
        'txtMSRPrefix3
        '
        resources.ApplyResources(Me.txtMSRPrefix3, "txtMSRPrefix3")
        Me.txtMSRPrefix3.Name = "txtMSRPrefix3"
        '
        'txtMSRSufix2
        '
        resources.ApplyResources(Me.txtMSRSufix2, "txtMSRSufix2")
        Me.txtMSRSufix2.Name = "txtMSRSufix2"
        '
        'Label38
        '
        resources.ApplyResources(Me.Label38, "Label38")
        Me.Label38.Name = "Label38"
        '
        'Label39
        '
        resources.ApplyResources(Me.Label39, "Label39")
        Me.Label39.Name = "Label39"
        '
        'txtMSRPrefix2
        '
        resources.ApplyResources(Me.txtMSRPrefix2, "txtMSRPrefix2")
        Me.txtMSRPrefix2.Name = "txtMSRPrefix2"
        '
        'txtMSRSufix
        '
        resources.ApplyResources(Me.txtMSRSufix, "txtMSRSufix")
        Me.txtMSRSufix.Name = "txtMSRSufix"
        '
        'Label37
        '
        resources.ApplyResources(Me.Label37, "Label37")
        Me.Label37.Name = "Label37"
        '
        'Label36
        '
        resources.ApplyResources(Me.Label36, "Label36")
        Me.Label36.Name = "Label36"
        '
        'txtMSRPrefix
        '
        resources.ApplyResources(Me.txtMSRPrefix, "txtMSRPrefix")
        Me.txtMSRPrefix.Name = "txtMSRPrefix"
        '
        'GroupBox17
        '
        Me.GroupBox17.Controls.Add(Me.rbNC_Aritmeticka)
        Me.GroupBox17.Controls.Add(Me.rbNC_prosjek)
        resources.ApplyResources(Me.GroupBox17, "GroupBox17")
        Me.GroupBox17.Name = "GroupBox17"
        Me.GroupBox17.TabStop = False
        '
        'rbNC_Aritmeticka
        '
        resources.ApplyResources(Me.rbNC_Aritmeticka, "rbNC_Aritmeticka")
        Me.rbNC_Aritmeticka.Cursor = System.Windows.Forms.Cursors.Hand
        Me.rbNC_Aritmeticka.Name = "rbNC_Aritmeticka"
        Me.rbNC_Aritmeticka.TabStop = True
        Me.rbNC_Aritmeticka.UseVisualStyleBackColor = True
        '
        'rbNC_prosjek
        '
        resources.ApplyResources(Me.rbNC_prosjek, "rbNC_prosjek")
        Me.rbNC_prosjek.Cursor = System.Windows.Forms.Cursors.Hand
        Me.rbNC_prosjek.Name = "rbNC_prosjek"
        Me.rbNC_prosjek.TabStop = True
        Me.rbNC_prosjek.UseVisualStyleBackColor = True
        '
        'btnPrev2
        '
        resources.ApplyResources(Me.btnPrev2, "btnPrev2")
        Me.btnPrev2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnPrev2.Image = My.Resources.Resources.arrow_left_blue
        Me.btnPrev2.Name = "btnPrev2"
        Me.btnPrev2.TabStop = False
        Me.btnPrev2.UseVisualStyleBackColor = True
        '
        'btnSpremi
        '
        resources.ApplyResources(Me.btnSpremi, "btnSpremi")
        Me.btnSpremi.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnSpremi.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnSpremi.ForeColor = System.Drawing.Color.MidnightBlue
        Me.btnSpremi.Image = My.Resources.Resources.save_32x32
        Me.btnSpremi.Name = "btnSpremi"
        Me.btnSpremi.TabStop = False
        Me.btnSpremi.UseVisualStyleBackColor = True
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.InitialDirectory = "c:\"
        '
        'frmKonekcija2
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightSlateGray
        Me.ControlBox = False
        Me.Controls.Add(Me.TabControl1)
        Me.DoubleBuffered = True
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmKonekcija2"
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        CType(Me.dgvKonekcije, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudIDKonekcije, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage2.ResumeLayout(False)
        Me.gbOperateri.ResumeLayout(False)
        Me.gbOperateri.PerformLayout()
        CType(Me.nudKratkaSifra, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudIDOper, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbMT.ResumeLayout(False)
        Me.gbMT.PerformLayout()
        CType(Me.nudID, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage3.ResumeLayout(False)
        Me.TabControl2.ResumeLayout(False)
        Me.TabPage4.ResumeLayout(False)
        Me.GroupBox12.ResumeLayout(False)
        Me.GroupBox12.PerformLayout()
        Me.GroupBox9.ResumeLayout(False)
        Me.GroupBox9.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.TabPage5.ResumeLayout(False)
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.pnlVage.ResumeLayout(False)
        Me.pnlVage.PerformLayout()
        CType(Me.nudIDVage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvVage, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox7.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        CType(Me.dgFlagVagano, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage6.ResumeLayout(False)
        Me.TabControl3.ResumeLayout(False)
        Me.TabPage7.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.gbVerzijaDatalogic.ResumeLayout(False)
        Me.gbVerzijaDatalogic.PerformLayout()
        Me.gbPutanjaProgramazaRT.ResumeLayout(False)
        Me.gbPutanjaProgramazaRT.PerformLayout()
        Me.gbLokacijaRTDatUlaz.ResumeLayout(False)
        Me.gbLokacijaRTDatUlaz.PerformLayout()
        Me.gbLokacijaRTDatIzlaz.ResumeLayout(False)
        Me.gbLokacijaRTDatIzlaz.PerformLayout()
        Me.TabPage8.ResumeLayout(False)
        Me.GroupBox10.ResumeLayout(False)
        Me.GroupBox10.PerformLayout()
        Me.GroupBox14.ResumeLayout(False)
        Me.GroupBox14.PerformLayout()
        CType(Me.nudVisinaMemorandumaFooter, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudVisinaMemoranduma, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picLogo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox15.ResumeLayout(False)
        Me.GroupBox15.PerformLayout()
        Me.GroupBox19.ResumeLayout(False)
        Me.GroupBox19.PerformLayout()
        Me.GroupBox16.ResumeLayout(False)
        Me.GroupBox16.PerformLayout()
        Me.TabPage9.ResumeLayout(False)
        Me.GroupBox18.ResumeLayout(False)
        Me.GroupBox18.PerformLayout()
        CType(Me.nudSMTPServerPort, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox13.ResumeLayout(False)
        Me.GroupBox13.PerformLayout()
        Me.GroupBox11.ResumeLayout(False)
        Me.GroupBox11.PerformLayout()
        Me.GroupBox8.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox17.ResumeLayout(False)
        Me.GroupBox17.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
End Class
