Partial Class frmLoyalityCard
    Inherits DevExpress.XtraEditors.XtraForm

    'Napomena: postupak Designer-a zahtijeva sljedeće
    'Možete ga mijenjati pomoću Designer-a.  Nemojte ga mijenjati 
    'koristeći uređivač kôda.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmLoyalityCard))
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.dgLoyalityOwner = New System.Windows.Forms.DataGridView
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Akivan = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.LoyKorID = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn4 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn5 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn6 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn7 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn8 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn9 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.VlasnikID = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn11 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn12 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.txtPretragaPoImenu = New System.Windows.Forms.TextBox
        Me.lblpretraga = New System.Windows.Forms.Label
        Me.dgLoyalityCard = New System.Windows.Forms.DataGridView
        Me.Kartica = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.LoyCardID = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DodatniPopustDana = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.KorisnikID = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.GrupaID = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.LimitIznos = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.LimitTip = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.IsGrupa = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.LimitIznosM = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Korisnik = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.PTT = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Grad = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Adresa = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Email = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.OIB = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.KorisnikOd = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.VrijediDo = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Aktivan = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.RazlogNeaktivnosti = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Napomena = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.UserOrg = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DatumOrg = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.UserLast = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DatumLast = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DopustenaPlacanja = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Cjenik = New System.Windows.Forms.DataGridViewCheckBoxColumn
        Me.Popust = New System.Windows.Forms.DataGridViewCheckBoxColumn
        Me.BrojCjenika = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.IznosPopusta = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.SviArtikli = New System.Windows.Forms.DataGridViewCheckBoxColumn
        Me.Promjena = New System.Windows.Forms.DataGridViewCheckBoxColumn
        Me.SkupljaBodove = New System.Windows.Forms.DataGridViewCheckBoxColumn
        Me.RucniOdabir = New System.Windows.Forms.DataGridViewCheckBoxColumn
        Me.UnosBrojKartice = New System.Windows.Forms.DataGridViewCheckBoxColumn
        Me.UnosIme = New System.Windows.Forms.DataGridViewCheckBoxColumn
        Me.UnosOsobniBroj = New System.Windows.Forms.DataGridViewCheckBoxColumn
        Me.UnosDrzava = New System.Windows.Forms.DataGridViewCheckBoxColumn
        Me.chkRucniOdabir = New System.Windows.Forms.CheckBox
        Me.chkSkupljaBodove = New System.Windows.Forms.CheckBox
        Me.lblmyKarticaNoviUnos = New System.Windows.Forms.Label
        Me.lblmyKartica = New System.Windows.Forms.Label
        Me.chkSviArtikli = New System.Windows.Forms.CheckBox
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.cboCijena = New System.Windows.Forms.ComboBox
        Me.rbCijena = New System.Windows.Forms.RadioButton
        Me.GroupBox5 = New System.Windows.Forms.GroupBox
        Me.rbPopust = New System.Windows.Forms.RadioButton
        Me.Label1 = New System.Windows.Forms.Label
        Me.nudPopust = New System.Windows.Forms.NumericUpDown
        Me.GroupBox6 = New System.Windows.Forms.GroupBox
        Me.lblrazlog = New System.Windows.Forms.Label
        Me.txtRazlogNeaktivnosti = New System.Windows.Forms.TextBox
        Me.picAktivan = New System.Windows.Forms.PictureBox
        Me.picNeaktivan = New System.Windows.Forms.PictureBox
        Me.rbAktivanNE = New System.Windows.Forms.RadioButton
        Me.rbAktivanDA = New System.Windows.Forms.RadioButton
        Me.dgv = New System.Windows.Forms.DataGridView
        Me.Odabir = New System.Windows.Forms.DataGridViewCheckBoxColumn
        Me.ID = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Naziv = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.cboRFIDPort = New System.Windows.Forms.ComboBox
        Me.btnProcitajRFID = New System.Windows.Forms.Button
        Me.nudPTT = New System.Windows.Forms.NumericUpDown
        Me.txtGrad = New System.Windows.Forms.TextBox
        Me.lblgrad = New System.Windows.Forms.Label
        Me.txtNapomena = New System.Windows.Forms.TextBox
        Me.dtpVrijediDo = New System.Windows.Forms.DateTimePicker
        Me.dtpKorisnikOd = New System.Windows.Forms.DateTimePicker
        Me.txtOIB = New System.Windows.Forms.TextBox
        Me.txtEmail = New System.Windows.Forms.TextBox
        Me.txtAdresa = New System.Windows.Forms.TextBox
        Me.txtKorisnik = New System.Windows.Forms.TextBox
        Me.txtKartica = New System.Windows.Forms.TextBox
        Me.lblnapomena = New System.Windows.Forms.Label
        Me.lblvrijedido = New System.Windows.Forms.Label
        Me.lblvrijediod = New System.Windows.Forms.Label
        Me.lbloib = New System.Windows.Forms.Label
        Me.lblmail = New System.Windows.Forms.Label
        Me.lbladresa = New System.Windows.Forms.Label
        Me.lblkorisnik = New System.Windows.Forms.Label
        Me.lblkartica = New System.Windows.Forms.Label
        Me.SerialPort1 = New System.IO.Ports.SerialPort(Me.components)
        Me.btnNoviUnos = New System.Windows.Forms.Button
        Me.btnOdustani = New System.Windows.Forms.Button
        Me.btnBrisi = New System.Windows.Forms.Button
        Me.btnSpremi = New System.Windows.Forms.Button
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.grbLimiti = New System.Windows.Forms.GroupBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.cboTipLimita = New System.Windows.Forms.ComboBox
        Me.nudLimitM = New System.Windows.Forms.NumericUpDown
        Me.nudLimitD = New System.Windows.Forms.NumericUpDown
        Me.lblgrupa = New System.Windows.Forms.Label
        Me.cboLoyGrupa = New System.Windows.Forms.ComboBox
        Me.lblPort = New System.Windows.Forms.Label
        Me.gboxplacanja = New System.Windows.Forms.GroupBox
        Me.TabPage3 = New System.Windows.Forms.TabPage
        Me.gbRucniOdabir = New System.Windows.Forms.GroupBox
        Me.chkUnosDrzave = New System.Windows.Forms.CheckBox
        Me.chkUnosOsobniBroj = New System.Windows.Forms.CheckBox
        Me.chkUnosIme = New System.Windows.Forms.CheckBox
        Me.chkUnosBrojKartice = New System.Windows.Forms.CheckBox
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.Label13 = New System.Windows.Forms.Label
        Me.cboVrstaDodatnogPopusta = New System.Windows.Forms.ComboBox
        Me.nudIDPopust = New System.Windows.Forms.NumericUpDown
        Me.Label38 = New System.Windows.Forms.Label
        Me.nudPopustDodatno = New System.Windows.Forms.NumericUpDown
        Me.Label37 = New System.Windows.Forms.Label
        Me.btnBrisiLoyPopust = New System.Windows.Forms.Button
        Me.btnSpremiLoyPopust = New System.Windows.Forms.Button
        Me.dgvPopust = New System.Windows.Forms.DataGridView
        Me.IDPopust = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Min = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Max = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Popust1 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Aktivno = New System.Windows.Forms.DataGridViewCheckBoxColumn
        Me.VrstaPopusta = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.nudMax = New System.Windows.Forms.NumericUpDown
        Me.Label36 = New System.Windows.Forms.Label
        Me.chkAktivno = New System.Windows.Forms.CheckBox
        Me.nudMin = New System.Windows.Forms.NumericUpDown
        Me.Label35 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.nudPopustDani = New System.Windows.Forms.NumericUpDown
        Me.Label11 = New System.Windows.Forms.Label
        Me.gb_odabir = New System.Windows.Forms.GroupBox
        Me.rbLoyalityGrupe = New System.Windows.Forms.RadioButton
        Me.rbLoyalityCard = New System.Windows.Forms.RadioButton
        Me.btn_LoySRVInfo = New System.Windows.Forms.Button
        Me.GroupBox1.SuspendLayout()
        CType(Me.dgLoyalityOwner, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgLoyalityCard, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        CType(Me.nudPopust, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox6.SuspendLayout()
        CType(Me.picAktivan, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picNeaktivan, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgv, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudPTT, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.grbLimiti.SuspendLayout()
        CType(Me.nudLimitM, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLimitD, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gboxplacanja.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.gbRucniOdabir.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        CType(Me.nudIDPopust, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudPopustDodatno, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvPopust, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudMax, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudMin, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudPopustDani, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gb_odabir.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox1.Controls.Add(Me.dgLoyalityOwner)
        Me.GroupBox1.Controls.Add(Me.txtPretragaPoImenu)
        Me.GroupBox1.Controls.Add(Me.lblpretraga)
        Me.GroupBox1.Controls.Add(Me.dgLoyalityCard)
        resources.ApplyResources(Me.GroupBox1, "GroupBox1")
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabStop = False
        '
        'dgLoyalityOwner
        '
        Me.dgLoyalityOwner.AllowUserToAddRows = False
        Me.dgLoyalityOwner.AllowUserToDeleteRows = False
        Me.dgLoyalityOwner.AllowUserToResizeColumns = False
        Me.dgLoyalityOwner.AllowUserToResizeRows = False
        Me.dgLoyalityOwner.BackgroundColor = System.Drawing.Color.AliceBlue
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.Color.MidnightBlue
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.Color.MidnightBlue
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgLoyalityOwner.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.dgLoyalityOwner.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgLoyalityOwner.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn2, Me.Akivan, Me.LoyKorID, Me.DataGridViewTextBoxColumn3, Me.DataGridViewTextBoxColumn4, Me.DataGridViewTextBoxColumn5, Me.DataGridViewTextBoxColumn6, Me.DataGridViewTextBoxColumn7, Me.DataGridViewTextBoxColumn8, Me.DataGridViewTextBoxColumn9, Me.VlasnikID, Me.DataGridViewTextBoxColumn11, Me.DataGridViewTextBoxColumn12})
        Me.dgLoyalityOwner.Cursor = System.Windows.Forms.Cursors.Hand
        DataGridViewCellStyle2 = New System.Windows.Forms.DataGridViewCellStyle
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.Color.MidnightBlue
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.Color.MidnightBlue
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgLoyalityOwner.DefaultCellStyle = DataGridViewCellStyle2
        resources.ApplyResources(Me.dgLoyalityOwner, "dgLoyalityOwner")
        Me.dgLoyalityOwner.MultiSelect = False
        Me.dgLoyalityOwner.Name = "dgLoyalityOwner"
        Me.dgLoyalityOwner.ReadOnly = True
        Me.dgLoyalityOwner.RowHeadersVisible = False
        Me.dgLoyalityOwner.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgLoyalityOwner.TabStop = False
        '
        'DataGridViewTextBoxColumn2
        '
        Me.DataGridViewTextBoxColumn2.DataPropertyName = "NazivLoyKorisnik"
        resources.ApplyResources(Me.DataGridViewTextBoxColumn2, "DataGridViewTextBoxColumn2")
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        Me.DataGridViewTextBoxColumn2.ReadOnly = True
        Me.DataGridViewTextBoxColumn2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Akivan
        '
        Me.Akivan.DataPropertyName = "Aktivan"
        resources.ApplyResources(Me.Akivan, "Akivan")
        Me.Akivan.Name = "Akivan"
        Me.Akivan.ReadOnly = True
        '
        'LoyKorID
        '
        Me.LoyKorID.DataPropertyName = "LoyKorisnikID"
        resources.ApplyResources(Me.LoyKorID, "LoyKorID")
        Me.LoyKorID.Name = "LoyKorID"
        Me.LoyKorID.ReadOnly = True
        '
        'DataGridViewTextBoxColumn3
        '
        Me.DataGridViewTextBoxColumn3.DataPropertyName = "PTT"
        resources.ApplyResources(Me.DataGridViewTextBoxColumn3, "DataGridViewTextBoxColumn3")
        Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
        Me.DataGridViewTextBoxColumn3.ReadOnly = True
        '
        'DataGridViewTextBoxColumn4
        '
        Me.DataGridViewTextBoxColumn4.DataPropertyName = "Grad"
        resources.ApplyResources(Me.DataGridViewTextBoxColumn4, "DataGridViewTextBoxColumn4")
        Me.DataGridViewTextBoxColumn4.Name = "DataGridViewTextBoxColumn4"
        Me.DataGridViewTextBoxColumn4.ReadOnly = True
        '
        'DataGridViewTextBoxColumn5
        '
        Me.DataGridViewTextBoxColumn5.DataPropertyName = "AdresaKorisnika"
        resources.ApplyResources(Me.DataGridViewTextBoxColumn5, "DataGridViewTextBoxColumn5")
        Me.DataGridViewTextBoxColumn5.Name = "DataGridViewTextBoxColumn5"
        Me.DataGridViewTextBoxColumn5.ReadOnly = True
        '
        'DataGridViewTextBoxColumn6
        '
        Me.DataGridViewTextBoxColumn6.DataPropertyName = "EmailKorisnika"
        resources.ApplyResources(Me.DataGridViewTextBoxColumn6, "DataGridViewTextBoxColumn6")
        Me.DataGridViewTextBoxColumn6.Name = "DataGridViewTextBoxColumn6"
        Me.DataGridViewTextBoxColumn6.ReadOnly = True
        '
        'DataGridViewTextBoxColumn7
        '
        Me.DataGridViewTextBoxColumn7.DataPropertyName = "OIBKorisnika"
        resources.ApplyResources(Me.DataGridViewTextBoxColumn7, "DataGridViewTextBoxColumn7")
        Me.DataGridViewTextBoxColumn7.Name = "DataGridViewTextBoxColumn7"
        Me.DataGridViewTextBoxColumn7.ReadOnly = True
        '
        'DataGridViewTextBoxColumn8
        '
        Me.DataGridViewTextBoxColumn8.DataPropertyName = "KorisnikOd"
        resources.ApplyResources(Me.DataGridViewTextBoxColumn8, "DataGridViewTextBoxColumn8")
        Me.DataGridViewTextBoxColumn8.Name = "DataGridViewTextBoxColumn8"
        Me.DataGridViewTextBoxColumn8.ReadOnly = True
        '
        'DataGridViewTextBoxColumn9
        '
        Me.DataGridViewTextBoxColumn9.DataPropertyName = "VrijediDo"
        resources.ApplyResources(Me.DataGridViewTextBoxColumn9, "DataGridViewTextBoxColumn9")
        Me.DataGridViewTextBoxColumn9.Name = "DataGridViewTextBoxColumn9"
        Me.DataGridViewTextBoxColumn9.ReadOnly = True
        '
        'VlasnikID
        '
        Me.VlasnikID.DataPropertyName = "VlasnikID"
        resources.ApplyResources(Me.VlasnikID, "VlasnikID")
        Me.VlasnikID.Name = "VlasnikID"
        Me.VlasnikID.ReadOnly = True
        '
        'DataGridViewTextBoxColumn11
        '
        Me.DataGridViewTextBoxColumn11.DataPropertyName = "RazlogNeaktivnosti"
        resources.ApplyResources(Me.DataGridViewTextBoxColumn11, "DataGridViewTextBoxColumn11")
        Me.DataGridViewTextBoxColumn11.Name = "DataGridViewTextBoxColumn11"
        Me.DataGridViewTextBoxColumn11.ReadOnly = True
        '
        'DataGridViewTextBoxColumn12
        '
        Me.DataGridViewTextBoxColumn12.DataPropertyName = "Napomena"
        resources.ApplyResources(Me.DataGridViewTextBoxColumn12, "DataGridViewTextBoxColumn12")
        Me.DataGridViewTextBoxColumn12.Name = "DataGridViewTextBoxColumn12"
        Me.DataGridViewTextBoxColumn12.ReadOnly = True
        '
        'txtPretragaPoImenu
        '
        resources.ApplyResources(Me.txtPretragaPoImenu, "txtPretragaPoImenu")
        Me.txtPretragaPoImenu.Name = "txtPretragaPoImenu"
        Me.txtPretragaPoImenu.TabStop = False
        '
        'lblpretraga
        '
        resources.ApplyResources(Me.lblpretraga, "lblpretraga")
        Me.lblpretraga.ForeColor = System.Drawing.Color.White
        Me.lblpretraga.Name = "lblpretraga"
        '
        'dgLoyalityCard
        '
        Me.dgLoyalityCard.AllowUserToAddRows = False
        Me.dgLoyalityCard.AllowUserToDeleteRows = False
        Me.dgLoyalityCard.AllowUserToResizeColumns = False
        Me.dgLoyalityCard.AllowUserToResizeRows = False
        Me.dgLoyalityCard.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle7.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        DataGridViewCellStyle7.ForeColor = System.Drawing.Color.MidnightBlue
        DataGridViewCellStyle7.SelectionBackColor = System.Drawing.Color.MidnightBlue
        DataGridViewCellStyle7.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle7.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgLoyalityCard.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle7
        Me.dgLoyalityCard.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgLoyalityCard.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Kartica, Me.LoyCardID, Me.DodatniPopustDana, Me.KorisnikID, Me.GrupaID, Me.LimitIznos, Me.LimitTip, Me.IsGrupa, Me.LimitIznosM, Me.Korisnik, Me.PTT, Me.Grad, Me.Adresa, Me.Email, Me.OIB, Me.KorisnikOd, Me.VrijediDo, Me.Aktivan, Me.RazlogNeaktivnosti, Me.Napomena, Me.UserOrg, Me.DatumOrg, Me.UserLast, Me.DatumLast, Me.DopustenaPlacanja, Me.Cjenik, Me.Popust, Me.BrojCjenika, Me.IznosPopusta, Me.SviArtikli, Me.Promjena, Me.SkupljaBodove, Me.RucniOdabir, Me.UnosBrojKartice, Me.UnosIme, Me.UnosOsobniBroj, Me.UnosDrzava})
        Me.dgLoyalityCard.Cursor = System.Windows.Forms.Cursors.Hand
        DataGridViewCellStyle8 = New System.Windows.Forms.DataGridViewCellStyle
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle8.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        DataGridViewCellStyle8.ForeColor = System.Drawing.Color.MidnightBlue
        DataGridViewCellStyle8.SelectionBackColor = System.Drawing.Color.MidnightBlue
        DataGridViewCellStyle8.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle8.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgLoyalityCard.DefaultCellStyle = DataGridViewCellStyle8
        resources.ApplyResources(Me.dgLoyalityCard, "dgLoyalityCard")
        Me.dgLoyalityCard.MultiSelect = False
        Me.dgLoyalityCard.Name = "dgLoyalityCard"
        Me.dgLoyalityCard.ReadOnly = True
        Me.dgLoyalityCard.RowHeadersVisible = False
        Me.dgLoyalityCard.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgLoyalityCard.TabStop = False
        '
        'Kartica
        '
        Me.Kartica.DataPropertyName = "Kartica"
        resources.ApplyResources(Me.Kartica, "Kartica")
        Me.Kartica.Name = "Kartica"
        Me.Kartica.ReadOnly = True
        '
        'LoyCardID
        '
        Me.LoyCardID.DataPropertyName = "LoyCardID"
        resources.ApplyResources(Me.LoyCardID, "LoyCardID")
        Me.LoyCardID.Name = "LoyCardID"
        Me.LoyCardID.ReadOnly = True
        '
        'DodatniPopustDana
        '
        Me.DodatniPopustDana.DataPropertyName = "DodatniPopustDana"
        resources.ApplyResources(Me.DodatniPopustDana, "DodatniPopustDana")
        Me.DodatniPopustDana.Name = "DodatniPopustDana"
        Me.DodatniPopustDana.ReadOnly = True
        '
        'KorisnikID
        '
        Me.KorisnikID.DataPropertyName = "KorisnikID"
        resources.ApplyResources(Me.KorisnikID, "KorisnikID")
        Me.KorisnikID.Name = "KorisnikID"
        Me.KorisnikID.ReadOnly = True
        '
        'GrupaID
        '
        Me.GrupaID.DataPropertyName = "GrupaID"
        resources.ApplyResources(Me.GrupaID, "GrupaID")
        Me.GrupaID.Name = "GrupaID"
        Me.GrupaID.ReadOnly = True
        '
        'LimitIznos
        '
        Me.LimitIznos.DataPropertyName = "LimitIznos"
        resources.ApplyResources(Me.LimitIznos, "LimitIznos")
        Me.LimitIznos.Name = "LimitIznos"
        Me.LimitIznos.ReadOnly = True
        '
        'LimitTip
        '
        Me.LimitTip.DataPropertyName = "LimitTip"
        resources.ApplyResources(Me.LimitTip, "LimitTip")
        Me.LimitTip.Name = "LimitTip"
        Me.LimitTip.ReadOnly = True
        '
        'IsGrupa
        '
        Me.IsGrupa.DataPropertyName = "IsGrupa"
        resources.ApplyResources(Me.IsGrupa, "IsGrupa")
        Me.IsGrupa.Name = "IsGrupa"
        Me.IsGrupa.ReadOnly = True
        '
        'LimitIznosM
        '
        Me.LimitIznosM.DataPropertyName = "LimitIznosM"
        resources.ApplyResources(Me.LimitIznosM, "LimitIznosM")
        Me.LimitIznosM.Name = "LimitIznosM"
        Me.LimitIznosM.ReadOnly = True
        '
        'Korisnik
        '
        Me.Korisnik.DataPropertyName = "NazivKorisnika"
        resources.ApplyResources(Me.Korisnik, "Korisnik")
        Me.Korisnik.Name = "Korisnik"
        Me.Korisnik.ReadOnly = True
        Me.Korisnik.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'PTT
        '
        Me.PTT.DataPropertyName = "PTT"
        resources.ApplyResources(Me.PTT, "PTT")
        Me.PTT.Name = "PTT"
        Me.PTT.ReadOnly = True
        '
        'Grad
        '
        Me.Grad.DataPropertyName = "Grad"
        resources.ApplyResources(Me.Grad, "Grad")
        Me.Grad.Name = "Grad"
        Me.Grad.ReadOnly = True
        '
        'Adresa
        '
        Me.Adresa.DataPropertyName = "AdresaKorisnika"
        resources.ApplyResources(Me.Adresa, "Adresa")
        Me.Adresa.Name = "Adresa"
        Me.Adresa.ReadOnly = True
        '
        'Email
        '
        Me.Email.DataPropertyName = "EmailKorisnika"
        resources.ApplyResources(Me.Email, "Email")
        Me.Email.Name = "Email"
        Me.Email.ReadOnly = True
        '
        'OIB
        '
        Me.OIB.DataPropertyName = "OIBKorisnika"
        resources.ApplyResources(Me.OIB, "OIB")
        Me.OIB.Name = "OIB"
        Me.OIB.ReadOnly = True
        '
        'KorisnikOd
        '
        Me.KorisnikOd.DataPropertyName = "KorisnikOd"
        resources.ApplyResources(Me.KorisnikOd, "KorisnikOd")
        Me.KorisnikOd.Name = "KorisnikOd"
        Me.KorisnikOd.ReadOnly = True
        '
        'VrijediDo
        '
        Me.VrijediDo.DataPropertyName = "VrijediDo"
        resources.ApplyResources(Me.VrijediDo, "VrijediDo")
        Me.VrijediDo.Name = "VrijediDo"
        Me.VrijediDo.ReadOnly = True
        '
        'Aktivan
        '
        Me.Aktivan.DataPropertyName = "Aktivan"
        resources.ApplyResources(Me.Aktivan, "Aktivan")
        Me.Aktivan.Name = "Aktivan"
        Me.Aktivan.ReadOnly = True
        '
        'RazlogNeaktivnosti
        '
        Me.RazlogNeaktivnosti.DataPropertyName = "RazlogNeaktivnosti"
        resources.ApplyResources(Me.RazlogNeaktivnosti, "RazlogNeaktivnosti")
        Me.RazlogNeaktivnosti.Name = "RazlogNeaktivnosti"
        Me.RazlogNeaktivnosti.ReadOnly = True
        '
        'Napomena
        '
        Me.Napomena.DataPropertyName = "Napomena"
        resources.ApplyResources(Me.Napomena, "Napomena")
        Me.Napomena.Name = "Napomena"
        Me.Napomena.ReadOnly = True
        '
        'UserOrg
        '
        Me.UserOrg.DataPropertyName = "UserOrg"
        resources.ApplyResources(Me.UserOrg, "UserOrg")
        Me.UserOrg.Name = "UserOrg"
        Me.UserOrg.ReadOnly = True
        '
        'DatumOrg
        '
        Me.DatumOrg.DataPropertyName = "DatumOrg"
        resources.ApplyResources(Me.DatumOrg, "DatumOrg")
        Me.DatumOrg.Name = "DatumOrg"
        Me.DatumOrg.ReadOnly = True
        '
        'UserLast
        '
        Me.UserLast.DataPropertyName = "UserLast"
        resources.ApplyResources(Me.UserLast, "UserLast")
        Me.UserLast.Name = "UserLast"
        Me.UserLast.ReadOnly = True
        '
        'DatumLast
        '
        Me.DatumLast.DataPropertyName = "DatumLast"
        resources.ApplyResources(Me.DatumLast, "DatumLast")
        Me.DatumLast.Name = "DatumLast"
        Me.DatumLast.ReadOnly = True
        '
        'DopustenaPlacanja
        '
        Me.DopustenaPlacanja.DataPropertyName = "DopustenaPlacanja"
        resources.ApplyResources(Me.DopustenaPlacanja, "DopustenaPlacanja")
        Me.DopustenaPlacanja.Name = "DopustenaPlacanja"
        Me.DopustenaPlacanja.ReadOnly = True
        '
        'Cjenik
        '
        Me.Cjenik.DataPropertyName = "Cjenik"
        resources.ApplyResources(Me.Cjenik, "Cjenik")
        Me.Cjenik.Name = "Cjenik"
        Me.Cjenik.ReadOnly = True
        Me.Cjenik.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Cjenik.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        '
        'Popust
        '
        Me.Popust.DataPropertyName = "Popust"
        resources.ApplyResources(Me.Popust, "Popust")
        Me.Popust.Name = "Popust"
        Me.Popust.ReadOnly = True
        Me.Popust.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Popust.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        '
        'BrojCjenika
        '
        Me.BrojCjenika.DataPropertyName = "BrojCjenika"
        resources.ApplyResources(Me.BrojCjenika, "BrojCjenika")
        Me.BrojCjenika.Name = "BrojCjenika"
        Me.BrojCjenika.ReadOnly = True
        '
        'IznosPopusta
        '
        Me.IznosPopusta.DataPropertyName = "IznosPopusta"
        resources.ApplyResources(Me.IznosPopusta, "IznosPopusta")
        Me.IznosPopusta.Name = "IznosPopusta"
        Me.IznosPopusta.ReadOnly = True
        '
        'SviArtikli
        '
        Me.SviArtikli.DataPropertyName = "SviArtikli"
        resources.ApplyResources(Me.SviArtikli, "SviArtikli")
        Me.SviArtikli.Name = "SviArtikli"
        Me.SviArtikli.ReadOnly = True
        '
        'Promjena
        '
        Me.Promjena.DataPropertyName = "Promjena"
        resources.ApplyResources(Me.Promjena, "Promjena")
        Me.Promjena.Name = "Promjena"
        Me.Promjena.ReadOnly = True
        Me.Promjena.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Promjena.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        '
        'SkupljaBodove
        '
        Me.SkupljaBodove.DataPropertyName = "SkupljaBodove"
        resources.ApplyResources(Me.SkupljaBodove, "SkupljaBodove")
        Me.SkupljaBodove.Name = "SkupljaBodove"
        Me.SkupljaBodove.ReadOnly = True
        Me.SkupljaBodove.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        '
        'RucniOdabir
        '
        Me.RucniOdabir.DataPropertyName = "RucniOdabir"
        resources.ApplyResources(Me.RucniOdabir, "RucniOdabir")
        Me.RucniOdabir.Name = "RucniOdabir"
        Me.RucniOdabir.ReadOnly = True
        '
        'UnosBrojKartice
        '
        Me.UnosBrojKartice.DataPropertyName = "UnosBrojKartice"
        resources.ApplyResources(Me.UnosBrojKartice, "UnosBrojKartice")
        Me.UnosBrojKartice.Name = "UnosBrojKartice"
        Me.UnosBrojKartice.ReadOnly = True
        '
        'UnosIme
        '
        Me.UnosIme.DataPropertyName = "UnosIme"
        resources.ApplyResources(Me.UnosIme, "UnosIme")
        Me.UnosIme.Name = "UnosIme"
        Me.UnosIme.ReadOnly = True
        '
        'UnosOsobniBroj
        '
        Me.UnosOsobniBroj.DataPropertyName = "UnosOsobniBroj"
        resources.ApplyResources(Me.UnosOsobniBroj, "UnosOsobniBroj")
        Me.UnosOsobniBroj.Name = "UnosOsobniBroj"
        Me.UnosOsobniBroj.ReadOnly = True
        '
        'UnosDrzava
        '
        Me.UnosDrzava.DataPropertyName = "UnosDrzava"
        resources.ApplyResources(Me.UnosDrzava, "UnosDrzava")
        Me.UnosDrzava.Name = "UnosDrzava"
        Me.UnosDrzava.ReadOnly = True
        '
        'chkRucniOdabir
        '
        resources.ApplyResources(Me.chkRucniOdabir, "chkRucniOdabir")
        Me.chkRucniOdabir.Cursor = System.Windows.Forms.Cursors.Hand
        Me.chkRucniOdabir.ForeColor = System.Drawing.Color.White
        Me.chkRucniOdabir.Name = "chkRucniOdabir"
        Me.chkRucniOdabir.UseVisualStyleBackColor = True
        '
        'chkSkupljaBodove
        '
        resources.ApplyResources(Me.chkSkupljaBodove, "chkSkupljaBodove")
        Me.chkSkupljaBodove.BackColor = System.Drawing.Color.LightSlateGray
        Me.chkSkupljaBodove.Cursor = System.Windows.Forms.Cursors.Hand
        Me.chkSkupljaBodove.ForeColor = System.Drawing.Color.White
        Me.chkSkupljaBodove.Name = "chkSkupljaBodove"
        Me.chkSkupljaBodove.UseVisualStyleBackColor = False
        '
        'lblmyKarticaNoviUnos
        '
        resources.ApplyResources(Me.lblmyKarticaNoviUnos, "lblmyKarticaNoviUnos")
        Me.lblmyKarticaNoviUnos.ForeColor = System.Drawing.Color.White
        Me.lblmyKarticaNoviUnos.Name = "lblmyKarticaNoviUnos"
        '
        'lblmyKartica
        '
        resources.ApplyResources(Me.lblmyKartica, "lblmyKartica")
        Me.lblmyKartica.ForeColor = System.Drawing.Color.White
        Me.lblmyKartica.Name = "lblmyKartica"
        '
        'chkSviArtikli
        '
        resources.ApplyResources(Me.chkSviArtikli, "chkSviArtikli")
        Me.chkSviArtikli.Cursor = System.Windows.Forms.Cursors.Hand
        Me.chkSviArtikli.ForeColor = System.Drawing.Color.White
        Me.chkSviArtikli.Name = "chkSviArtikli"
        Me.chkSviArtikli.UseVisualStyleBackColor = True
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.cboCijena)
        Me.GroupBox4.Controls.Add(Me.rbCijena)
        resources.ApplyResources(Me.GroupBox4, "GroupBox4")
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.TabStop = False
        '
        'cboCijena
        '
        Me.cboCijena.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cboCijena.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cboCijena, "cboCijena")
        Me.cboCijena.FormattingEnabled = True
        Me.cboCijena.Items.AddRange(New Object() {resources.GetString("cboCijena.Items"), resources.GetString("cboCijena.Items1"), resources.GetString("cboCijena.Items2"), resources.GetString("cboCijena.Items3"), resources.GetString("cboCijena.Items4")})
        Me.cboCijena.Name = "cboCijena"
        '
        'rbCijena
        '
        resources.ApplyResources(Me.rbCijena, "rbCijena")
        Me.rbCijena.BackColor = System.Drawing.Color.LightSlateGray
        Me.rbCijena.Cursor = System.Windows.Forms.Cursors.Hand
        Me.rbCijena.ForeColor = System.Drawing.Color.White
        Me.rbCijena.Name = "rbCijena"
        Me.rbCijena.TabStop = True
        Me.rbCijena.UseVisualStyleBackColor = False
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.rbPopust)
        Me.GroupBox5.Controls.Add(Me.Label1)
        Me.GroupBox5.Controls.Add(Me.nudPopust)
        resources.ApplyResources(Me.GroupBox5, "GroupBox5")
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.TabStop = False
        '
        'rbPopust
        '
        resources.ApplyResources(Me.rbPopust, "rbPopust")
        Me.rbPopust.BackColor = System.Drawing.Color.LightSlateGray
        Me.rbPopust.Checked = True
        Me.rbPopust.Cursor = System.Windows.Forms.Cursors.Hand
        Me.rbPopust.ForeColor = System.Drawing.Color.White
        Me.rbPopust.Name = "rbPopust"
        Me.rbPopust.TabStop = True
        Me.rbPopust.UseVisualStyleBackColor = False
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Name = "Label1"
        '
        'nudPopust
        '
        Me.nudPopust.DecimalPlaces = 2
        resources.ApplyResources(Me.nudPopust, "nudPopust")
        Me.nudPopust.Name = "nudPopust"
        '
        'GroupBox6
        '
        Me.GroupBox6.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox6.Controls.Add(Me.lblrazlog)
        Me.GroupBox6.Controls.Add(Me.txtRazlogNeaktivnosti)
        Me.GroupBox6.Controls.Add(Me.picAktivan)
        Me.GroupBox6.Controls.Add(Me.picNeaktivan)
        Me.GroupBox6.Controls.Add(Me.rbAktivanNE)
        Me.GroupBox6.Controls.Add(Me.rbAktivanDA)
        resources.ApplyResources(Me.GroupBox6, "GroupBox6")
        Me.GroupBox6.ForeColor = System.Drawing.Color.White
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.TabStop = False
        '
        'lblrazlog
        '
        resources.ApplyResources(Me.lblrazlog, "lblrazlog")
        Me.lblrazlog.BackColor = System.Drawing.Color.Transparent
        Me.lblrazlog.ForeColor = System.Drawing.Color.White
        Me.lblrazlog.Name = "lblrazlog"
        '
        'txtRazlogNeaktivnosti
        '
        resources.ApplyResources(Me.txtRazlogNeaktivnosti, "txtRazlogNeaktivnosti")
        Me.txtRazlogNeaktivnosti.Name = "txtRazlogNeaktivnosti"
        '
        'picAktivan
        '
        Me.picAktivan.Image = My.Resources.Resources.green_button_32x32
        resources.ApplyResources(Me.picAktivan, "picAktivan")
        Me.picAktivan.Name = "picAktivan"
        Me.picAktivan.TabStop = False
        '
        'picNeaktivan
        '
        Me.picNeaktivan.Image = My.Resources.Resources.red_button_32x32
        resources.ApplyResources(Me.picNeaktivan, "picNeaktivan")
        Me.picNeaktivan.Name = "picNeaktivan"
        Me.picNeaktivan.TabStop = False
        '
        'rbAktivanNE
        '
        resources.ApplyResources(Me.rbAktivanNE, "rbAktivanNE")
        Me.rbAktivanNE.Cursor = System.Windows.Forms.Cursors.Hand
        Me.rbAktivanNE.ForeColor = System.Drawing.Color.White
        Me.rbAktivanNE.Name = "rbAktivanNE"
        Me.rbAktivanNE.UseVisualStyleBackColor = True
        '
        'rbAktivanDA
        '
        resources.ApplyResources(Me.rbAktivanDA, "rbAktivanDA")
        Me.rbAktivanDA.Checked = True
        Me.rbAktivanDA.Cursor = System.Windows.Forms.Cursors.Hand
        Me.rbAktivanDA.ForeColor = System.Drawing.Color.White
        Me.rbAktivanDA.Name = "rbAktivanDA"
        Me.rbAktivanDA.TabStop = True
        Me.rbAktivanDA.UseVisualStyleBackColor = True
        '
        'dgv
        '
        Me.dgv.AllowUserToAddRows = False
        Me.dgv.AllowUserToDeleteRows = False
        Me.dgv.AllowUserToResizeColumns = False
        Me.dgv.AllowUserToResizeRows = False
        Me.dgv.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle3 = New System.Windows.Forms.DataGridViewCellStyle
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgv.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me.dgv.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgv.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Odabir, Me.ID, Me.Naziv})
        Me.dgv.Cursor = System.Windows.Forms.Cursors.Hand
        DataGridViewCellStyle4 = New System.Windows.Forms.DataGridViewCellStyle
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.Color.MidnightBlue
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.Color.White
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgv.DefaultCellStyle = DataGridViewCellStyle4
        resources.ApplyResources(Me.dgv, "dgv")
        Me.dgv.GridColor = System.Drawing.Color.LightSteelBlue
        Me.dgv.MultiSelect = False
        Me.dgv.Name = "dgv"
        Me.dgv.ReadOnly = True
        Me.dgv.RowHeadersVisible = False
        DataGridViewCellStyle5 = New System.Windows.Forms.DataGridViewCellStyle
        DataGridViewCellStyle5.ForeColor = System.Drawing.Color.MidnightBlue
        Me.dgv.RowsDefaultCellStyle = DataGridViewCellStyle5
        Me.dgv.RowTemplate.Height = 18
        Me.dgv.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgv.TabStop = False
        '
        'Odabir
        '
        DataGridViewCellStyle6 = New System.Windows.Forms.DataGridViewCellStyle
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle6.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        DataGridViewCellStyle6.NullValue = False
        Me.Odabir.DefaultCellStyle = DataGridViewCellStyle6
        resources.ApplyResources(Me.Odabir, "Odabir")
        Me.Odabir.Name = "Odabir"
        Me.Odabir.ReadOnly = True
        '
        'ID
        '
        Me.ID.DataPropertyName = "ID"
        resources.ApplyResources(Me.ID, "ID")
        Me.ID.Name = "ID"
        Me.ID.ReadOnly = True
        Me.ID.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ID.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Naziv
        '
        Me.Naziv.DataPropertyName = "Naziv"
        DataGridViewCellStyle7 = New System.Windows.Forms.DataGridViewCellStyle
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.Naziv.DefaultCellStyle = DataGridViewCellStyle7
        resources.ApplyResources(Me.Naziv, "Naziv")
        Me.Naziv.Name = "Naziv"
        Me.Naziv.ReadOnly = True
        Me.Naziv.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'cboRFIDPort
        '
        Me.cboRFIDPort.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cboRFIDPort.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboRFIDPort.ForeColor = System.Drawing.Color.MidnightBlue
        Me.cboRFIDPort.FormattingEnabled = True
        Me.cboRFIDPort.Items.AddRange(New Object() {resources.GetString("cboRFIDPort.Items"), resources.GetString("cboRFIDPort.Items1"), resources.GetString("cboRFIDPort.Items2"), resources.GetString("cboRFIDPort.Items3"), resources.GetString("cboRFIDPort.Items4"), resources.GetString("cboRFIDPort.Items5"), resources.GetString("cboRFIDPort.Items6"), resources.GetString("cboRFIDPort.Items7"), resources.GetString("cboRFIDPort.Items8"), resources.GetString("cboRFIDPort.Items9"), resources.GetString("cboRFIDPort.Items10"), resources.GetString("cboRFIDPort.Items11"), resources.GetString("cboRFIDPort.Items12"), resources.GetString("cboRFIDPort.Items13"), resources.GetString("cboRFIDPort.Items14")})
        resources.ApplyResources(Me.cboRFIDPort, "cboRFIDPort")
        Me.cboRFIDPort.Name = "cboRFIDPort"
        '
        'btnProcitajRFID
        '
        Me.btnProcitajRFID.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnProcitajRFID.ForeColor = System.Drawing.Color.MidnightBlue
        resources.ApplyResources(Me.btnProcitajRFID, "btnProcitajRFID")
        Me.btnProcitajRFID.Name = "btnProcitajRFID"
        Me.btnProcitajRFID.UseVisualStyleBackColor = True
        '
        'nudPTT
        '
        resources.ApplyResources(Me.nudPTT, "nudPTT")
        Me.nudPTT.Maximum = New Decimal(New Integer() {999999999, 0, 0, 0})
        Me.nudPTT.Name = "nudPTT"
        Me.nudPTT.Value = New Decimal(New Integer() {10000, 0, 0, 0})
        '
        'txtGrad
        '
        resources.ApplyResources(Me.txtGrad, "txtGrad")
        Me.txtGrad.Name = "txtGrad"
        '
        'lblgrad
        '
        resources.ApplyResources(Me.lblgrad, "lblgrad")
        Me.lblgrad.ForeColor = System.Drawing.Color.White
        Me.lblgrad.Name = "lblgrad"
        '
        'txtNapomena
        '
        resources.ApplyResources(Me.txtNapomena, "txtNapomena")
        Me.txtNapomena.Name = "txtNapomena"
        '
        'dtpVrijediDo
        '
        Me.dtpVrijediDo.Cursor = System.Windows.Forms.Cursors.Hand
        Me.dtpVrijediDo.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        resources.ApplyResources(Me.dtpVrijediDo, "dtpVrijediDo")
        Me.dtpVrijediDo.Name = "dtpVrijediDo"
        '
        'dtpKorisnikOd
        '
        Me.dtpKorisnikOd.Cursor = System.Windows.Forms.Cursors.Hand
        Me.dtpKorisnikOd.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        resources.ApplyResources(Me.dtpKorisnikOd, "dtpKorisnikOd")
        Me.dtpKorisnikOd.Name = "dtpKorisnikOd"
        '
        'txtOIB
        '
        resources.ApplyResources(Me.txtOIB, "txtOIB")
        Me.txtOIB.Name = "txtOIB"
        '
        'txtEmail
        '
        resources.ApplyResources(Me.txtEmail, "txtEmail")
        Me.txtEmail.Name = "txtEmail"
        '
        'txtAdresa
        '
        resources.ApplyResources(Me.txtAdresa, "txtAdresa")
        Me.txtAdresa.Name = "txtAdresa"
        '
        'txtKorisnik
        '
        resources.ApplyResources(Me.txtKorisnik, "txtKorisnik")
        Me.txtKorisnik.Name = "txtKorisnik"
        '
        'txtKartica
        '
        resources.ApplyResources(Me.txtKartica, "txtKartica")
        Me.txtKartica.Name = "txtKartica"
        '
        'lblnapomena
        '
        resources.ApplyResources(Me.lblnapomena, "lblnapomena")
        Me.lblnapomena.ForeColor = System.Drawing.Color.White
        Me.lblnapomena.Name = "lblnapomena"
        '
        'lblvrijedido
        '
        resources.ApplyResources(Me.lblvrijedido, "lblvrijedido")
        Me.lblvrijedido.ForeColor = System.Drawing.Color.White
        Me.lblvrijedido.Name = "lblvrijedido"
        '
        'lblvrijediod
        '
        resources.ApplyResources(Me.lblvrijediod, "lblvrijediod")
        Me.lblvrijediod.ForeColor = System.Drawing.Color.White
        Me.lblvrijediod.Name = "lblvrijediod"
        '
        'lbloib
        '
        resources.ApplyResources(Me.lbloib, "lbloib")
        Me.lbloib.ForeColor = System.Drawing.Color.White
        Me.lbloib.Name = "lbloib"
        '
        'lblmail
        '
        resources.ApplyResources(Me.lblmail, "lblmail")
        Me.lblmail.ForeColor = System.Drawing.Color.White
        Me.lblmail.Name = "lblmail"
        '
        'lbladresa
        '
        resources.ApplyResources(Me.lbladresa, "lbladresa")
        Me.lbladresa.ForeColor = System.Drawing.Color.White
        Me.lbladresa.Name = "lbladresa"
        '
        'lblkorisnik
        '
        resources.ApplyResources(Me.lblkorisnik, "lblkorisnik")
        Me.lblkorisnik.ForeColor = System.Drawing.Color.White
        Me.lblkorisnik.Name = "lblkorisnik"
        '
        'lblkartica
        '
        resources.ApplyResources(Me.lblkartica, "lblkartica")
        Me.lblkartica.ForeColor = System.Drawing.Color.White
        Me.lblkartica.Name = "lblkartica"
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
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        resources.ApplyResources(Me.TabControl1, "TabControl1")
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        '
        'TabPage1
        '
        Me.TabPage1.BackColor = System.Drawing.Color.LightSlateGray
        Me.TabPage1.Controls.Add(Me.grbLimiti)
        Me.TabPage1.Controls.Add(Me.lblgrupa)
        Me.TabPage1.Controls.Add(Me.cboLoyGrupa)
        Me.TabPage1.Controls.Add(Me.lblPort)
        Me.TabPage1.Controls.Add(Me.gboxplacanja)
        Me.TabPage1.Controls.Add(Me.txtKartica)
        Me.TabPage1.Controls.Add(Me.lblkartica)
        Me.TabPage1.Controls.Add(Me.lblmyKarticaNoviUnos)
        Me.TabPage1.Controls.Add(Me.lblkorisnik)
        Me.TabPage1.Controls.Add(Me.lblmyKartica)
        Me.TabPage1.Controls.Add(Me.lbladresa)
        Me.TabPage1.Controls.Add(Me.chkSviArtikli)
        Me.TabPage1.Controls.Add(Me.lblmail)
        Me.TabPage1.Controls.Add(Me.lbloib)
        Me.TabPage1.Controls.Add(Me.lblvrijediod)
        Me.TabPage1.Controls.Add(Me.GroupBox4)
        Me.TabPage1.Controls.Add(Me.GroupBox6)
        Me.TabPage1.Controls.Add(Me.GroupBox5)
        Me.TabPage1.Controls.Add(Me.lblvrijedido)
        Me.TabPage1.Controls.Add(Me.lblnapomena)
        Me.TabPage1.Controls.Add(Me.cboRFIDPort)
        Me.TabPage1.Controls.Add(Me.txtKorisnik)
        Me.TabPage1.Controls.Add(Me.btnProcitajRFID)
        Me.TabPage1.Controls.Add(Me.txtAdresa)
        Me.TabPage1.Controls.Add(Me.nudPTT)
        Me.TabPage1.Controls.Add(Me.txtEmail)
        Me.TabPage1.Controls.Add(Me.txtGrad)
        Me.TabPage1.Controls.Add(Me.txtOIB)
        Me.TabPage1.Controls.Add(Me.lblgrad)
        Me.TabPage1.Controls.Add(Me.dtpKorisnikOd)
        Me.TabPage1.Controls.Add(Me.txtNapomena)
        Me.TabPage1.Controls.Add(Me.dtpVrijediDo)
        resources.ApplyResources(Me.TabPage1, "TabPage1")
        Me.TabPage1.Name = "TabPage1"
        '
        'grbLimiti
        '
        Me.grbLimiti.Controls.Add(Me.Label4)
        Me.grbLimiti.Controls.Add(Me.Label3)
        Me.grbLimiti.Controls.Add(Me.Label2)
        Me.grbLimiti.Controls.Add(Me.cboTipLimita)
        Me.grbLimiti.Controls.Add(Me.nudLimitM)
        Me.grbLimiti.Controls.Add(Me.nudLimitD)
        Me.grbLimiti.ForeColor = System.Drawing.Color.White
        resources.ApplyResources(Me.grbLimiti, "grbLimiti")
        Me.grbLimiti.Name = "grbLimiti"
        Me.grbLimiti.TabStop = False
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.ForeColor = System.Drawing.Color.White
        Me.Label4.Name = "Label4"
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.ForeColor = System.Drawing.Color.White
        Me.Label3.Name = "Label3"
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.ForeColor = System.Drawing.Color.White
        Me.Label2.Name = "Label2"
        '
        'cboTipLimita
        '
        Me.cboTipLimita.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cboTipLimita.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTipLimita.ForeColor = System.Drawing.Color.MidnightBlue
        Me.cboTipLimita.FormattingEnabled = True
        Me.cboTipLimita.Items.AddRange(New Object() {resources.GetString("cboTipLimita.Items"), resources.GetString("cboTipLimita.Items1")})
        resources.ApplyResources(Me.cboTipLimita, "cboTipLimita")
        Me.cboTipLimita.Name = "cboTipLimita"
        '
        'nudLimitM
        '
        Me.nudLimitM.DecimalPlaces = 2
        resources.ApplyResources(Me.nudLimitM, "nudLimitM")
        Me.nudLimitM.Maximum = New Decimal(New Integer() {9999999, 0, 0, 0})
        Me.nudLimitM.Name = "nudLimitM"
        '
        'nudLimitD
        '
        Me.nudLimitD.DecimalPlaces = 2
        resources.ApplyResources(Me.nudLimitD, "nudLimitD")
        Me.nudLimitD.Maximum = New Decimal(New Integer() {9999999, 0, 0, 0})
        Me.nudLimitD.Name = "nudLimitD"
        '
        'lblgrupa
        '
        resources.ApplyResources(Me.lblgrupa, "lblgrupa")
        Me.lblgrupa.ForeColor = System.Drawing.Color.White
        Me.lblgrupa.Name = "lblgrupa"
        '
        'cboLoyGrupa
        '
        Me.cboLoyGrupa.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cboLoyGrupa.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLoyGrupa.ForeColor = System.Drawing.Color.MidnightBlue
        Me.cboLoyGrupa.FormattingEnabled = True
        resources.ApplyResources(Me.cboLoyGrupa, "cboLoyGrupa")
        Me.cboLoyGrupa.Name = "cboLoyGrupa"
        '
        'lblPort
        '
        resources.ApplyResources(Me.lblPort, "lblPort")
        Me.lblPort.ForeColor = System.Drawing.Color.White
        Me.lblPort.Name = "lblPort"
        '
        'gboxplacanja
        '
        Me.gboxplacanja.Controls.Add(Me.dgv)
        resources.ApplyResources(Me.gboxplacanja, "gboxplacanja")
        Me.gboxplacanja.Name = "gboxplacanja"
        Me.gboxplacanja.TabStop = False
        '
        'TabPage3
        '
        Me.TabPage3.BackColor = System.Drawing.Color.LightSlateGray
        Me.TabPage3.Controls.Add(Me.gbRucniOdabir)
        Me.TabPage3.Controls.Add(Me.chkRucniOdabir)
        Me.TabPage3.Controls.Add(Me.chkSkupljaBodove)
        resources.ApplyResources(Me.TabPage3, "TabPage3")
        Me.TabPage3.Name = "TabPage3"
        '
        'gbRucniOdabir
        '
        Me.gbRucniOdabir.Controls.Add(Me.chkUnosDrzave)
        Me.gbRucniOdabir.Controls.Add(Me.chkUnosOsobniBroj)
        Me.gbRucniOdabir.Controls.Add(Me.chkUnosIme)
        Me.gbRucniOdabir.Controls.Add(Me.chkUnosBrojKartice)
        resources.ApplyResources(Me.gbRucniOdabir, "gbRucniOdabir")
        Me.gbRucniOdabir.Name = "gbRucniOdabir"
        Me.gbRucniOdabir.TabStop = False
        '
        'chkUnosDrzave
        '
        resources.ApplyResources(Me.chkUnosDrzave, "chkUnosDrzave")
        Me.chkUnosDrzave.Cursor = System.Windows.Forms.Cursors.Hand
        Me.chkUnosDrzave.ForeColor = System.Drawing.Color.White
        Me.chkUnosDrzave.Name = "chkUnosDrzave"
        Me.chkUnosDrzave.UseVisualStyleBackColor = True
        '
        'chkUnosOsobniBroj
        '
        resources.ApplyResources(Me.chkUnosOsobniBroj, "chkUnosOsobniBroj")
        Me.chkUnosOsobniBroj.Cursor = System.Windows.Forms.Cursors.Hand
        Me.chkUnosOsobniBroj.ForeColor = System.Drawing.Color.White
        Me.chkUnosOsobniBroj.Name = "chkUnosOsobniBroj"
        Me.chkUnosOsobniBroj.UseVisualStyleBackColor = True
        '
        'chkUnosIme
        '
        resources.ApplyResources(Me.chkUnosIme, "chkUnosIme")
        Me.chkUnosIme.Cursor = System.Windows.Forms.Cursors.Hand
        Me.chkUnosIme.ForeColor = System.Drawing.Color.White
        Me.chkUnosIme.Name = "chkUnosIme"
        Me.chkUnosIme.UseVisualStyleBackColor = True
        '
        'chkUnosBrojKartice
        '
        resources.ApplyResources(Me.chkUnosBrojKartice, "chkUnosBrojKartice")
        Me.chkUnosBrojKartice.Cursor = System.Windows.Forms.Cursors.Hand
        Me.chkUnosBrojKartice.ForeColor = System.Drawing.Color.White
        Me.chkUnosBrojKartice.Name = "chkUnosBrojKartice"
        Me.chkUnosBrojKartice.UseVisualStyleBackColor = True
        '
        'TabPage2
        '
        Me.TabPage2.BackColor = System.Drawing.Color.LightSlateGray
        Me.TabPage2.Controls.Add(Me.Label13)
        Me.TabPage2.Controls.Add(Me.cboVrstaDodatnogPopusta)
        Me.TabPage2.Controls.Add(Me.nudIDPopust)
        Me.TabPage2.Controls.Add(Me.Label38)
        Me.TabPage2.Controls.Add(Me.nudPopustDodatno)
        Me.TabPage2.Controls.Add(Me.Label37)
        Me.TabPage2.Controls.Add(Me.btnBrisiLoyPopust)
        Me.TabPage2.Controls.Add(Me.btnSpremiLoyPopust)
        Me.TabPage2.Controls.Add(Me.dgvPopust)
        Me.TabPage2.Controls.Add(Me.nudMax)
        Me.TabPage2.Controls.Add(Me.Label36)
        Me.TabPage2.Controls.Add(Me.chkAktivno)
        Me.TabPage2.Controls.Add(Me.nudMin)
        Me.TabPage2.Controls.Add(Me.Label35)
        Me.TabPage2.Controls.Add(Me.Label12)
        Me.TabPage2.Controls.Add(Me.nudPopustDani)
        Me.TabPage2.Controls.Add(Me.Label11)
        resources.ApplyResources(Me.TabPage2, "TabPage2")
        Me.TabPage2.Name = "TabPage2"
        '
        'Label13
        '
        resources.ApplyResources(Me.Label13, "Label13")
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        Me.Label13.ForeColor = System.Drawing.Color.White
        Me.Label13.Name = "Label13"
        '
        'cboVrstaDodatnogPopusta
        '
        Me.cboVrstaDodatnogPopusta.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cboVrstaDodatnogPopusta.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cboVrstaDodatnogPopusta, "cboVrstaDodatnogPopusta")
        Me.cboVrstaDodatnogPopusta.FormattingEnabled = True
        Me.cboVrstaDodatnogPopusta.Items.AddRange(New Object() {resources.GetString("cboVrstaDodatnogPopusta.Items"), resources.GetString("cboVrstaDodatnogPopusta.Items1"), resources.GetString("cboVrstaDodatnogPopusta.Items2")})
        Me.cboVrstaDodatnogPopusta.Name = "cboVrstaDodatnogPopusta"
        '
        'nudIDPopust
        '
        resources.ApplyResources(Me.nudIDPopust, "nudIDPopust")
        Me.nudIDPopust.Maximum = New Decimal(New Integer() {-1486618625, 232830643, 0, 0})
        Me.nudIDPopust.Name = "nudIDPopust"
        '
        'Label38
        '
        resources.ApplyResources(Me.Label38, "Label38")
        Me.Label38.BackColor = System.Drawing.Color.Transparent
        Me.Label38.ForeColor = System.Drawing.Color.White
        Me.Label38.Name = "Label38"
        '
        'nudPopustDodatno
        '
        Me.nudPopustDodatno.DecimalPlaces = 2
        resources.ApplyResources(Me.nudPopustDodatno, "nudPopustDodatno")
        Me.nudPopustDodatno.Name = "nudPopustDodatno"
        '
        'Label37
        '
        resources.ApplyResources(Me.Label37, "Label37")
        Me.Label37.BackColor = System.Drawing.Color.Transparent
        Me.Label37.ForeColor = System.Drawing.Color.White
        Me.Label37.Name = "Label37"
        '
        'btnBrisiLoyPopust
        '
        Me.btnBrisiLoyPopust.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnBrisiLoyPopust.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnBrisiLoyPopust.ForeColor = System.Drawing.Color.Navy
        resources.ApplyResources(Me.btnBrisiLoyPopust, "btnBrisiLoyPopust")
        Me.btnBrisiLoyPopust.Name = "btnBrisiLoyPopust"
        Me.btnBrisiLoyPopust.TabStop = False
        Me.btnBrisiLoyPopust.UseVisualStyleBackColor = True
        '
        'btnSpremiLoyPopust
        '
        Me.btnSpremiLoyPopust.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnSpremiLoyPopust.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnSpremiLoyPopust.ForeColor = System.Drawing.Color.Navy
        Me.btnSpremiLoyPopust.Image = My.Resources.Resources.Actions_save_all_icon
        resources.ApplyResources(Me.btnSpremiLoyPopust, "btnSpremiLoyPopust")
        Me.btnSpremiLoyPopust.Name = "btnSpremiLoyPopust"
        Me.btnSpremiLoyPopust.UseVisualStyleBackColor = True
        '
        'dgvPopust
        '
        Me.dgvPopust.AllowUserToAddRows = False
        Me.dgvPopust.AllowUserToDeleteRows = False
        Me.dgvPopust.AllowUserToResizeColumns = False
        Me.dgvPopust.AllowUserToResizeRows = False
        Me.dgvPopust.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle9 = New System.Windows.Forms.DataGridViewCellStyle
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle9.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        DataGridViewCellStyle9.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle9.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle9.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle9.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvPopust.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle9
        Me.dgvPopust.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvPopust.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.IDPopust, Me.Min, Me.Max, Me.Popust1, Me.Aktivno, Me.VrstaPopusta})
        Me.dgvPopust.Cursor = System.Windows.Forms.Cursors.Hand
        DataGridViewCellStyle10 = New System.Windows.Forms.DataGridViewCellStyle
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle10.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        DataGridViewCellStyle10.ForeColor = System.Drawing.Color.MidnightBlue
        DataGridViewCellStyle10.SelectionBackColor = System.Drawing.Color.MidnightBlue
        DataGridViewCellStyle10.SelectionForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle10.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvPopust.DefaultCellStyle = DataGridViewCellStyle10
        Me.dgvPopust.GridColor = System.Drawing.Color.LightSteelBlue
        resources.ApplyResources(Me.dgvPopust, "dgvPopust")
        Me.dgvPopust.MultiSelect = False
        Me.dgvPopust.Name = "dgvPopust"
        Me.dgvPopust.ReadOnly = True
        Me.dgvPopust.RowHeadersVisible = False
        Me.dgvPopust.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvPopust.TabStop = False
        '
        'IDPopust
        '
        Me.IDPopust.DataPropertyName = "IDPopust"
        resources.ApplyResources(Me.IDPopust, "IDPopust")
        Me.IDPopust.Name = "IDPopust"
        Me.IDPopust.ReadOnly = True
        '
        'Min
        '
        Me.Min.DataPropertyName = "Min"
        DataGridViewCellStyle11 = New System.Windows.Forms.DataGridViewCellStyle
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle11.Format = "N2"
        DataGridViewCellStyle11.NullValue = "0"
        Me.Min.DefaultCellStyle = DataGridViewCellStyle11
        resources.ApplyResources(Me.Min, "Min")
        Me.Min.Name = "Min"
        Me.Min.ReadOnly = True
        Me.Min.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Max
        '
        Me.Max.DataPropertyName = "Max"
        DataGridViewCellStyle12 = New System.Windows.Forms.DataGridViewCellStyle
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle12.Format = "N2"
        DataGridViewCellStyle12.NullValue = "0"
        Me.Max.DefaultCellStyle = DataGridViewCellStyle12
        resources.ApplyResources(Me.Max, "Max")
        Me.Max.Name = "Max"
        Me.Max.ReadOnly = True
        Me.Max.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Popust1
        '
        Me.Popust1.DataPropertyName = "Popust1"
        DataGridViewCellStyle8 = New System.Windows.Forms.DataGridViewCellStyle
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle8.Format = "N2"
        DataGridViewCellStyle8.NullValue = "0"
        Me.Popust1.DefaultCellStyle = DataGridViewCellStyle8
        resources.ApplyResources(Me.Popust1, "Popust1")
        Me.Popust1.Name = "Popust1"
        Me.Popust1.ReadOnly = True
        Me.Popust1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Aktivno
        '
        Me.Aktivno.DataPropertyName = "Aktivno"
        resources.ApplyResources(Me.Aktivno, "Aktivno")
        Me.Aktivno.Name = "Aktivno"
        Me.Aktivno.ReadOnly = True
        '
        'VrstaPopusta
        '
        Me.VrstaPopusta.DataPropertyName = "VrstaPopusta"
        resources.ApplyResources(Me.VrstaPopusta, "VrstaPopusta")
        Me.VrstaPopusta.Name = "VrstaPopusta"
        Me.VrstaPopusta.ReadOnly = True
        '
        'nudMax
        '
        Me.nudMax.DecimalPlaces = 2
        resources.ApplyResources(Me.nudMax, "nudMax")
        Me.nudMax.Maximum = New Decimal(New Integer() {1410065407, 2, 0, 0})
        Me.nudMax.Name = "nudMax"
        '
        'Label36
        '
        resources.ApplyResources(Me.Label36, "Label36")
        Me.Label36.BackColor = System.Drawing.Color.Transparent
        Me.Label36.ForeColor = System.Drawing.Color.White
        Me.Label36.Name = "Label36"
        '
        'chkAktivno
        '
        Me.chkAktivno.Cursor = System.Windows.Forms.Cursors.Hand
        Me.chkAktivno.ForeColor = System.Drawing.Color.White
        resources.ApplyResources(Me.chkAktivno, "chkAktivno")
        Me.chkAktivno.Name = "chkAktivno"
        Me.chkAktivno.UseVisualStyleBackColor = True
        '
        'nudMin
        '
        Me.nudMin.DecimalPlaces = 2
        resources.ApplyResources(Me.nudMin, "nudMin")
        Me.nudMin.Maximum = New Decimal(New Integer() {1410065407, 2, 0, 0})
        Me.nudMin.Name = "nudMin"
        '
        'Label35
        '
        resources.ApplyResources(Me.Label35, "Label35")
        Me.Label35.BackColor = System.Drawing.Color.Transparent
        Me.Label35.ForeColor = System.Drawing.Color.White
        Me.Label35.Name = "Label35"
        '
        'Label12
        '
        resources.ApplyResources(Me.Label12, "Label12")
        Me.Label12.ForeColor = System.Drawing.Color.White
        Me.Label12.Name = "Label12"
        '
        'nudPopustDani
        '
        Me.nudPopustDani.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me.nudPopustDani, "nudPopustDani")
        Me.nudPopustDani.Maximum = New Decimal(New Integer() {9999, 0, 0, 0})
        Me.nudPopustDani.Name = "nudPopustDani"
        '
        'Label11
        '
        resources.ApplyResources(Me.Label11, "Label11")
        Me.Label11.ForeColor = System.Drawing.Color.White
        Me.Label11.Name = "Label11"
        '
        'gb_odabir
        '
        Me.gb_odabir.Controls.Add(Me.rbLoyalityGrupe)
        Me.gb_odabir.Controls.Add(Me.rbLoyalityCard)
        Me.gb_odabir.ForeColor = System.Drawing.Color.White
        resources.ApplyResources(Me.gb_odabir, "gb_odabir")
        Me.gb_odabir.Name = "gb_odabir"
        Me.gb_odabir.TabStop = False
        '
        'rbLoyalityGrupe
        '
        resources.ApplyResources(Me.rbLoyalityGrupe, "rbLoyalityGrupe")
        Me.rbLoyalityGrupe.Cursor = System.Windows.Forms.Cursors.Hand
        Me.rbLoyalityGrupe.ForeColor = System.Drawing.Color.White
        Me.rbLoyalityGrupe.Name = "rbLoyalityGrupe"
        Me.rbLoyalityGrupe.UseVisualStyleBackColor = True
        '
        'rbLoyalityCard
        '
        resources.ApplyResources(Me.rbLoyalityCard, "rbLoyalityCard")
        Me.rbLoyalityCard.Checked = True
        Me.rbLoyalityCard.Cursor = System.Windows.Forms.Cursors.Hand
        Me.rbLoyalityCard.ForeColor = System.Drawing.Color.White
        Me.rbLoyalityCard.Name = "rbLoyalityCard"
        Me.rbLoyalityCard.TabStop = True
        Me.rbLoyalityCard.UseVisualStyleBackColor = True
        '
        'btn_LoySRVInfo
        '
        Me.btn_LoySRVInfo.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btn_LoySRVInfo.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btn_LoySRVInfo.ForeColor = System.Drawing.Color.MidnightBlue
        Me.btn_LoySRVInfo.Image = My.Resources.Resources.money_32x32
        resources.ApplyResources(Me.btn_LoySRVInfo, "btn_LoySRVInfo")
        Me.btn_LoySRVInfo.Name = "btn_LoySRVInfo"
        Me.btn_LoySRVInfo.TabStop = False
        Me.btn_LoySRVInfo.UseVisualStyleBackColor = True
        '
        'frmLoyalityCard
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightSlateGray
        Me.Controls.Add(Me.btn_LoySRVInfo)
        Me.Controls.Add(Me.gb_odabir)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.btnNoviUnos)
        Me.Controls.Add(Me.btnOdustani)
        Me.Controls.Add(Me.btnBrisi)
        Me.Controls.Add(Me.btnSpremi)
        Me.Controls.Add(Me.GroupBox1)
        Me.DoubleBuffered = True
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.Name = "frmLoyalityCard"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.dgLoyalityOwner, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgLoyalityCard, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        CType(Me.nudPopust, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        CType(Me.picAktivan, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picNeaktivan, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgv, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudPTT, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.grbLimiti.ResumeLayout(False)
        Me.grbLimiti.PerformLayout()
        CType(Me.nudLimitM, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLimitD, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gboxplacanja.ResumeLayout(False)
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage3.PerformLayout()
        Me.gbRucniOdabir.ResumeLayout(False)
        Me.gbRucniOdabir.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        CType(Me.nudIDPopust, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudPopustDodatno, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvPopust, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudMax, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudMin, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudPopustDani, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gb_odabir.ResumeLayout(False)
        Me.gb_odabir.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
End Class
