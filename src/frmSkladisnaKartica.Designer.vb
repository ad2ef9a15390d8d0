Partial Class frmSkladisnaKartica
    Inherits DevExpress.XtraEditors.XtraForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSkladisnaKartica))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.chkZbirniPrikaz = New System.Windows.Forms.CheckBox()
        Me.lblNapomenaSaldo = New System.Windows.Forms.Label()
        Me.nudGodina = New System.Windows.Forms.NumericUpDown()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.lblNazivArtikla = New System.Windows.Forms.Label()
        Me.txtEAN = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cboMT = New System.Windows.Forms.ComboBox()
        Me.nudIDArtikla = New System.Windows.Forms.NumericUpDown()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.lblStanjeX = New System.Windows.Forms.Label()
        Me.nudStanjex = New System.Windows.Forms.NumericUpDown()
        Me.lblIzlaz = New System.Windows.Forms.Label()
        Me.nudIzlaz = New System.Windows.Forms.NumericUpDown()
        Me.lblUlaz = New System.Windows.Forms.Label()
        Me.nudUlaz = New System.Windows.Forms.NumericUpDown()
        Me.lblMPC = New System.Windows.Forms.Label()
        Me.nudMPC = New System.Windows.Forms.NumericUpDown()
        Me.lblStanje = New System.Windows.Forms.Label()
        Me.nudStanje = New System.Windows.Forms.NumericUpDown()
        Me.lblProgNazivArtikla = New System.Windows.Forms.Label()
        Me.pbAzuriranje = New System.Windows.Forms.ProgressBar()
        Me.btnIspis = New System.Windows.Forms.Button()
        Me.btnPrikazi = New System.Windows.Forms.Button()
        Me.btnOdustani = New System.Windows.Forms.Button()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.Datum1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ident = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DatumDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DokumentDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.BrojDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.UlazDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.IzlazDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.NC = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.MPCDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SaldoDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.NV = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DTSkladisnaKarticaBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.RenveRiaDataSet = New SmartOffice.RenveRiaDataSet()
        Me.btnPS = New System.Windows.Forms.Button()
        Me.GroupBox1.SuspendLayout()
        CType(Me.nudGodina, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudIDArtikla, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox3.SuspendLayout()
        CType(Me.nudStanjex, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudIzlaz, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudUlaz, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudMPC, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudStanje, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DTSkladisnaKarticaBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RenveRiaDataSet, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox1.Controls.Add(Me.btnPS)
        Me.GroupBox1.Controls.Add(Me.chkZbirniPrikaz)
        Me.GroupBox1.Controls.Add(Me.lblNapomenaSaldo)
        Me.GroupBox1.Controls.Add(Me.nudGodina)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.lblNazivArtikla)
        Me.GroupBox1.Controls.Add(Me.txtEAN)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.cboMT)
        resources.ApplyResources(Me.GroupBox1, "GroupBox1")
        Me.GroupBox1.ForeColor = System.Drawing.Color.White
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabStop = False
        '
        'chkZbirniPrikaz
        '
        resources.ApplyResources(Me.chkZbirniPrikaz, "chkZbirniPrikaz")
        Me.chkZbirniPrikaz.Cursor = System.Windows.Forms.Cursors.Hand
        Me.chkZbirniPrikaz.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkZbirniPrikaz.Name = "chkZbirniPrikaz"
        Me.chkZbirniPrikaz.TabStop = False
        Me.chkZbirniPrikaz.UseVisualStyleBackColor = True
        '
        'lblNapomenaSaldo
        '
        resources.ApplyResources(Me.lblNapomenaSaldo, "lblNapomenaSaldo")
        Me.lblNapomenaSaldo.ForeColor = System.Drawing.Color.Yellow
        Me.lblNapomenaSaldo.Name = "lblNapomenaSaldo"
        '
        'nudGodina
        '
        resources.ApplyResources(Me.nudGodina, "nudGodina")
        Me.nudGodina.Maximum = New Decimal(New Integer() {9999, 0, 0, 0})
        Me.nudGodina.Minimum = New Decimal(New Integer() {2000, 0, 0, 0})
        Me.nudGodina.Name = "nudGodina"
        Me.nudGodina.Value = New Decimal(New Integer() {2008, 0, 0, 0})
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Name = "Label3"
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
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Name = "Label2"
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Name = "Label1"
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
        'nudIDArtikla
        '
        Me.nudIDArtikla.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        resources.ApplyResources(Me.nudIDArtikla, "nudIDArtikla")
        Me.nudIDArtikla.Maximum = New Decimal(New Integer() {-1486618625, 232830643, 0, 0})
        Me.nudIDArtikla.Name = "nudIDArtikla"
        Me.nudIDArtikla.TabStop = False
        '
        'GroupBox3
        '
        Me.GroupBox3.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox3.Controls.Add(Me.lblStanjeX)
        Me.GroupBox3.Controls.Add(Me.nudStanjex)
        Me.GroupBox3.Controls.Add(Me.lblIzlaz)
        Me.GroupBox3.Controls.Add(Me.nudIzlaz)
        Me.GroupBox3.Controls.Add(Me.lblUlaz)
        Me.GroupBox3.Controls.Add(Me.nudUlaz)
        Me.GroupBox3.Controls.Add(Me.lblMPC)
        Me.GroupBox3.Controls.Add(Me.nudMPC)
        Me.GroupBox3.Controls.Add(Me.lblStanje)
        Me.GroupBox3.Controls.Add(Me.nudStanje)
        Me.GroupBox3.Controls.Add(Me.lblProgNazivArtikla)
        Me.GroupBox3.Controls.Add(Me.pbAzuriranje)
        Me.GroupBox3.Controls.Add(Me.nudIDArtikla)
        Me.GroupBox3.Controls.Add(Me.btnIspis)
        Me.GroupBox3.Controls.Add(Me.btnPrikazi)
        Me.GroupBox3.Controls.Add(Me.btnOdustani)
        resources.ApplyResources(Me.GroupBox3, "GroupBox3")
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.TabStop = False
        '
        'lblStanjeX
        '
        resources.ApplyResources(Me.lblStanjeX, "lblStanjeX")
        Me.lblStanjeX.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblStanjeX.Name = "lblStanjeX"
        '
        'nudStanjex
        '
        Me.nudStanjex.DecimalPlaces = 5
        resources.ApplyResources(Me.nudStanjex, "nudStanjex")
        Me.nudStanjex.Maximum = New Decimal(New Integer() {1316134911, 2328, 0, 0})
        Me.nudStanjex.Minimum = New Decimal(New Integer() {1316134911, 2328, 0, -2147483648})
        Me.nudStanjex.Name = "nudStanjex"
        '
        'lblIzlaz
        '
        resources.ApplyResources(Me.lblIzlaz, "lblIzlaz")
        Me.lblIzlaz.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblIzlaz.Name = "lblIzlaz"
        '
        'nudIzlaz
        '
        Me.nudIzlaz.DecimalPlaces = 5
        resources.ApplyResources(Me.nudIzlaz, "nudIzlaz")
        Me.nudIzlaz.Maximum = New Decimal(New Integer() {1316134911, 2328, 0, 0})
        Me.nudIzlaz.Minimum = New Decimal(New Integer() {1316134911, 2328, 0, -2147483648})
        Me.nudIzlaz.Name = "nudIzlaz"
        '
        'lblUlaz
        '
        resources.ApplyResources(Me.lblUlaz, "lblUlaz")
        Me.lblUlaz.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblUlaz.Name = "lblUlaz"
        '
        'nudUlaz
        '
        Me.nudUlaz.DecimalPlaces = 5
        resources.ApplyResources(Me.nudUlaz, "nudUlaz")
        Me.nudUlaz.Maximum = New Decimal(New Integer() {1316134911, 2328, 0, 0})
        Me.nudUlaz.Minimum = New Decimal(New Integer() {1316134911, 2328, 0, -2147483648})
        Me.nudUlaz.Name = "nudUlaz"
        '
        'lblMPC
        '
        resources.ApplyResources(Me.lblMPC, "lblMPC")
        Me.lblMPC.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblMPC.Name = "lblMPC"
        '
        'nudMPC
        '
        Me.nudMPC.DecimalPlaces = 2
        resources.ApplyResources(Me.nudMPC, "nudMPC")
        Me.nudMPC.Maximum = New Decimal(New Integer() {1316134911, 2328, 0, 0})
        Me.nudMPC.Minimum = New Decimal(New Integer() {1316134911, 2328, 0, -2147483648})
        Me.nudMPC.Name = "nudMPC"
        '
        'lblStanje
        '
        resources.ApplyResources(Me.lblStanje, "lblStanje")
        Me.lblStanje.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblStanje.Name = "lblStanje"
        '
        'nudStanje
        '
        Me.nudStanje.DecimalPlaces = 3
        resources.ApplyResources(Me.nudStanje, "nudStanje")
        Me.nudStanje.Maximum = New Decimal(New Integer() {1316134911, 2328, 0, 0})
        Me.nudStanje.Minimum = New Decimal(New Integer() {1316134911, 2328, 0, -2147483648})
        Me.nudStanje.Name = "nudStanje"
        '
        'lblProgNazivArtikla
        '
        resources.ApplyResources(Me.lblProgNazivArtikla, "lblProgNazivArtikla")
        Me.lblProgNazivArtikla.ForeColor = System.Drawing.Color.White
        Me.lblProgNazivArtikla.Name = "lblProgNazivArtikla"
        '
        'pbAzuriranje
        '
        resources.ApplyResources(Me.pbAzuriranje, "pbAzuriranje")
        Me.pbAzuriranje.Name = "pbAzuriranje"
        Me.pbAzuriranje.Style = System.Windows.Forms.ProgressBarStyle.Continuous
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
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox2.Controls.Add(Me.DataGridView1)
        resources.ApplyResources(Me.GroupBox2, "GroupBox2")
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.TabStop = False
        '
        'DataGridView1
        '
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.AllowUserToDeleteRows = False
        Me.DataGridView1.AllowUserToResizeColumns = False
        Me.DataGridView1.AllowUserToResizeRows = False
        Me.DataGridView1.AutoGenerateColumns = False
        Me.DataGridView1.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Tahoma", 8.25!)
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView1.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Datum1, Me.Ident, Me.DatumDataGridViewTextBoxColumn, Me.DokumentDataGridViewTextBoxColumn, Me.BrojDataGridViewTextBoxColumn, Me.UlazDataGridViewTextBoxColumn, Me.IzlazDataGridViewTextBoxColumn, Me.NC, Me.MPCDataGridViewTextBoxColumn, Me.SaldoDataGridViewTextBoxColumn, Me.NV})
        Me.DataGridView1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.DataGridView1.DataSource = Me.DTSkladisnaKarticaBindingSource
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Tahoma", 8.25!)
        DataGridViewCellStyle2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(32, Byte), Integer), CType(CType(31, Byte), Integer), CType(CType(53, Byte), Integer))
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.Color.MidnightBlue
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridView1.DefaultCellStyle = DataGridViewCellStyle2
        resources.ApplyResources(Me.DataGridView1, "DataGridView1")
        Me.DataGridView1.GridColor = System.Drawing.Color.LightSteelBlue
        Me.DataGridView1.MultiSelect = False
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.ReadOnly = True
        Me.DataGridView1.RowHeadersVisible = False
        DataGridViewCellStyle3.ForeColor = System.Drawing.Color.MidnightBlue
        Me.DataGridView1.RowsDefaultCellStyle = DataGridViewCellStyle3
        Me.DataGridView1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridView1.TabStop = False
        '
        'Datum1
        '
        Me.Datum1.DataPropertyName = "Datum1"
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Datum1.DefaultCellStyle = DataGridViewCellStyle4
        resources.ApplyResources(Me.Datum1, "Datum1")
        Me.Datum1.Name = "Datum1"
        Me.Datum1.ReadOnly = True
        '
        'Ident
        '
        Me.Ident.DataPropertyName = "Ident"
        resources.ApplyResources(Me.Ident, "Ident")
        Me.Ident.Name = "Ident"
        Me.Ident.ReadOnly = True
        '
        'DatumDataGridViewTextBoxColumn
        '
        Me.DatumDataGridViewTextBoxColumn.DataPropertyName = "Datum"
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.DatumDataGridViewTextBoxColumn.DefaultCellStyle = DataGridViewCellStyle5
        resources.ApplyResources(Me.DatumDataGridViewTextBoxColumn, "DatumDataGridViewTextBoxColumn")
        Me.DatumDataGridViewTextBoxColumn.Name = "DatumDataGridViewTextBoxColumn"
        Me.DatumDataGridViewTextBoxColumn.ReadOnly = True
        '
        'DokumentDataGridViewTextBoxColumn
        '
        Me.DokumentDataGridViewTextBoxColumn.DataPropertyName = "Dokument"
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.DokumentDataGridViewTextBoxColumn.DefaultCellStyle = DataGridViewCellStyle6
        resources.ApplyResources(Me.DokumentDataGridViewTextBoxColumn, "DokumentDataGridViewTextBoxColumn")
        Me.DokumentDataGridViewTextBoxColumn.Name = "DokumentDataGridViewTextBoxColumn"
        Me.DokumentDataGridViewTextBoxColumn.ReadOnly = True
        '
        'BrojDataGridViewTextBoxColumn
        '
        Me.BrojDataGridViewTextBoxColumn.DataPropertyName = "Broj"
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle7.Format = "0"
        DataGridViewCellStyle7.NullValue = "0"
        Me.BrojDataGridViewTextBoxColumn.DefaultCellStyle = DataGridViewCellStyle7
        resources.ApplyResources(Me.BrojDataGridViewTextBoxColumn, "BrojDataGridViewTextBoxColumn")
        Me.BrojDataGridViewTextBoxColumn.Name = "BrojDataGridViewTextBoxColumn"
        Me.BrojDataGridViewTextBoxColumn.ReadOnly = True
        '
        'UlazDataGridViewTextBoxColumn
        '
        Me.UlazDataGridViewTextBoxColumn.DataPropertyName = "Ulaz"
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.UlazDataGridViewTextBoxColumn.DefaultCellStyle = DataGridViewCellStyle8
        resources.ApplyResources(Me.UlazDataGridViewTextBoxColumn, "UlazDataGridViewTextBoxColumn")
        Me.UlazDataGridViewTextBoxColumn.Name = "UlazDataGridViewTextBoxColumn"
        Me.UlazDataGridViewTextBoxColumn.ReadOnly = True
        '
        'IzlazDataGridViewTextBoxColumn
        '
        Me.IzlazDataGridViewTextBoxColumn.DataPropertyName = "Izlaz"
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.IzlazDataGridViewTextBoxColumn.DefaultCellStyle = DataGridViewCellStyle9
        resources.ApplyResources(Me.IzlazDataGridViewTextBoxColumn, "IzlazDataGridViewTextBoxColumn")
        Me.IzlazDataGridViewTextBoxColumn.Name = "IzlazDataGridViewTextBoxColumn"
        Me.IzlazDataGridViewTextBoxColumn.ReadOnly = True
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
        'MPCDataGridViewTextBoxColumn
        '
        Me.MPCDataGridViewTextBoxColumn.DataPropertyName = "MPC"
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle11.Format = "N2"
        DataGridViewCellStyle11.NullValue = "0"
        Me.MPCDataGridViewTextBoxColumn.DefaultCellStyle = DataGridViewCellStyle11
        resources.ApplyResources(Me.MPCDataGridViewTextBoxColumn, "MPCDataGridViewTextBoxColumn")
        Me.MPCDataGridViewTextBoxColumn.Name = "MPCDataGridViewTextBoxColumn"
        Me.MPCDataGridViewTextBoxColumn.ReadOnly = True
        '
        'SaldoDataGridViewTextBoxColumn
        '
        Me.SaldoDataGridViewTextBoxColumn.DataPropertyName = "Saldo"
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle12.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        DataGridViewCellStyle12.Format = "N6"
        DataGridViewCellStyle12.NullValue = "0"
        Me.SaldoDataGridViewTextBoxColumn.DefaultCellStyle = DataGridViewCellStyle12
        resources.ApplyResources(Me.SaldoDataGridViewTextBoxColumn, "SaldoDataGridViewTextBoxColumn")
        Me.SaldoDataGridViewTextBoxColumn.Name = "SaldoDataGridViewTextBoxColumn"
        Me.SaldoDataGridViewTextBoxColumn.ReadOnly = True
        '
        'NV
        '
        Me.NV.DataPropertyName = "NV"
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle13.Format = "N2"
        DataGridViewCellStyle13.NullValue = "0"
        Me.NV.DefaultCellStyle = DataGridViewCellStyle13
        resources.ApplyResources(Me.NV, "NV")
        Me.NV.Name = "NV"
        Me.NV.ReadOnly = True
        '
        'DTSkladisnaKarticaBindingSource
        '
        Me.DTSkladisnaKarticaBindingSource.DataMember = "DTSkladisnaKartica"
        Me.DTSkladisnaKarticaBindingSource.DataSource = Me.RenveRiaDataSet
        '
        'RenveRiaDataSet
        '
        Me.RenveRiaDataSet.DataSetName = "RenveRiaDataSet"
        Me.RenveRiaDataSet.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'btnPS
        '
        resources.ApplyResources(Me.btnPS, "btnPS")
        Me.btnPS.Name = "btnPS"
        Me.btnPS.UseVisualStyleBackColor = True
        '
        'frmSkladisnaKartica
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.Name = "frmSkladisnaKartica"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.nudGodina, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudIDArtikla, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        CType(Me.nudStanjex, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudIzlaz, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudUlaz, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudMPC, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudStanje, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DTSkladisnaKarticaBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RenveRiaDataSet, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label

End Class
