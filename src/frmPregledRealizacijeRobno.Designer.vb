Partial Class frmPregledRealizacijeRobno
    Inherits DevExpress.XtraEditors.XtraForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPregledRealizacijeRobno))
        Dim DataGridViewCellStyle95 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle96 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle97 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle73 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle74 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle75 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle76 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle77 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle78 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle81 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle99 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle100 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle92 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle83 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle84 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle85 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle86 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle87 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle88 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle89 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle91 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle93 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle94 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle101 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle102 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle103 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle104 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle105 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle106 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle107 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle108 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle90 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle109 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle110 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle111 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle112 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle113 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle114 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle115 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle116 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.cboPDV = New System.Windows.Forms.ComboBox
        Me.lblPDV = New System.Windows.Forms.Label
        Me.rbNezakljuceni = New System.Windows.Forms.RadioButton
        Me.rbZakljuceni = New System.Windows.Forms.RadioButton
        Me.chkSviArtikli = New System.Windows.Forms.CheckBox
        Me.cboIdentifikatori = New System.Windows.Forms.ComboBox
        Me.Label14 = New System.Windows.Forms.Label
        Me.cboOdjeli = New System.Windows.Forms.ComboBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.nudIDArtikla = New System.Windows.Forms.NumericUpDown
        Me.lblNazivArtikla = New System.Windows.Forms.Label
        Me.txtEAN = New System.Windows.Forms.TextBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.gbRepka = New System.Windows.Forms.GroupBox
        Me.rbBezRep = New System.Windows.Forms.RadioButton
        Me.rbSaRep = New System.Windows.Forms.RadioButton
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.chkPDV2 = New System.Windows.Forms.CheckBox
        Me.rbSasProizvodni = New System.Windows.Forms.RadioButton
        Me.rbSastojci = New System.Windows.Forms.RadioButton
        Me.rbTrgoArtikli = New System.Windows.Forms.RadioButton
        Me.chkAmbSTAKLO = New System.Windows.Forms.CheckBox
        Me.chkAmbALFE = New System.Windows.Forms.CheckBox
        Me.chkAmbPET = New System.Windows.Forms.CheckBox
        Me.chkTrgovacki = New System.Windows.Forms.CheckBox
        Me.chkTrosak = New System.Windows.Forms.CheckBox
        Me.chkMenu = New System.Windows.Forms.CheckBox
        Me.chkProizvodni = New System.Windows.Forms.CheckBox
        Me.chkUsluga = New System.Windows.Forms.CheckBox
        Me.chkProdajni = New System.Windows.Forms.CheckBox
        Me.cboOperater = New System.Windows.Forms.ComboBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.gbDatum = New System.Windows.Forms.GroupBox
        Me.dtpDatumOd = New System.Windows.Forms.DateTimePicker
        Me.Label3 = New System.Windows.Forms.Label
        Me.dtpDatumDo = New System.Windows.Forms.DateTimePicker
        Me.Label4 = New System.Windows.Forms.Label
        Me.cboKasa = New System.Windows.Forms.ComboBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.cboMT = New System.Windows.Forms.ComboBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.btnExcel = New DevExpress.XtraEditors.SimpleButton
        Me.lblUkPopust = New System.Windows.Forms.Label
        Me.lblUkKolicina = New System.Windows.Forms.Label
        Me.lblUkMPV = New System.Windows.Forms.Label
        Me.lblUkNV = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.lblBrivovikNaziv = New System.Windows.Forms.Label
        Me.btnIspisSvihRacuna = New System.Windows.Forms.Button
        Me.lblIdentNaziv = New System.Windows.Forms.Label
        Me.lblOdjelNaziv = New System.Windows.Forms.Label
        Me.lblOperNaziv = New System.Windows.Forms.Label
        Me.lblMTNaziv = New System.Windows.Forms.Label
        Me.lblFilter = New System.Windows.Forms.Label
        Me.lblVrsta = New System.Windows.Forms.Label
        Me.btnPrikazi = New System.Windows.Forms.Button
        Me.btnIspis = New System.Windows.Forms.Button
        Me.btnOdustani = New System.Windows.Forms.Button
        Me.nudUkupno = New System.Windows.Forms.NumericUpDown
        Me.Label6 = New System.Windows.Forms.Label
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.Tab1 = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.dgvPregledRobno = New System.Windows.Forms.DataGridView
        Me.NazivArtikla = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.NC = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.MPC = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Kolicina = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.ProsProdaja = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.ProsNabava = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.PopustUK = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Odjel = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.IDArtikla = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.PregledRobnoBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.RenveRiaDataSet = New Global.SmartOffice.RenveRiaDataSet
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.dgvVPR = New System.Windows.Forms.DataGridView
        Me.NazivArtikla1 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.NC1 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.MPC1 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Kolicina1 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.ProsProdaja1 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.ProsNabava1 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.PopustUK1 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Odjel1 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.IDArtikla1 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.TabPage3 = New System.Windows.Forms.TabPage
        Me.dgvOtpisi = New System.Windows.Forms.DataGridView
        Me.NazivArtikla2 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.NC2 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.MPC2 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Kolicina2 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.ProsProdaja2 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.ProsNabava2 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.PopustUK2 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Odjel2 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.IDArtikla2 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.TabPage4 = New System.Windows.Forms.TabPage
        Me.dgvOtpremnica = New System.Windows.Forms.DataGridView
        Me.NazivArtikla3 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.NC3 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.MPC3 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Kolicina3 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.ProsProdaja3 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.ProsNabava3 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.PopustUK3 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Odjel3 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.IDArtikla3 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.lblMT = New System.Windows.Forms.Label
        Me.lblPLU = New System.Windows.Forms.Label
        Me.lblOper = New System.Windows.Forms.Label
        Me.lblKasa = New System.Windows.Forms.Label
        Me.lblOdjel = New System.Windows.Forms.Label
        Me.lblIdent = New System.Windows.Forms.Label
        Me.GroupBox5 = New System.Windows.Forms.GroupBox
        Me.rbSortOdjel = New System.Windows.Forms.RadioButton
        Me.rbSortNaziv = New System.Windows.Forms.RadioButton
        Me.GroupBox6 = New System.Windows.Forms.GroupBox
        Me.chkPice = New System.Windows.Forms.CheckBox
        Me.chkHrana = New System.Windows.Forms.CheckBox
        Me.lblUkupnoVPR = New System.Windows.Forms.Label
        Me.nudUkupnoVPR = New System.Windows.Forms.NumericUpDown
        Me.chkRekPorezaPopusta = New System.Windows.Forms.CheckBox
        Me.lblOtpis = New System.Windows.Forms.Label
        Me.nudUkupnoOtpis = New System.Windows.Forms.NumericUpDown
        Me.lblUkupnoOtp = New System.Windows.Forms.Label
        Me.nudUkupnoOtp = New System.Windows.Forms.NumericUpDown
        Me.GroupBox1.SuspendLayout()
        CType(Me.nudIDArtikla, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbRepka.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.gbDatum.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        CType(Me.nudUkupno, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox4.SuspendLayout()
        Me.Tab1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        CType(Me.dgvPregledRobno, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PregledRobnoBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RenveRiaDataSet, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage2.SuspendLayout()
        CType(Me.dgvVPR, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage3.SuspendLayout()
        CType(Me.dgvOtpisi, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage4.SuspendLayout()
        CType(Me.dgvOtpremnica, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        CType(Me.nudUkupnoVPR, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudUkupnoOtpis, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudUkupnoOtp, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox1.Controls.Add(Me.cboPDV)
        Me.GroupBox1.Controls.Add(Me.lblPDV)
        Me.GroupBox1.Controls.Add(Me.rbNezakljuceni)
        Me.GroupBox1.Controls.Add(Me.rbZakljuceni)
        Me.GroupBox1.Controls.Add(Me.chkSviArtikli)
        Me.GroupBox1.Controls.Add(Me.cboIdentifikatori)
        Me.GroupBox1.Controls.Add(Me.Label14)
        Me.GroupBox1.Controls.Add(Me.cboOdjeli)
        Me.GroupBox1.Controls.Add(Me.Label13)
        Me.GroupBox1.Controls.Add(Me.nudIDArtikla)
        Me.GroupBox1.Controls.Add(Me.lblNazivArtikla)
        Me.GroupBox1.Controls.Add(Me.txtEAN)
        Me.GroupBox1.Controls.Add(Me.Label12)
        Me.GroupBox1.Controls.Add(Me.gbRepka)
        Me.GroupBox1.Controls.Add(Me.GroupBox2)
        Me.GroupBox1.Controls.Add(Me.cboOperater)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.gbDatum)
        Me.GroupBox1.Controls.Add(Me.cboKasa)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.cboMT)
        Me.GroupBox1.Controls.Add(Me.Label1)
        resources.ApplyResources(Me.GroupBox1, "GroupBox1")
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabStop = False
        '
        'cboPDV
        '
        Me.cboPDV.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cboPDV.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboPDV.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cboPDV.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cboPDV, "cboPDV")
        Me.cboPDV.FormattingEnabled = True
        Me.cboPDV.Name = "cboPDV"
        '
        'lblPDV
        '
        resources.ApplyResources(Me.lblPDV, "lblPDV")
        Me.lblPDV.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblPDV.Name = "lblPDV"
        '
        'rbNezakljuceni
        '
        resources.ApplyResources(Me.rbNezakljuceni, "rbNezakljuceni")
        Me.rbNezakljuceni.Cursor = System.Windows.Forms.Cursors.Hand
        Me.rbNezakljuceni.ForeColor = System.Drawing.SystemColors.ControlText
        Me.rbNezakljuceni.Name = "rbNezakljuceni"
        Me.rbNezakljuceni.UseVisualStyleBackColor = True
        '
        'rbZakljuceni
        '
        resources.ApplyResources(Me.rbZakljuceni, "rbZakljuceni")
        Me.rbZakljuceni.Checked = True
        Me.rbZakljuceni.Cursor = System.Windows.Forms.Cursors.Hand
        Me.rbZakljuceni.ForeColor = System.Drawing.SystemColors.ControlText
        Me.rbZakljuceni.Name = "rbZakljuceni"
        Me.rbZakljuceni.TabStop = True
        Me.rbZakljuceni.UseVisualStyleBackColor = True
        '
        'chkSviArtikli
        '
        resources.ApplyResources(Me.chkSviArtikli, "chkSviArtikli")
        Me.chkSviArtikli.Cursor = System.Windows.Forms.Cursors.Hand
        Me.chkSviArtikli.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkSviArtikli.Name = "chkSviArtikli"
        Me.chkSviArtikli.UseVisualStyleBackColor = True
        '
        'cboIdentifikatori
        '
        Me.cboIdentifikatori.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cboIdentifikatori.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboIdentifikatori.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cboIdentifikatori.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cboIdentifikatori, "cboIdentifikatori")
        Me.cboIdentifikatori.FormattingEnabled = True
        Me.cboIdentifikatori.Name = "cboIdentifikatori"
        '
        'Label14
        '
        resources.ApplyResources(Me.Label14, "Label14")
        Me.Label14.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label14.Name = "Label14"
        '
        'cboOdjeli
        '
        Me.cboOdjeli.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cboOdjeli.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboOdjeli.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cboOdjeli.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cboOdjeli, "cboOdjeli")
        Me.cboOdjeli.FormattingEnabled = True
        Me.cboOdjeli.Name = "cboOdjeli"
        '
        'Label13
        '
        resources.ApplyResources(Me.Label13, "Label13")
        Me.Label13.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label13.Name = "Label13"
        '
        'nudIDArtikla
        '
        resources.ApplyResources(Me.nudIDArtikla, "nudIDArtikla")
        Me.nudIDArtikla.Maximum = New Decimal(New Integer() {1569325055, 23283064, 0, 0})
        Me.nudIDArtikla.Name = "nudIDArtikla"
        Me.nudIDArtikla.TabStop = False
        '
        'lblNazivArtikla
        '
        Me.lblNazivArtikla.BackColor = System.Drawing.Color.LightSteelBlue
        Me.lblNazivArtikla.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.lblNazivArtikla, "lblNazivArtikla")
        Me.lblNazivArtikla.ForeColor = System.Drawing.Color.MidnightBlue
        Me.lblNazivArtikla.Name = "lblNazivArtikla"
        '
        'txtEAN
        '
        resources.ApplyResources(Me.txtEAN, "txtEAN")
        Me.txtEAN.Name = "txtEAN"
        '
        'Label12
        '
        resources.ApplyResources(Me.Label12, "Label12")
        Me.Label12.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label12.Name = "Label12"
        '
        'gbRepka
        '
        Me.gbRepka.Controls.Add(Me.rbBezRep)
        Me.gbRepka.Controls.Add(Me.rbSaRep)
        Me.gbRepka.ForeColor = System.Drawing.SystemColors.ControlText
        resources.ApplyResources(Me.gbRepka, "gbRepka")
        Me.gbRepka.Name = "gbRepka"
        Me.gbRepka.TabStop = False
        '
        'rbBezRep
        '
        resources.ApplyResources(Me.rbBezRep, "rbBezRep")
        Me.rbBezRep.Cursor = System.Windows.Forms.Cursors.Hand
        Me.rbBezRep.ForeColor = System.Drawing.SystemColors.ControlText
        Me.rbBezRep.Name = "rbBezRep"
        Me.rbBezRep.UseVisualStyleBackColor = True
        '
        'rbSaRep
        '
        resources.ApplyResources(Me.rbSaRep, "rbSaRep")
        Me.rbSaRep.Checked = True
        Me.rbSaRep.Cursor = System.Windows.Forms.Cursors.Hand
        Me.rbSaRep.ForeColor = System.Drawing.SystemColors.ControlText
        Me.rbSaRep.Name = "rbSaRep"
        Me.rbSaRep.TabStop = True
        Me.rbSaRep.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.chkPDV2)
        Me.GroupBox2.Controls.Add(Me.rbSasProizvodni)
        Me.GroupBox2.Controls.Add(Me.rbSastojci)
        Me.GroupBox2.Controls.Add(Me.rbTrgoArtikli)
        Me.GroupBox2.Controls.Add(Me.chkAmbSTAKLO)
        Me.GroupBox2.Controls.Add(Me.chkAmbALFE)
        Me.GroupBox2.Controls.Add(Me.chkAmbPET)
        Me.GroupBox2.Controls.Add(Me.chkTrgovacki)
        Me.GroupBox2.Controls.Add(Me.chkTrosak)
        Me.GroupBox2.Controls.Add(Me.chkMenu)
        Me.GroupBox2.Controls.Add(Me.chkProizvodni)
        Me.GroupBox2.Controls.Add(Me.chkUsluga)
        Me.GroupBox2.Controls.Add(Me.chkProdajni)
        Me.GroupBox2.ForeColor = System.Drawing.Color.White
        resources.ApplyResources(Me.GroupBox2, "GroupBox2")
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.TabStop = False
        '
        'chkPDV2
        '
        resources.ApplyResources(Me.chkPDV2, "chkPDV2")
        Me.chkPDV2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.chkPDV2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkPDV2.Name = "chkPDV2"
        Me.chkPDV2.UseVisualStyleBackColor = True
        '
        'rbSasProizvodni
        '
        resources.ApplyResources(Me.rbSasProizvodni, "rbSasProizvodni")
        Me.rbSasProizvodni.Cursor = System.Windows.Forms.Cursors.Hand
        Me.rbSasProizvodni.ForeColor = System.Drawing.SystemColors.ControlText
        Me.rbSasProizvodni.Name = "rbSasProizvodni"
        Me.rbSasProizvodni.UseVisualStyleBackColor = True
        '
        'rbSastojci
        '
        resources.ApplyResources(Me.rbSastojci, "rbSastojci")
        Me.rbSastojci.Cursor = System.Windows.Forms.Cursors.Hand
        Me.rbSastojci.ForeColor = System.Drawing.SystemColors.ControlText
        Me.rbSastojci.Name = "rbSastojci"
        Me.rbSastojci.UseVisualStyleBackColor = True
        '
        'rbTrgoArtikli
        '
        resources.ApplyResources(Me.rbTrgoArtikli, "rbTrgoArtikli")
        Me.rbTrgoArtikli.Checked = True
        Me.rbTrgoArtikli.Cursor = System.Windows.Forms.Cursors.Hand
        Me.rbTrgoArtikli.ForeColor = System.Drawing.SystemColors.ControlText
        Me.rbTrgoArtikli.Name = "rbTrgoArtikli"
        Me.rbTrgoArtikli.TabStop = True
        Me.rbTrgoArtikli.UseVisualStyleBackColor = True
        '
        'chkAmbSTAKLO
        '
        resources.ApplyResources(Me.chkAmbSTAKLO, "chkAmbSTAKLO")
        Me.chkAmbSTAKLO.Cursor = System.Windows.Forms.Cursors.Hand
        Me.chkAmbSTAKLO.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkAmbSTAKLO.Name = "chkAmbSTAKLO"
        Me.chkAmbSTAKLO.UseVisualStyleBackColor = True
        '
        'chkAmbALFE
        '
        resources.ApplyResources(Me.chkAmbALFE, "chkAmbALFE")
        Me.chkAmbALFE.Cursor = System.Windows.Forms.Cursors.Hand
        Me.chkAmbALFE.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkAmbALFE.Name = "chkAmbALFE"
        Me.chkAmbALFE.UseVisualStyleBackColor = True
        '
        'chkAmbPET
        '
        resources.ApplyResources(Me.chkAmbPET, "chkAmbPET")
        Me.chkAmbPET.Cursor = System.Windows.Forms.Cursors.Hand
        Me.chkAmbPET.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkAmbPET.Name = "chkAmbPET"
        Me.chkAmbPET.UseVisualStyleBackColor = True
        '
        'chkTrgovacki
        '
        resources.ApplyResources(Me.chkTrgovacki, "chkTrgovacki")
        Me.chkTrgovacki.Cursor = System.Windows.Forms.Cursors.Hand
        Me.chkTrgovacki.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkTrgovacki.Name = "chkTrgovacki"
        Me.chkTrgovacki.UseVisualStyleBackColor = True
        '
        'chkTrosak
        '
        resources.ApplyResources(Me.chkTrosak, "chkTrosak")
        Me.chkTrosak.Cursor = System.Windows.Forms.Cursors.Hand
        Me.chkTrosak.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkTrosak.Name = "chkTrosak"
        Me.chkTrosak.UseVisualStyleBackColor = True
        '
        'chkMenu
        '
        resources.ApplyResources(Me.chkMenu, "chkMenu")
        Me.chkMenu.Cursor = System.Windows.Forms.Cursors.Hand
        Me.chkMenu.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkMenu.Name = "chkMenu"
        Me.chkMenu.UseVisualStyleBackColor = True
        '
        'chkProizvodni
        '
        resources.ApplyResources(Me.chkProizvodni, "chkProizvodni")
        Me.chkProizvodni.Cursor = System.Windows.Forms.Cursors.Hand
        Me.chkProizvodni.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkProizvodni.Name = "chkProizvodni"
        Me.chkProizvodni.UseVisualStyleBackColor = True
        '
        'chkUsluga
        '
        resources.ApplyResources(Me.chkUsluga, "chkUsluga")
        Me.chkUsluga.Cursor = System.Windows.Forms.Cursors.Hand
        Me.chkUsluga.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkUsluga.Name = "chkUsluga"
        Me.chkUsluga.UseVisualStyleBackColor = True
        '
        'chkProdajni
        '
        resources.ApplyResources(Me.chkProdajni, "chkProdajni")
        Me.chkProdajni.Cursor = System.Windows.Forms.Cursors.Hand
        Me.chkProdajni.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkProdajni.Name = "chkProdajni"
        Me.chkProdajni.UseVisualStyleBackColor = True
        '
        'cboOperater
        '
        Me.cboOperater.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cboOperater.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboOperater.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cboOperater.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cboOperater, "cboOperater")
        Me.cboOperater.FormattingEnabled = True
        Me.cboOperater.Name = "cboOperater"
        '
        'Label5
        '
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Name = "Label5"
        '
        'gbDatum
        '
        Me.gbDatum.Controls.Add(Me.dtpDatumOd)
        Me.gbDatum.Controls.Add(Me.Label3)
        Me.gbDatum.Controls.Add(Me.dtpDatumDo)
        Me.gbDatum.Controls.Add(Me.Label4)
        Me.gbDatum.ForeColor = System.Drawing.SystemColors.ControlText
        resources.ApplyResources(Me.gbDatum, "gbDatum")
        Me.gbDatum.Name = "gbDatum"
        Me.gbDatum.TabStop = False
        '
        'dtpDatumOd
        '
        Me.dtpDatumOd.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.dtpDatumOd, "dtpDatumOd")
        Me.dtpDatumOd.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpDatumOd.Name = "dtpDatumOd"
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Name = "Label3"
        '
        'dtpDatumDo
        '
        Me.dtpDatumDo.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.dtpDatumDo, "dtpDatumDo")
        Me.dtpDatumDo.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpDatumDo.Name = "dtpDatumDo"
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Name = "Label4"
        '
        'cboKasa
        '
        Me.cboKasa.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cboKasa.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboKasa.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cboKasa.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cboKasa, "cboKasa")
        Me.cboKasa.FormattingEnabled = True
        Me.cboKasa.Name = "cboKasa"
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
        Me.GroupBox3.Controls.Add(Me.btnExcel)
        Me.GroupBox3.Controls.Add(Me.lblUkPopust)
        Me.GroupBox3.Controls.Add(Me.lblUkKolicina)
        Me.GroupBox3.Controls.Add(Me.lblUkMPV)
        Me.GroupBox3.Controls.Add(Me.lblUkNV)
        Me.GroupBox3.Controls.Add(Me.Label8)
        Me.GroupBox3.Controls.Add(Me.lblBrivovikNaziv)
        Me.GroupBox3.Controls.Add(Me.btnIspisSvihRacuna)
        Me.GroupBox3.Controls.Add(Me.lblIdentNaziv)
        Me.GroupBox3.Controls.Add(Me.lblOdjelNaziv)
        Me.GroupBox3.Controls.Add(Me.lblOperNaziv)
        Me.GroupBox3.Controls.Add(Me.lblMTNaziv)
        Me.GroupBox3.Controls.Add(Me.lblFilter)
        Me.GroupBox3.Controls.Add(Me.lblVrsta)
        Me.GroupBox3.Controls.Add(Me.btnPrikazi)
        Me.GroupBox3.Controls.Add(Me.btnIspis)
        Me.GroupBox3.Controls.Add(Me.btnOdustani)
        resources.ApplyResources(Me.GroupBox3, "GroupBox3")
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.TabStop = False
        '
        'btnExcel
        '
        Me.btnExcel.Image = My.Resources.Resources.Excel_icon
        Me.btnExcel.ImageLocation = DevExpress.XtraEditors.ImageLocation.MiddleLeft
        resources.ApplyResources(Me.btnExcel, "btnExcel")
        Me.btnExcel.Name = "btnExcel"
        '
        'lblUkPopust
        '
        Me.lblUkPopust.ForeColor = System.Drawing.Color.White
        resources.ApplyResources(Me.lblUkPopust, "lblUkPopust")
        Me.lblUkPopust.Name = "lblUkPopust"
        '
        'lblUkKolicina
        '
        Me.lblUkKolicina.ForeColor = System.Drawing.SystemColors.ControlText
        resources.ApplyResources(Me.lblUkKolicina, "lblUkKolicina")
        Me.lblUkKolicina.Name = "lblUkKolicina"
        '
        'lblUkMPV
        '
        Me.lblUkMPV.ForeColor = System.Drawing.SystemColors.ControlText
        resources.ApplyResources(Me.lblUkMPV, "lblUkMPV")
        Me.lblUkMPV.Name = "lblUkMPV"
        '
        'lblUkNV
        '
        Me.lblUkNV.ForeColor = System.Drawing.SystemColors.ControlText
        resources.ApplyResources(Me.lblUkNV, "lblUkNV")
        Me.lblUkNV.Name = "lblUkNV"
        '
        'Label8
        '
        resources.ApplyResources(Me.Label8, "Label8")
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Name = "Label8"
        '
        'lblBrivovikNaziv
        '
        resources.ApplyResources(Me.lblBrivovikNaziv, "lblBrivovikNaziv")
        Me.lblBrivovikNaziv.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblBrivovikNaziv.Name = "lblBrivovikNaziv"
        '
        'btnIspisSvihRacuna
        '
        Me.btnIspisSvihRacuna.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnIspisSvihRacuna.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnIspisSvihRacuna.ForeColor = System.Drawing.Color.MidnightBlue
        Me.btnIspisSvihRacuna.Image = My.Resources.Resources._print
        resources.ApplyResources(Me.btnIspisSvihRacuna, "btnIspisSvihRacuna")
        Me.btnIspisSvihRacuna.Name = "btnIspisSvihRacuna"
        Me.btnIspisSvihRacuna.TabStop = False
        Me.btnIspisSvihRacuna.UseVisualStyleBackColor = True
        '
        'lblIdentNaziv
        '
        resources.ApplyResources(Me.lblIdentNaziv, "lblIdentNaziv")
        Me.lblIdentNaziv.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblIdentNaziv.Name = "lblIdentNaziv"
        '
        'lblOdjelNaziv
        '
        resources.ApplyResources(Me.lblOdjelNaziv, "lblOdjelNaziv")
        Me.lblOdjelNaziv.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblOdjelNaziv.Name = "lblOdjelNaziv"
        '
        'lblOperNaziv
        '
        resources.ApplyResources(Me.lblOperNaziv, "lblOperNaziv")
        Me.lblOperNaziv.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblOperNaziv.Name = "lblOperNaziv"
        '
        'lblMTNaziv
        '
        resources.ApplyResources(Me.lblMTNaziv, "lblMTNaziv")
        Me.lblMTNaziv.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblMTNaziv.Name = "lblMTNaziv"
        '
        'lblFilter
        '
        resources.ApplyResources(Me.lblFilter, "lblFilter")
        Me.lblFilter.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblFilter.Name = "lblFilter"
        '
        'lblVrsta
        '
        resources.ApplyResources(Me.lblVrsta, "lblVrsta")
        Me.lblVrsta.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblVrsta.Name = "lblVrsta"
        '
        'btnPrikazi
        '
        Me.btnPrikazi.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnPrikazi.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnPrikazi.ForeColor = System.Drawing.Color.MidnightBlue
        Me.btnPrikazi.Image = My.Resources.Resources.window_column_32x32
        resources.ApplyResources(Me.btnPrikazi, "btnPrikazi")
        Me.btnPrikazi.Name = "btnPrikazi"
        Me.btnPrikazi.UseVisualStyleBackColor = True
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
        'nudUkupno
        '
        Me.nudUkupno.DecimalPlaces = 2
        resources.ApplyResources(Me.nudUkupno, "nudUkupno")
        Me.nudUkupno.ForeColor = System.Drawing.Color.MidnightBlue
        Me.nudUkupno.Maximum = New Decimal(New Integer() {1569325055, 23283064, 0, 0})
        Me.nudUkupno.Minimum = New Decimal(New Integer() {1569325055, 23283064, 0, -2147483648})
        Me.nudUkupno.Name = "nudUkupno"
        Me.nudUkupno.TabStop = False
        '
        'Label6
        '
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Name = "Label6"
        '
        'GroupBox4
        '
        Me.GroupBox4.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox4.Controls.Add(Me.Tab1)
        resources.ApplyResources(Me.GroupBox4, "GroupBox4")
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.TabStop = False
        '
        'Tab1
        '
        resources.ApplyResources(Me.Tab1, "Tab1")
        Me.Tab1.Controls.Add(Me.TabPage1)
        Me.Tab1.Controls.Add(Me.TabPage2)
        Me.Tab1.Controls.Add(Me.TabPage3)
        Me.Tab1.Controls.Add(Me.TabPage4)
        Me.Tab1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Tab1.Name = "Tab1"
        Me.Tab1.SelectedIndex = 0
        Me.Tab1.TabStop = False
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.dgvPregledRobno)
        resources.ApplyResources(Me.TabPage1, "TabPage1")
        Me.TabPage1.Name = "TabPage1"
        '
        'dgvPregledRobno
        '
        Me.dgvPregledRobno.AllowUserToAddRows = False
        Me.dgvPregledRobno.AllowUserToDeleteRows = False
        Me.dgvPregledRobno.AllowUserToResizeColumns = False
        Me.dgvPregledRobno.AllowUserToResizeRows = False
        Me.dgvPregledRobno.AutoGenerateColumns = False
        Me.dgvPregledRobno.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle95.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle95.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle95.Font = New System.Drawing.Font("Tahoma", 8.25!)
        DataGridViewCellStyle95.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle95.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle95.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle95.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvPregledRobno.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle95
        Me.dgvPregledRobno.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvPregledRobno.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.NazivArtikla, Me.NC, Me.MPC, Me.Kolicina, Me.ProsProdaja, Me.ProsNabava, Me.PopustUK, Me.Odjel, Me.IDArtikla})
        Me.dgvPregledRobno.Cursor = System.Windows.Forms.Cursors.Hand
        Me.dgvPregledRobno.DataSource = Me.PregledRobnoBindingSource
        DataGridViewCellStyle96.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle96.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle96.Font = New System.Drawing.Font("Tahoma", 8.25!)
        DataGridViewCellStyle96.ForeColor = System.Drawing.Color.FromArgb(CType(CType(32, Byte), Integer), CType(CType(31, Byte), Integer), CType(CType(53, Byte), Integer))
        DataGridViewCellStyle96.SelectionBackColor = System.Drawing.Color.MidnightBlue
        DataGridViewCellStyle96.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle96.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvPregledRobno.DefaultCellStyle = DataGridViewCellStyle96
        resources.ApplyResources(Me.dgvPregledRobno, "dgvPregledRobno")
        Me.dgvPregledRobno.GridColor = System.Drawing.Color.LightSteelBlue
        Me.dgvPregledRobno.MultiSelect = False
        Me.dgvPregledRobno.Name = "dgvPregledRobno"
        Me.dgvPregledRobno.ReadOnly = True
        Me.dgvPregledRobno.RowHeadersVisible = False
        DataGridViewCellStyle97.ForeColor = System.Drawing.Color.MidnightBlue
        Me.dgvPregledRobno.RowsDefaultCellStyle = DataGridViewCellStyle97
        Me.dgvPregledRobno.RowTemplate.Height = 19
        Me.dgvPregledRobno.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvPregledRobno.TabStop = False
        '
        'NazivArtikla
        '
        Me.NazivArtikla.DataPropertyName = "NazivArtikla"
        DataGridViewCellStyle73.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.NazivArtikla.DefaultCellStyle = DataGridViewCellStyle73
        resources.ApplyResources(Me.NazivArtikla, "NazivArtikla")
        Me.NazivArtikla.Name = "NazivArtikla"
        Me.NazivArtikla.ReadOnly = True
        '
        'NC
        '
        Me.NC.DataPropertyName = "NC"
        DataGridViewCellStyle74.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle74.Format = "N2"
        DataGridViewCellStyle74.NullValue = "0"
        Me.NC.DefaultCellStyle = DataGridViewCellStyle74
        resources.ApplyResources(Me.NC, "NC")
        Me.NC.Name = "NC"
        Me.NC.ReadOnly = True
        '
        'MPC
        '
        Me.MPC.DataPropertyName = "MPC"
        DataGridViewCellStyle75.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle75.Format = "N2"
        DataGridViewCellStyle75.NullValue = "0"
        Me.MPC.DefaultCellStyle = DataGridViewCellStyle75
        resources.ApplyResources(Me.MPC, "MPC")
        Me.MPC.Name = "MPC"
        Me.MPC.ReadOnly = True
        '
        'Kolicina
        '
        Me.Kolicina.DataPropertyName = "Kolicina"
        DataGridViewCellStyle76.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.Kolicina.DefaultCellStyle = DataGridViewCellStyle76
        resources.ApplyResources(Me.Kolicina, "Kolicina")
        Me.Kolicina.Name = "Kolicina"
        Me.Kolicina.ReadOnly = True
        '
        'ProsProdaja
        '
        Me.ProsProdaja.DataPropertyName = "ProsProdaja"
        DataGridViewCellStyle77.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle77.Format = "N2"
        DataGridViewCellStyle77.NullValue = "0"
        Me.ProsProdaja.DefaultCellStyle = DataGridViewCellStyle77
        resources.ApplyResources(Me.ProsProdaja, "ProsProdaja")
        Me.ProsProdaja.Name = "ProsProdaja"
        Me.ProsProdaja.ReadOnly = True
        '
        'ProsNabava
        '
        Me.ProsNabava.DataPropertyName = "ProsNabava"
        DataGridViewCellStyle78.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle78.Format = "N2"
        DataGridViewCellStyle78.NullValue = "0"
        Me.ProsNabava.DefaultCellStyle = DataGridViewCellStyle78
        resources.ApplyResources(Me.ProsNabava, "ProsNabava")
        Me.ProsNabava.Name = "ProsNabava"
        Me.ProsNabava.ReadOnly = True
        '
        'PopustUK
        '
        Me.PopustUK.DataPropertyName = "PopustUK"
        DataGridViewCellStyle81.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle81.Format = "N2"
        DataGridViewCellStyle81.NullValue = "0"
        Me.PopustUK.DefaultCellStyle = DataGridViewCellStyle81
        resources.ApplyResources(Me.PopustUK, "PopustUK")
        Me.PopustUK.Name = "PopustUK"
        Me.PopustUK.ReadOnly = True
        '
        'Odjel
        '
        Me.Odjel.DataPropertyName = "Odjel"
        resources.ApplyResources(Me.Odjel, "Odjel")
        Me.Odjel.Name = "Odjel"
        Me.Odjel.ReadOnly = True
        '
        'IDArtikla
        '
        Me.IDArtikla.DataPropertyName = "IDArtikla"
        resources.ApplyResources(Me.IDArtikla, "IDArtikla")
        Me.IDArtikla.Name = "IDArtikla"
        Me.IDArtikla.ReadOnly = True
        '
        'PregledRobnoBindingSource
        '
        Me.PregledRobnoBindingSource.DataMember = "PregledRobno"
        Me.PregledRobnoBindingSource.DataSource = Me.RenveRiaDataSet
        '
        'RenveRiaDataSet
        '
        Me.RenveRiaDataSet.DataSetName = "RenveRiaDataSet"
        Me.RenveRiaDataSet.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'TabPage2
        '
        Me.TabPage2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TabPage2.Controls.Add(Me.dgvVPR)
        resources.ApplyResources(Me.TabPage2, "TabPage2")
        Me.TabPage2.Name = "TabPage2"
        '
        'dgvVPR
        '
        Me.dgvVPR.AllowUserToAddRows = False
        Me.dgvVPR.AllowUserToDeleteRows = False
        Me.dgvVPR.AllowUserToResizeColumns = False
        Me.dgvVPR.AllowUserToResizeRows = False
        Me.dgvVPR.AutoGenerateColumns = False
        Me.dgvVPR.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle99.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle99.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle99.Font = New System.Drawing.Font("Tahoma", 8.25!)
        DataGridViewCellStyle99.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle99.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle99.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle99.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvVPR.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle99
        Me.dgvVPR.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvVPR.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.NazivArtikla1, Me.NC1, Me.MPC1, Me.Kolicina1, Me.ProsProdaja1, Me.ProsNabava1, Me.PopustUK1, Me.Odjel1, Me.IDArtikla1})
        Me.dgvVPR.Cursor = System.Windows.Forms.Cursors.Hand
        Me.dgvVPR.DataSource = Me.PregledRobnoBindingSource
        DataGridViewCellStyle100.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle100.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle100.Font = New System.Drawing.Font("Tahoma", 8.25!)
        DataGridViewCellStyle100.ForeColor = System.Drawing.Color.FromArgb(CType(CType(32, Byte), Integer), CType(CType(31, Byte), Integer), CType(CType(53, Byte), Integer))
        DataGridViewCellStyle100.SelectionBackColor = System.Drawing.Color.MidnightBlue
        DataGridViewCellStyle100.SelectionForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle100.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvVPR.DefaultCellStyle = DataGridViewCellStyle100
        resources.ApplyResources(Me.dgvVPR, "dgvVPR")
        Me.dgvVPR.GridColor = System.Drawing.Color.LightSteelBlue
        Me.dgvVPR.MultiSelect = False
        Me.dgvVPR.Name = "dgvVPR"
        Me.dgvVPR.ReadOnly = True
        Me.dgvVPR.RowHeadersVisible = False
        DataGridViewCellStyle92.ForeColor = System.Drawing.Color.MidnightBlue
        Me.dgvVPR.RowsDefaultCellStyle = DataGridViewCellStyle92
        Me.dgvVPR.RowTemplate.Height = 19
        Me.dgvVPR.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvVPR.TabStop = False
        '
        'NazivArtikla1
        '
        Me.NazivArtikla1.DataPropertyName = "NazivArtikla"
        DataGridViewCellStyle83.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.NazivArtikla1.DefaultCellStyle = DataGridViewCellStyle83
        resources.ApplyResources(Me.NazivArtikla1, "NazivArtikla1")
        Me.NazivArtikla1.Name = "NazivArtikla1"
        Me.NazivArtikla1.ReadOnly = True
        '
        'NC1
        '
        Me.NC1.DataPropertyName = "NC"
        DataGridViewCellStyle84.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle84.Format = "N2"
        DataGridViewCellStyle84.NullValue = "0"
        Me.NC1.DefaultCellStyle = DataGridViewCellStyle84
        resources.ApplyResources(Me.NC1, "NC1")
        Me.NC1.Name = "NC1"
        Me.NC1.ReadOnly = True
        '
        'MPC1
        '
        Me.MPC1.DataPropertyName = "MPC"
        DataGridViewCellStyle85.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle85.Format = "N2"
        DataGridViewCellStyle85.NullValue = "0"
        Me.MPC1.DefaultCellStyle = DataGridViewCellStyle85
        resources.ApplyResources(Me.MPC1, "MPC1")
        Me.MPC1.Name = "MPC1"
        Me.MPC1.ReadOnly = True
        '
        'Kolicina1
        '
        Me.Kolicina1.DataPropertyName = "Kolicina"
        DataGridViewCellStyle86.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.Kolicina1.DefaultCellStyle = DataGridViewCellStyle86
        resources.ApplyResources(Me.Kolicina1, "Kolicina1")
        Me.Kolicina1.Name = "Kolicina1"
        Me.Kolicina1.ReadOnly = True
        '
        'ProsProdaja1
        '
        Me.ProsProdaja1.DataPropertyName = "ProsProdaja"
        DataGridViewCellStyle87.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle87.Format = "N2"
        DataGridViewCellStyle87.NullValue = "0"
        Me.ProsProdaja1.DefaultCellStyle = DataGridViewCellStyle87
        resources.ApplyResources(Me.ProsProdaja1, "ProsProdaja1")
        Me.ProsProdaja1.Name = "ProsProdaja1"
        Me.ProsProdaja1.ReadOnly = True
        '
        'ProsNabava1
        '
        Me.ProsNabava1.DataPropertyName = "ProsNabava"
        DataGridViewCellStyle88.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle88.Format = "N2"
        DataGridViewCellStyle88.NullValue = "0"
        Me.ProsNabava1.DefaultCellStyle = DataGridViewCellStyle88
        resources.ApplyResources(Me.ProsNabava1, "ProsNabava1")
        Me.ProsNabava1.Name = "ProsNabava1"
        Me.ProsNabava1.ReadOnly = True
        '
        'PopustUK1
        '
        Me.PopustUK1.DataPropertyName = "PopustUK"
        DataGridViewCellStyle89.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle89.Format = "N2"
        DataGridViewCellStyle89.NullValue = "0"
        Me.PopustUK1.DefaultCellStyle = DataGridViewCellStyle89
        resources.ApplyResources(Me.PopustUK1, "PopustUK1")
        Me.PopustUK1.Name = "PopustUK1"
        Me.PopustUK1.ReadOnly = True
        '
        'Odjel1
        '
        Me.Odjel1.DataPropertyName = "Odjel"
        resources.ApplyResources(Me.Odjel1, "Odjel1")
        Me.Odjel1.Name = "Odjel1"
        Me.Odjel1.ReadOnly = True
        '
        'IDArtikla1
        '
        Me.IDArtikla1.DataPropertyName = "IDArtikla"
        resources.ApplyResources(Me.IDArtikla1, "IDArtikla1")
        Me.IDArtikla1.Name = "IDArtikla1"
        Me.IDArtikla1.ReadOnly = True
        '
        'TabPage3
        '
        Me.TabPage3.BackColor = System.Drawing.Color.LightSteelBlue
        Me.TabPage3.Controls.Add(Me.dgvOtpisi)
        resources.ApplyResources(Me.TabPage3, "TabPage3")
        Me.TabPage3.Name = "TabPage3"
        '
        'dgvOtpisi
        '
        Me.dgvOtpisi.AllowUserToAddRows = False
        Me.dgvOtpisi.AllowUserToDeleteRows = False
        Me.dgvOtpisi.AllowUserToResizeColumns = False
        Me.dgvOtpisi.AllowUserToResizeRows = False
        Me.dgvOtpisi.AutoGenerateColumns = False
        Me.dgvOtpisi.BackgroundColor = System.Drawing.Color.LightSteelBlue
        DataGridViewCellStyle91.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle91.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle91.Font = New System.Drawing.Font("Tahoma", 8.25!)
        DataGridViewCellStyle91.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle91.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle91.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle91.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvOtpisi.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle91
        Me.dgvOtpisi.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvOtpisi.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.NazivArtikla2, Me.NC2, Me.MPC2, Me.Kolicina2, Me.ProsProdaja2, Me.ProsNabava2, Me.PopustUK2, Me.Odjel2, Me.IDArtikla2})
        Me.dgvOtpisi.Cursor = System.Windows.Forms.Cursors.Hand
        Me.dgvOtpisi.DataSource = Me.PregledRobnoBindingSource
        DataGridViewCellStyle93.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle93.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle93.Font = New System.Drawing.Font("Tahoma", 8.25!)
        DataGridViewCellStyle93.ForeColor = System.Drawing.Color.FromArgb(CType(CType(32, Byte), Integer), CType(CType(31, Byte), Integer), CType(CType(53, Byte), Integer))
        DataGridViewCellStyle93.SelectionBackColor = System.Drawing.Color.MidnightBlue
        DataGridViewCellStyle93.SelectionForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle93.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvOtpisi.DefaultCellStyle = DataGridViewCellStyle93
        resources.ApplyResources(Me.dgvOtpisi, "dgvOtpisi")
        Me.dgvOtpisi.GridColor = System.Drawing.Color.LightSteelBlue
        Me.dgvOtpisi.MultiSelect = False
        Me.dgvOtpisi.Name = "dgvOtpisi"
        Me.dgvOtpisi.ReadOnly = True
        Me.dgvOtpisi.RowHeadersVisible = False
        DataGridViewCellStyle94.ForeColor = System.Drawing.Color.MidnightBlue
        Me.dgvOtpisi.RowsDefaultCellStyle = DataGridViewCellStyle94
        Me.dgvOtpisi.RowTemplate.Height = 19
        Me.dgvOtpisi.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvOtpisi.TabStop = False
        '
        'NazivArtikla2
        '
        Me.NazivArtikla2.DataPropertyName = "NazivArtikla"
        DataGridViewCellStyle101.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.NazivArtikla2.DefaultCellStyle = DataGridViewCellStyle101
        resources.ApplyResources(Me.NazivArtikla2, "NazivArtikla2")
        Me.NazivArtikla2.Name = "NazivArtikla2"
        Me.NazivArtikla2.ReadOnly = True
        '
        'NC2
        '
        Me.NC2.DataPropertyName = "NC"
        DataGridViewCellStyle102.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle102.Format = "N2"
        DataGridViewCellStyle102.NullValue = "0"
        Me.NC2.DefaultCellStyle = DataGridViewCellStyle102
        resources.ApplyResources(Me.NC2, "NC2")
        Me.NC2.Name = "NC2"
        Me.NC2.ReadOnly = True
        '
        'MPC2
        '
        Me.MPC2.DataPropertyName = "MPC"
        DataGridViewCellStyle103.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle103.Format = "N2"
        DataGridViewCellStyle103.NullValue = "0"
        Me.MPC2.DefaultCellStyle = DataGridViewCellStyle103
        resources.ApplyResources(Me.MPC2, "MPC2")
        Me.MPC2.Name = "MPC2"
        Me.MPC2.ReadOnly = True
        '
        'Kolicina2
        '
        Me.Kolicina2.DataPropertyName = "Kolicina"
        DataGridViewCellStyle104.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.Kolicina2.DefaultCellStyle = DataGridViewCellStyle104
        resources.ApplyResources(Me.Kolicina2, "Kolicina2")
        Me.Kolicina2.Name = "Kolicina2"
        Me.Kolicina2.ReadOnly = True
        '
        'ProsProdaja2
        '
        Me.ProsProdaja2.DataPropertyName = "ProsProdaja"
        DataGridViewCellStyle105.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle105.Format = "N2"
        DataGridViewCellStyle105.NullValue = "0"
        Me.ProsProdaja2.DefaultCellStyle = DataGridViewCellStyle105
        resources.ApplyResources(Me.ProsProdaja2, "ProsProdaja2")
        Me.ProsProdaja2.Name = "ProsProdaja2"
        Me.ProsProdaja2.ReadOnly = True
        '
        'ProsNabava2
        '
        Me.ProsNabava2.DataPropertyName = "ProsNabava"
        DataGridViewCellStyle106.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle106.Format = "N2"
        DataGridViewCellStyle106.NullValue = "0"
        Me.ProsNabava2.DefaultCellStyle = DataGridViewCellStyle106
        resources.ApplyResources(Me.ProsNabava2, "ProsNabava2")
        Me.ProsNabava2.Name = "ProsNabava2"
        Me.ProsNabava2.ReadOnly = True
        '
        'PopustUK2
        '
        Me.PopustUK2.DataPropertyName = "PopustUK"
        DataGridViewCellStyle107.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle107.Format = "N2"
        DataGridViewCellStyle107.NullValue = "0"
        Me.PopustUK2.DefaultCellStyle = DataGridViewCellStyle107
        resources.ApplyResources(Me.PopustUK2, "PopustUK2")
        Me.PopustUK2.Name = "PopustUK2"
        Me.PopustUK2.ReadOnly = True
        '
        'Odjel2
        '
        Me.Odjel2.DataPropertyName = "Odjel"
        resources.ApplyResources(Me.Odjel2, "Odjel2")
        Me.Odjel2.Name = "Odjel2"
        Me.Odjel2.ReadOnly = True
        '
        'IDArtikla2
        '
        Me.IDArtikla2.DataPropertyName = "IDArtikla"
        resources.ApplyResources(Me.IDArtikla2, "IDArtikla2")
        Me.IDArtikla2.Name = "IDArtikla2"
        Me.IDArtikla2.ReadOnly = True
        '
        'TabPage4
        '
        Me.TabPage4.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TabPage4.Controls.Add(Me.dgvOtpremnica)
        resources.ApplyResources(Me.TabPage4, "TabPage4")
        Me.TabPage4.Name = "TabPage4"
        '
        'dgvOtpremnica
        '
        Me.dgvOtpremnica.AllowUserToAddRows = False
        Me.dgvOtpremnica.AllowUserToDeleteRows = False
        Me.dgvOtpremnica.AllowUserToResizeColumns = False
        Me.dgvOtpremnica.AllowUserToResizeRows = False
        Me.dgvOtpremnica.AutoGenerateColumns = False
        Me.dgvOtpremnica.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle108.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle108.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle108.Font = New System.Drawing.Font("Tahoma", 8.25!)
        DataGridViewCellStyle108.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle108.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle108.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle108.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvOtpremnica.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle108
        Me.dgvOtpremnica.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvOtpremnica.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.NazivArtikla3, Me.NC3, Me.MPC3, Me.Kolicina3, Me.ProsProdaja3, Me.ProsNabava3, Me.PopustUK3, Me.Odjel3, Me.IDArtikla3})
        Me.dgvOtpremnica.Cursor = System.Windows.Forms.Cursors.Hand
        Me.dgvOtpremnica.DataSource = Me.PregledRobnoBindingSource
        DataGridViewCellStyle90.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle90.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle90.Font = New System.Drawing.Font("Tahoma", 8.25!)
        DataGridViewCellStyle90.ForeColor = System.Drawing.Color.FromArgb(CType(CType(32, Byte), Integer), CType(CType(31, Byte), Integer), CType(CType(53, Byte), Integer))
        DataGridViewCellStyle90.SelectionBackColor = System.Drawing.Color.MidnightBlue
        DataGridViewCellStyle90.SelectionForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle90.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvOtpremnica.DefaultCellStyle = DataGridViewCellStyle90
        resources.ApplyResources(Me.dgvOtpremnica, "dgvOtpremnica")
        Me.dgvOtpremnica.GridColor = System.Drawing.Color.LightSteelBlue
        Me.dgvOtpremnica.MultiSelect = False
        Me.dgvOtpremnica.Name = "dgvOtpremnica"
        Me.dgvOtpremnica.ReadOnly = True
        Me.dgvOtpremnica.RowHeadersVisible = False
        DataGridViewCellStyle109.ForeColor = System.Drawing.Color.MidnightBlue
        Me.dgvOtpremnica.RowsDefaultCellStyle = DataGridViewCellStyle109
        Me.dgvOtpremnica.RowTemplate.Height = 19
        Me.dgvOtpremnica.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvOtpremnica.TabStop = False
        '
        'NazivArtikla3
        '
        Me.NazivArtikla3.DataPropertyName = "NazivArtikla"
        DataGridViewCellStyle110.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.NazivArtikla3.DefaultCellStyle = DataGridViewCellStyle110
        resources.ApplyResources(Me.NazivArtikla3, "NazivArtikla3")
        Me.NazivArtikla3.Name = "NazivArtikla3"
        Me.NazivArtikla3.ReadOnly = True
        '
        'NC3
        '
        Me.NC3.DataPropertyName = "NC"
        DataGridViewCellStyle111.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle111.Format = "N2"
        DataGridViewCellStyle111.NullValue = "0"
        Me.NC3.DefaultCellStyle = DataGridViewCellStyle111
        resources.ApplyResources(Me.NC3, "NC3")
        Me.NC3.Name = "NC3"
        Me.NC3.ReadOnly = True
        '
        'MPC3
        '
        Me.MPC3.DataPropertyName = "MPC"
        DataGridViewCellStyle112.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle112.Format = "N2"
        DataGridViewCellStyle112.NullValue = "0"
        Me.MPC3.DefaultCellStyle = DataGridViewCellStyle112
        resources.ApplyResources(Me.MPC3, "MPC3")
        Me.MPC3.Name = "MPC3"
        Me.MPC3.ReadOnly = True
        '
        'Kolicina3
        '
        Me.Kolicina3.DataPropertyName = "Kolicina"
        DataGridViewCellStyle113.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.Kolicina3.DefaultCellStyle = DataGridViewCellStyle113
        resources.ApplyResources(Me.Kolicina3, "Kolicina3")
        Me.Kolicina3.Name = "Kolicina3"
        Me.Kolicina3.ReadOnly = True
        '
        'ProsProdaja3
        '
        Me.ProsProdaja3.DataPropertyName = "ProsProdaja"
        DataGridViewCellStyle114.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle114.Format = "N2"
        DataGridViewCellStyle114.NullValue = "0"
        Me.ProsProdaja3.DefaultCellStyle = DataGridViewCellStyle114
        resources.ApplyResources(Me.ProsProdaja3, "ProsProdaja3")
        Me.ProsProdaja3.Name = "ProsProdaja3"
        Me.ProsProdaja3.ReadOnly = True
        '
        'ProsNabava3
        '
        Me.ProsNabava3.DataPropertyName = "ProsNabava"
        DataGridViewCellStyle115.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle115.Format = "N2"
        DataGridViewCellStyle115.NullValue = "0"
        Me.ProsNabava3.DefaultCellStyle = DataGridViewCellStyle115
        resources.ApplyResources(Me.ProsNabava3, "ProsNabava3")
        Me.ProsNabava3.Name = "ProsNabava3"
        Me.ProsNabava3.ReadOnly = True
        '
        'PopustUK3
        '
        Me.PopustUK3.DataPropertyName = "PopustUK"
        DataGridViewCellStyle116.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle116.Format = "N2"
        DataGridViewCellStyle116.NullValue = "0"
        Me.PopustUK3.DefaultCellStyle = DataGridViewCellStyle116
        resources.ApplyResources(Me.PopustUK3, "PopustUK3")
        Me.PopustUK3.Name = "PopustUK3"
        Me.PopustUK3.ReadOnly = True
        '
        'Odjel3
        '
        Me.Odjel3.DataPropertyName = "Odjel"
        resources.ApplyResources(Me.Odjel3, "Odjel3")
        Me.Odjel3.Name = "Odjel3"
        Me.Odjel3.ReadOnly = True
        '
        'IDArtikla3
        '
        Me.IDArtikla3.DataPropertyName = "IDArtikla"
        resources.ApplyResources(Me.IDArtikla3, "IDArtikla3")
        Me.IDArtikla3.Name = "IDArtikla3"
        Me.IDArtikla3.ReadOnly = True
        '
        'lblMT
        '
        resources.ApplyResources(Me.lblMT, "lblMT")
        Me.lblMT.Name = "lblMT"
        '
        'lblPLU
        '
        resources.ApplyResources(Me.lblPLU, "lblPLU")
        Me.lblPLU.Name = "lblPLU"
        '
        'lblOper
        '
        resources.ApplyResources(Me.lblOper, "lblOper")
        Me.lblOper.Name = "lblOper"
        '
        'lblKasa
        '
        resources.ApplyResources(Me.lblKasa, "lblKasa")
        Me.lblKasa.Name = "lblKasa"
        '
        'lblOdjel
        '
        resources.ApplyResources(Me.lblOdjel, "lblOdjel")
        Me.lblOdjel.Name = "lblOdjel"
        '
        'lblIdent
        '
        resources.ApplyResources(Me.lblIdent, "lblIdent")
        Me.lblIdent.Name = "lblIdent"
        '
        'GroupBox5
        '
        Me.GroupBox5.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox5.Controls.Add(Me.rbSortOdjel)
        Me.GroupBox5.Controls.Add(Me.rbSortNaziv)
        Me.GroupBox5.ForeColor = System.Drawing.SystemColors.ControlText
        resources.ApplyResources(Me.GroupBox5, "GroupBox5")
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.TabStop = False
        '
        'rbSortOdjel
        '
        resources.ApplyResources(Me.rbSortOdjel, "rbSortOdjel")
        Me.rbSortOdjel.Cursor = System.Windows.Forms.Cursors.Hand
        Me.rbSortOdjel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.rbSortOdjel.Name = "rbSortOdjel"
        Me.rbSortOdjel.UseVisualStyleBackColor = True
        '
        'rbSortNaziv
        '
        resources.ApplyResources(Me.rbSortNaziv, "rbSortNaziv")
        Me.rbSortNaziv.Checked = True
        Me.rbSortNaziv.Cursor = System.Windows.Forms.Cursors.Hand
        Me.rbSortNaziv.ForeColor = System.Drawing.SystemColors.ControlText
        Me.rbSortNaziv.Name = "rbSortNaziv"
        Me.rbSortNaziv.TabStop = True
        Me.rbSortNaziv.UseVisualStyleBackColor = True
        '
        'GroupBox6
        '
        Me.GroupBox6.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox6.Controls.Add(Me.chkPice)
        Me.GroupBox6.Controls.Add(Me.chkHrana)
        Me.GroupBox6.ForeColor = System.Drawing.Color.White
        resources.ApplyResources(Me.GroupBox6, "GroupBox6")
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.TabStop = False
        '
        'chkPice
        '
        resources.ApplyResources(Me.chkPice, "chkPice")
        Me.chkPice.Cursor = System.Windows.Forms.Cursors.Hand
        Me.chkPice.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkPice.Name = "chkPice"
        Me.chkPice.UseVisualStyleBackColor = True
        '
        'chkHrana
        '
        resources.ApplyResources(Me.chkHrana, "chkHrana")
        Me.chkHrana.Cursor = System.Windows.Forms.Cursors.Hand
        Me.chkHrana.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkHrana.Name = "chkHrana"
        Me.chkHrana.UseVisualStyleBackColor = True
        '
        'lblUkupnoVPR
        '
        resources.ApplyResources(Me.lblUkupnoVPR, "lblUkupnoVPR")
        Me.lblUkupnoVPR.BackColor = System.Drawing.Color.Transparent
        Me.lblUkupnoVPR.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblUkupnoVPR.Name = "lblUkupnoVPR"
        '
        'nudUkupnoVPR
        '
        Me.nudUkupnoVPR.DecimalPlaces = 2
        resources.ApplyResources(Me.nudUkupnoVPR, "nudUkupnoVPR")
        Me.nudUkupnoVPR.ForeColor = System.Drawing.Color.MidnightBlue
        Me.nudUkupnoVPR.Maximum = New Decimal(New Integer() {1569325055, 23283064, 0, 0})
        Me.nudUkupnoVPR.Minimum = New Decimal(New Integer() {1569325055, 23283064, 0, -2147483648})
        Me.nudUkupnoVPR.Name = "nudUkupnoVPR"
        Me.nudUkupnoVPR.TabStop = False
        '
        'chkRekPorezaPopusta
        '
        Me.chkRekPorezaPopusta.Cursor = System.Windows.Forms.Cursors.Hand
        Me.chkRekPorezaPopusta.ForeColor = System.Drawing.SystemColors.ControlText
        resources.ApplyResources(Me.chkRekPorezaPopusta, "chkRekPorezaPopusta")
        Me.chkRekPorezaPopusta.Name = "chkRekPorezaPopusta"
        Me.chkRekPorezaPopusta.UseVisualStyleBackColor = True
        '
        'lblOtpis
        '
        resources.ApplyResources(Me.lblOtpis, "lblOtpis")
        Me.lblOtpis.BackColor = System.Drawing.Color.Transparent
        Me.lblOtpis.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblOtpis.Name = "lblOtpis"
        '
        'nudUkupnoOtpis
        '
        Me.nudUkupnoOtpis.DecimalPlaces = 2
        resources.ApplyResources(Me.nudUkupnoOtpis, "nudUkupnoOtpis")
        Me.nudUkupnoOtpis.ForeColor = System.Drawing.Color.MidnightBlue
        Me.nudUkupnoOtpis.Maximum = New Decimal(New Integer() {1569325055, 23283064, 0, 0})
        Me.nudUkupnoOtpis.Minimum = New Decimal(New Integer() {1569325055, 23283064, 0, -2147483648})
        Me.nudUkupnoOtpis.Name = "nudUkupnoOtpis"
        Me.nudUkupnoOtpis.TabStop = False
        '
        'lblUkupnoOtp
        '
        resources.ApplyResources(Me.lblUkupnoOtp, "lblUkupnoOtp")
        Me.lblUkupnoOtp.BackColor = System.Drawing.Color.Transparent
        Me.lblUkupnoOtp.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblUkupnoOtp.Name = "lblUkupnoOtp"
        '
        'nudUkupnoOtp
        '
        Me.nudUkupnoOtp.DecimalPlaces = 2
        resources.ApplyResources(Me.nudUkupnoOtp, "nudUkupnoOtp")
        Me.nudUkupnoOtp.ForeColor = System.Drawing.Color.MidnightBlue
        Me.nudUkupnoOtp.Maximum = New Decimal(New Integer() {1569325055, 23283064, 0, 0})
        Me.nudUkupnoOtp.Minimum = New Decimal(New Integer() {1569325055, 23283064, 0, -2147483648})
        Me.nudUkupnoOtp.Name = "nudUkupnoOtp"
        Me.nudUkupnoOtp.TabStop = False
        '
        'frmPregledRealizacijeRobno
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.lblUkupnoOtp)
        Me.Controls.Add(Me.nudUkupnoOtp)
        Me.Controls.Add(Me.lblOtpis)
        Me.Controls.Add(Me.nudUkupnoOtpis)
        Me.Controls.Add(Me.chkRekPorezaPopusta)
        Me.Controls.Add(Me.lblUkupnoVPR)
        Me.Controls.Add(Me.nudUkupnoVPR)
        Me.Controls.Add(Me.GroupBox6)
        Me.Controls.Add(Me.GroupBox5)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.nudUkupno)
        Me.Controls.Add(Me.lblIdent)
        Me.Controls.Add(Me.lblOdjel)
        Me.Controls.Add(Me.lblKasa)
        Me.Controls.Add(Me.lblOper)
        Me.Controls.Add(Me.lblPLU)
        Me.Controls.Add(Me.lblMT)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.Name = "frmPregledRealizacijeRobno"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.nudIDArtikla, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbRepka.ResumeLayout(False)
        Me.gbRepka.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.gbDatum.ResumeLayout(False)
        Me.gbDatum.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        CType(Me.nudUkupno, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox4.ResumeLayout(False)
        Me.Tab1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        CType(Me.dgvPregledRobno, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PregledRobnoBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RenveRiaDataSet, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage2.ResumeLayout(False)
        CType(Me.dgvVPR, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage3.ResumeLayout(False)
        CType(Me.dgvOtpisi, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage4.ResumeLayout(False)
        CType(Me.dgvOtpremnica, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        CType(Me.nudUkupnoVPR, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudUkupnoOtpis, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudUkupnoOtp, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
