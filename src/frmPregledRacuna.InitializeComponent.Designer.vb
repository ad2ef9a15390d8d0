Partial Class frmPregledRacuna
    Inherits DevExpress.XtraEditors.XtraForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPregledRacuna))
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle25 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle26 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle16 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle17 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle18 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle22 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle23 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle19 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle20 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle27 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle28 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle29 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle30 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle31 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle24 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.gbDatum = New System.Windows.Forms.GroupBox()
        Me.dtpDatumOd = New System.Windows.Forms.DateTimePicker()
        Me.dtpDatumDo = New System.Windows.Forms.DateTimePicker()
        Me.rbNezakljuceni = New System.Windows.Forms.RadioButton()
        Me.rbZakljuceni = New System.Windows.Forms.RadioButton()
        Me.btnPrikazi = New System.Windows.Forms.Button()
        Me.cboKasa = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cboMT = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.btnKopijaPOSPrinter = New System.Windows.Forms.Button()
        Me.btnPromjenaKupca = New System.Windows.Forms.Button()
        Me.btnRekapitulacijaRacuna = New System.Windows.Forms.Button()
        Me.btnOdustani = New System.Windows.Forms.Button()
        Me.btnKopija = New System.Windows.Forms.Button()
        Me.chkVirman = New System.Windows.Forms.CheckBox()
        Me.nudUkupanIznos = New System.Windows.Forms.NumericUpDown()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.dgvGlave = New System.Windows.Forms.DataGridView()
        Me.ID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Broj = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DatumRacuna1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.BrojHEX = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Datum = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PopustRacun = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Iznos = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Stol = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ZKI = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.JIR = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ParagonBrRacun = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.dgvPlacanja = New System.Windows.Forms.DataGridView()
        Me.NazivPlacanja = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.IznosPlacanja = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.dgvStavke = New System.Windows.Forms.DataGridView()
        Me.IDStavke = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.BrStavke = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.NazivArtikla = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Kolicina = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Popust = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ambalaza = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.MPC = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.IznosStavke = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PorezID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Osnovica = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Stopa = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.IznosPoreza = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PPID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PPOsn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PPStopa = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PPIznosPoreza = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.gbFilterOperater = New System.Windows.Forms.GroupBox()
        Me.chkFilterOperater = New System.Windows.Forms.CheckBox()
        Me.cboFilterOperater = New System.Windows.Forms.ComboBox()
        Me.txtKupac = New System.Windows.Forms.TextBox()
        Me.gbFilterVrstePlacanja = New System.Windows.Forms.GroupBox()
        Me.chkFilterVrstePlacanja = New System.Windows.Forms.CheckBox()
        Me.cboFilterVrstePlacanja = New System.Windows.Forms.ComboBox()
        Me.chkFilterR1 = New System.Windows.Forms.CheckBox()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.cboFilterKupac = New System.Windows.Forms.ComboBox()
        Me.GroupBox1.SuspendLayout()
        Me.gbDatum.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.nudUkupanIznos, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox3.SuspendLayout()
        CType(Me.dgvGlave, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox4.SuspendLayout()
        CType(Me.dgvPlacanja, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox5.SuspendLayout()
        CType(Me.dgvStavke, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbFilterOperater.SuspendLayout()
        Me.gbFilterVrstePlacanja.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox1.Controls.Add(Me.gbDatum)
        Me.GroupBox1.Controls.Add(Me.rbNezakljuceni)
        Me.GroupBox1.Controls.Add(Me.rbZakljuceni)
        Me.GroupBox1.Controls.Add(Me.btnPrikazi)
        Me.GroupBox1.Controls.Add(Me.cboKasa)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.cboMT)
        Me.GroupBox1.Controls.Add(Me.Label1)
        resources.ApplyResources(Me.GroupBox1, "GroupBox1")
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabStop = False
        '
        'gbDatum
        '
        Me.gbDatum.Controls.Add(Me.dtpDatumOd)
        Me.gbDatum.Controls.Add(Me.dtpDatumDo)
        Me.gbDatum.ForeColor = System.Drawing.SystemColors.ControlText
        resources.ApplyResources(Me.gbDatum, "gbDatum")
        Me.gbDatum.Name = "gbDatum"
        Me.gbDatum.TabStop = False
        '
        'dtpDatumOd
        '
        Me.dtpDatumOd.Cursor = System.Windows.Forms.Cursors.Hand
        Me.dtpDatumOd.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        resources.ApplyResources(Me.dtpDatumOd, "dtpDatumOd")
        Me.dtpDatumOd.Name = "dtpDatumOd"
        Me.dtpDatumOd.Value = New Date(2008, 12, 19, 0, 0, 0, 0)
        '
        'dtpDatumDo
        '
        Me.dtpDatumDo.Cursor = System.Windows.Forms.Cursors.Hand
        Me.dtpDatumDo.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        resources.ApplyResources(Me.dtpDatumDo, "dtpDatumDo")
        Me.dtpDatumDo.Name = "dtpDatumDo"
        Me.dtpDatumDo.Value = New Date(2008, 12, 19, 0, 0, 0, 0)
        '
        'rbNezakljuceni
        '
        resources.ApplyResources(Me.rbNezakljuceni, "rbNezakljuceni")
        Me.rbNezakljuceni.Cursor = System.Windows.Forms.Cursors.Hand
        Me.rbNezakljuceni.ForeColor = System.Drawing.SystemColors.ControlText
        Me.rbNezakljuceni.Name = "rbNezakljuceni"
        Me.rbNezakljuceni.TabStop = True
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
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox2.Controls.Add(Me.btnKopijaPOSPrinter)
        Me.GroupBox2.Controls.Add(Me.btnPromjenaKupca)
        Me.GroupBox2.Controls.Add(Me.btnRekapitulacijaRacuna)
        Me.GroupBox2.Controls.Add(Me.btnOdustani)
        Me.GroupBox2.Controls.Add(Me.btnKopija)
        resources.ApplyResources(Me.GroupBox2, "GroupBox2")
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.TabStop = False
        '
        'btnKopijaPOSPrinter
        '
        Me.btnKopijaPOSPrinter.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnKopijaPOSPrinter.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnKopijaPOSPrinter.ForeColor = System.Drawing.Color.MidnightBlue
        Me.btnKopijaPOSPrinter.Image = My.Resources.Resources.copy_32x32
        resources.ApplyResources(Me.btnKopijaPOSPrinter, "btnKopijaPOSPrinter")
        Me.btnKopijaPOSPrinter.Name = "btnKopijaPOSPrinter"
        Me.btnKopijaPOSPrinter.UseVisualStyleBackColor = True
        '
        'btnPromjenaKupca
        '
        Me.btnPromjenaKupca.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnPromjenaKupca.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnPromjenaKupca.ForeColor = System.Drawing.Color.MidnightBlue
        Me.btnPromjenaKupca.Image = My.Resources.Resources.group
        resources.ApplyResources(Me.btnPromjenaKupca, "btnPromjenaKupca")
        Me.btnPromjenaKupca.Name = "btnPromjenaKupca"
        Me.btnPromjenaKupca.UseVisualStyleBackColor = True
        '
        'btnRekapitulacijaRacuna
        '
        Me.btnRekapitulacijaRacuna.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnRekapitulacijaRacuna.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnRekapitulacijaRacuna.ForeColor = System.Drawing.Color.MidnightBlue
        Me.btnRekapitulacijaRacuna.Image = My.Resources.Resources.edit_script_32x32
        resources.ApplyResources(Me.btnRekapitulacijaRacuna, "btnRekapitulacijaRacuna")
        Me.btnRekapitulacijaRacuna.Name = "btnRekapitulacijaRacuna"
        Me.btnRekapitulacijaRacuna.UseVisualStyleBackColor = True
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
        'btnKopija
        '
        Me.btnKopija.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnKopija.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnKopija.ForeColor = System.Drawing.Color.MidnightBlue
        Me.btnKopija.Image = My.Resources.Resources.copy_32x32
        resources.ApplyResources(Me.btnKopija, "btnKopija")
        Me.btnKopija.Name = "btnKopija"
        Me.btnKopija.UseVisualStyleBackColor = True
        '
        'chkVirman
        '
        resources.ApplyResources(Me.chkVirman, "chkVirman")
        Me.chkVirman.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkVirman.Name = "chkVirman"
        Me.chkVirman.UseVisualStyleBackColor = True
        '
        'nudUkupanIznos
        '
        Me.nudUkupanIznos.DecimalPlaces = 2
        resources.ApplyResources(Me.nudUkupanIznos, "nudUkupanIznos")
        Me.nudUkupanIznos.ForeColor = System.Drawing.Color.MidnightBlue
        Me.nudUkupanIznos.Maximum = New Decimal(New Integer() {999999999, 0, 0, 0})
        Me.nudUkupanIznos.Minimum = New Decimal(New Integer() {999999999, 0, 0, -2147483648})
        Me.nudUkupanIznos.Name = "nudUkupanIznos"
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Name = "Label4"
        '
        'GroupBox3
        '
        Me.GroupBox3.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox3.Controls.Add(Me.dgvGlave)
        Me.GroupBox3.ForeColor = System.Drawing.SystemColors.ControlText
        resources.ApplyResources(Me.GroupBox3, "GroupBox3")
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.TabStop = False
        '
        'dgvGlave
        '
        Me.dgvGlave.AllowUserToAddRows = False
        Me.dgvGlave.AllowUserToDeleteRows = False
        Me.dgvGlave.AllowUserToResizeColumns = False
        Me.dgvGlave.AllowUserToResizeRows = False
        Me.dgvGlave.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.dgvGlave.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle10.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle10.Font = New System.Drawing.Font("Tahoma", 8.25!)
        DataGridViewCellStyle10.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle10.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle10.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle10.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvGlave.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle10
        Me.dgvGlave.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvGlave.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ID, Me.Broj, Me.DatumRacuna1, Me.BrojHEX, Me.Datum, Me.PopustRacun, Me.Iznos, Me.Stol, Me.ZKI, Me.JIR, Me.ParagonBrRacun})
        Me.dgvGlave.Cursor = System.Windows.Forms.Cursors.Hand
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle13.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle13.Font = New System.Drawing.Font("Tahoma", 8.25!)
        DataGridViewCellStyle13.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle13.SelectionBackColor = System.Drawing.Color.MidnightBlue
        DataGridViewCellStyle13.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle13.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvGlave.DefaultCellStyle = DataGridViewCellStyle13
        resources.ApplyResources(Me.dgvGlave, "dgvGlave")
        Me.dgvGlave.GridColor = System.Drawing.Color.LightSteelBlue
        Me.dgvGlave.MultiSelect = False
        Me.dgvGlave.Name = "dgvGlave"
        Me.dgvGlave.ReadOnly = True
        Me.dgvGlave.RowHeadersVisible = False
        DataGridViewCellStyle14.ForeColor = System.Drawing.Color.MidnightBlue
        Me.dgvGlave.RowsDefaultCellStyle = DataGridViewCellStyle14
        Me.dgvGlave.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvGlave.TabStop = False
        '
        'ID
        '
        Me.ID.DataPropertyName = "ID"
        resources.ApplyResources(Me.ID, "ID")
        Me.ID.Name = "ID"
        Me.ID.ReadOnly = True
        '
        'Broj
        '
        Me.Broj.DataPropertyName = "Broj"
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.Format = "0"
        DataGridViewCellStyle1.NullValue = "0"
        Me.Broj.DefaultCellStyle = DataGridViewCellStyle1
        resources.ApplyResources(Me.Broj, "Broj")
        Me.Broj.Name = "Broj"
        Me.Broj.ReadOnly = True
        '
        'DatumRacuna1
        '
        Me.DatumRacuna1.DataPropertyName = "DatumRacuna1"
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        DataGridViewCellStyle2.Format = "G"
        DataGridViewCellStyle2.NullValue = Nothing
        Me.DatumRacuna1.DefaultCellStyle = DataGridViewCellStyle2
        resources.ApplyResources(Me.DatumRacuna1, "DatumRacuna1")
        Me.DatumRacuna1.Name = "DatumRacuna1"
        Me.DatumRacuna1.ReadOnly = True
        '
        'BrojHEX
        '
        Me.BrojHEX.DataPropertyName = "BrojHEX"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.BrojHEX.DefaultCellStyle = DataGridViewCellStyle3
        resources.ApplyResources(Me.BrojHEX, "BrojHEX")
        Me.BrojHEX.Name = "BrojHEX"
        Me.BrojHEX.ReadOnly = True
        '
        'Datum
        '
        Me.Datum.DataPropertyName = "Datum"
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Datum.DefaultCellStyle = DataGridViewCellStyle4
        resources.ApplyResources(Me.Datum, "Datum")
        Me.Datum.Name = "Datum"
        Me.Datum.ReadOnly = True
        '
        'PopustRacun
        '
        Me.PopustRacun.DataPropertyName = "PopustRacun"
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle5.Format = "N2"
        DataGridViewCellStyle5.NullValue = "0"
        Me.PopustRacun.DefaultCellStyle = DataGridViewCellStyle5
        resources.ApplyResources(Me.PopustRacun, "PopustRacun")
        Me.PopustRacun.Name = "PopustRacun"
        Me.PopustRacun.ReadOnly = True
        '
        'Iznos
        '
        Me.Iznos.DataPropertyName = "Iznos"
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle6.Format = "N2"
        DataGridViewCellStyle6.NullValue = "0"
        Me.Iznos.DefaultCellStyle = DataGridViewCellStyle6
        resources.ApplyResources(Me.Iznos, "Iznos")
        Me.Iznos.Name = "Iznos"
        Me.Iznos.ReadOnly = True
        '
        'Stol
        '
        Me.Stol.DataPropertyName = "Stol"
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Stol.DefaultCellStyle = DataGridViewCellStyle7
        resources.ApplyResources(Me.Stol, "Stol")
        Me.Stol.Name = "Stol"
        Me.Stol.ReadOnly = True
        '
        'ZKI
        '
        Me.ZKI.DataPropertyName = "ZKI"
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle8.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ZKI.DefaultCellStyle = DataGridViewCellStyle8
        resources.ApplyResources(Me.ZKI, "ZKI")
        Me.ZKI.Name = "ZKI"
        Me.ZKI.ReadOnly = True
        '
        'JIR
        '
        Me.JIR.DataPropertyName = "JIR"
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle9.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.JIR.DefaultCellStyle = DataGridViewCellStyle9
        resources.ApplyResources(Me.JIR, "JIR")
        Me.JIR.Name = "JIR"
        Me.JIR.ReadOnly = True
        '
        'ParagonBrRacun
        '
        Me.ParagonBrRacun.DataPropertyName = "ParagonBrRacun"
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle11.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ParagonBrRacun.DefaultCellStyle = DataGridViewCellStyle11
        resources.ApplyResources(Me.ParagonBrRacun, "ParagonBrRacun")
        Me.ParagonBrRacun.Name = "ParagonBrRacun"
        Me.ParagonBrRacun.ReadOnly = True
        '
        'GroupBox4
        '
        Me.GroupBox4.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox4.Controls.Add(Me.dgvPlacanja)
        Me.GroupBox4.ForeColor = System.Drawing.SystemColors.ControlText
        resources.ApplyResources(Me.GroupBox4, "GroupBox4")
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.TabStop = False
        '
        'dgvPlacanja
        '
        Me.dgvPlacanja.AllowUserToAddRows = False
        Me.dgvPlacanja.AllowUserToDeleteRows = False
        Me.dgvPlacanja.AllowUserToResizeColumns = False
        Me.dgvPlacanja.AllowUserToResizeRows = False
        Me.dgvPlacanja.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.dgvPlacanja.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle25.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle25.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle25.Font = New System.Drawing.Font("Tahoma", 8.25!)
        DataGridViewCellStyle25.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle25.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle25.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle25.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvPlacanja.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle25
        Me.dgvPlacanja.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvPlacanja.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.NazivPlacanja, Me.IznosPlacanja})
        Me.dgvPlacanja.Cursor = System.Windows.Forms.Cursors.Hand
        DataGridViewCellStyle26.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle26.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle26.Font = New System.Drawing.Font("Tahoma", 8.25!)
        DataGridViewCellStyle26.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle26.SelectionBackColor = System.Drawing.Color.MidnightBlue
        DataGridViewCellStyle26.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle26.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvPlacanja.DefaultCellStyle = DataGridViewCellStyle26
        resources.ApplyResources(Me.dgvPlacanja, "dgvPlacanja")
        Me.dgvPlacanja.GridColor = System.Drawing.Color.LightSteelBlue
        Me.dgvPlacanja.MultiSelect = False
        Me.dgvPlacanja.Name = "dgvPlacanja"
        Me.dgvPlacanja.ReadOnly = True
        Me.dgvPlacanja.RowHeadersVisible = False
        DataGridViewCellStyle16.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        DataGridViewCellStyle16.ForeColor = System.Drawing.Color.MidnightBlue
        Me.dgvPlacanja.RowsDefaultCellStyle = DataGridViewCellStyle16
        Me.dgvPlacanja.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvPlacanja.TabStop = False
        '
        'NazivPlacanja
        '
        Me.NazivPlacanja.DataPropertyName = "NazivPlacanja"
        DataGridViewCellStyle17.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.NazivPlacanja.DefaultCellStyle = DataGridViewCellStyle17
        resources.ApplyResources(Me.NazivPlacanja, "NazivPlacanja")
        Me.NazivPlacanja.Name = "NazivPlacanja"
        Me.NazivPlacanja.ReadOnly = True
        '
        'IznosPlacanja
        '
        Me.IznosPlacanja.DataPropertyName = "IznosPlacanja"
        DataGridViewCellStyle18.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle18.Format = "N2"
        DataGridViewCellStyle18.NullValue = "0"
        Me.IznosPlacanja.DefaultCellStyle = DataGridViewCellStyle18
        resources.ApplyResources(Me.IznosPlacanja, "IznosPlacanja")
        Me.IznosPlacanja.Name = "IznosPlacanja"
        Me.IznosPlacanja.ReadOnly = True
        '
        'GroupBox5
        '
        Me.GroupBox5.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox5.Controls.Add(Me.dgvStavke)
        Me.GroupBox5.ForeColor = System.Drawing.SystemColors.ControlText
        resources.ApplyResources(Me.GroupBox5, "GroupBox5")
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.TabStop = False
        '
        'dgvStavke
        '
        Me.dgvStavke.AllowUserToAddRows = False
        Me.dgvStavke.AllowUserToDeleteRows = False
        Me.dgvStavke.AllowUserToResizeColumns = False
        Me.dgvStavke.AllowUserToResizeRows = False
        Me.dgvStavke.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.dgvStavke.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle12.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle12.Font = New System.Drawing.Font("Tahoma", 8.25!)
        DataGridViewCellStyle12.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle12.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle12.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle12.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvStavke.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle12
        Me.dgvStavke.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvStavke.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.IDStavke, Me.BrStavke, Me.NazivArtikla, Me.Kolicina, Me.Popust, Me.Ambalaza, Me.MPC, Me.IznosStavke, Me.PorezID, Me.Osnovica, Me.Stopa, Me.IznosPoreza, Me.PPID, Me.PPOsn, Me.PPStopa, Me.PPIznosPoreza})
        Me.dgvStavke.Cursor = System.Windows.Forms.Cursors.Hand
        DataGridViewCellStyle22.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle22.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle22.Font = New System.Drawing.Font("Tahoma", 8.25!)
        DataGridViewCellStyle22.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle22.SelectionBackColor = System.Drawing.Color.MidnightBlue
        DataGridViewCellStyle22.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle22.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvStavke.DefaultCellStyle = DataGridViewCellStyle22
        resources.ApplyResources(Me.dgvStavke, "dgvStavke")
        Me.dgvStavke.GridColor = System.Drawing.Color.LightSteelBlue
        Me.dgvStavke.MultiSelect = False
        Me.dgvStavke.Name = "dgvStavke"
        Me.dgvStavke.ReadOnly = True
        Me.dgvStavke.RowHeadersVisible = False
        DataGridViewCellStyle23.ForeColor = System.Drawing.Color.MidnightBlue
        Me.dgvStavke.RowsDefaultCellStyle = DataGridViewCellStyle23
        Me.dgvStavke.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvStavke.TabStop = False
        '
        'IDStavke
        '
        Me.IDStavke.DataPropertyName = "IDStavke"
        resources.ApplyResources(Me.IDStavke, "IDStavke")
        Me.IDStavke.Name = "IDStavke"
        Me.IDStavke.ReadOnly = True
        '
        'BrStavke
        '
        Me.BrStavke.DataPropertyName = "BrStavke"
        DataGridViewCellStyle19.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle19.Format = "0"
        DataGridViewCellStyle19.NullValue = "0"
        Me.BrStavke.DefaultCellStyle = DataGridViewCellStyle19
        resources.ApplyResources(Me.BrStavke, "BrStavke")
        Me.BrStavke.Name = "BrStavke"
        Me.BrStavke.ReadOnly = True
        '
        'NazivArtikla
        '
        Me.NazivArtikla.DataPropertyName = "NazivArtikla"
        DataGridViewCellStyle20.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.NazivArtikla.DefaultCellStyle = DataGridViewCellStyle20
        resources.ApplyResources(Me.NazivArtikla, "NazivArtikla")
        Me.NazivArtikla.Name = "NazivArtikla"
        Me.NazivArtikla.ReadOnly = True
        '
        'Kolicina
        '
        Me.Kolicina.DataPropertyName = "Kolicina"
        DataGridViewCellStyle27.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle27.Format = "N3"
        DataGridViewCellStyle27.NullValue = "0"
        Me.Kolicina.DefaultCellStyle = DataGridViewCellStyle27
        resources.ApplyResources(Me.Kolicina, "Kolicina")
        Me.Kolicina.Name = "Kolicina"
        Me.Kolicina.ReadOnly = True
        '
        'Popust
        '
        Me.Popust.DataPropertyName = "Popust"
        DataGridViewCellStyle28.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle28.Format = "N2"
        DataGridViewCellStyle28.NullValue = "0"
        Me.Popust.DefaultCellStyle = DataGridViewCellStyle28
        resources.ApplyResources(Me.Popust, "Popust")
        Me.Popust.Name = "Popust"
        Me.Popust.ReadOnly = True
        '
        'Ambalaza
        '
        Me.Ambalaza.DataPropertyName = "Ambalaza"
        DataGridViewCellStyle29.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle29.Format = "N2"
        DataGridViewCellStyle29.NullValue = "0"
        Me.Ambalaza.DefaultCellStyle = DataGridViewCellStyle29
        resources.ApplyResources(Me.Ambalaza, "Ambalaza")
        Me.Ambalaza.Name = "Ambalaza"
        Me.Ambalaza.ReadOnly = True
        '
        'MPC
        '
        Me.MPC.DataPropertyName = "MPC"
        DataGridViewCellStyle30.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle30.Format = "N2"
        DataGridViewCellStyle30.NullValue = "0"
        Me.MPC.DefaultCellStyle = DataGridViewCellStyle30
        resources.ApplyResources(Me.MPC, "MPC")
        Me.MPC.Name = "MPC"
        Me.MPC.ReadOnly = True
        '
        'IznosStavke
        '
        Me.IznosStavke.DataPropertyName = "IznosStavke"
        DataGridViewCellStyle31.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle31.Format = "N2"
        DataGridViewCellStyle31.NullValue = "0"
        Me.IznosStavke.DefaultCellStyle = DataGridViewCellStyle31
        resources.ApplyResources(Me.IznosStavke, "IznosStavke")
        Me.IznosStavke.Name = "IznosStavke"
        Me.IznosStavke.ReadOnly = True
        '
        'PorezID
        '
        Me.PorezID.DataPropertyName = "PorezID"
        resources.ApplyResources(Me.PorezID, "PorezID")
        Me.PorezID.Name = "PorezID"
        Me.PorezID.ReadOnly = True
        '
        'Osnovica
        '
        Me.Osnovica.DataPropertyName = "Osnovica"
        resources.ApplyResources(Me.Osnovica, "Osnovica")
        Me.Osnovica.Name = "Osnovica"
        Me.Osnovica.ReadOnly = True
        '
        'Stopa
        '
        Me.Stopa.DataPropertyName = "Stopa"
        resources.ApplyResources(Me.Stopa, "Stopa")
        Me.Stopa.Name = "Stopa"
        Me.Stopa.ReadOnly = True
        '
        'IznosPoreza
        '
        Me.IznosPoreza.DataPropertyName = "IznosPoreza"
        resources.ApplyResources(Me.IznosPoreza, "IznosPoreza")
        Me.IznosPoreza.Name = "IznosPoreza"
        Me.IznosPoreza.ReadOnly = True
        '
        'PPID
        '
        Me.PPID.DataPropertyName = "PPID"
        resources.ApplyResources(Me.PPID, "PPID")
        Me.PPID.Name = "PPID"
        Me.PPID.ReadOnly = True
        '
        'PPOsn
        '
        Me.PPOsn.DataPropertyName = "PPOsn"
        resources.ApplyResources(Me.PPOsn, "PPOsn")
        Me.PPOsn.Name = "PPOsn"
        Me.PPOsn.ReadOnly = True
        '
        'PPStopa
        '
        Me.PPStopa.DataPropertyName = "PPStopa"
        DataGridViewCellStyle24.Format = "N2"
        DataGridViewCellStyle24.NullValue = "0"
        Me.PPStopa.DefaultCellStyle = DataGridViewCellStyle24
        resources.ApplyResources(Me.PPStopa, "PPStopa")
        Me.PPStopa.Name = "PPStopa"
        Me.PPStopa.ReadOnly = True
        '
        'PPIznosPoreza
        '
        Me.PPIznosPoreza.DataPropertyName = "PPIznosPoreza"
        DataGridViewCellStyle15.Format = "N2"
        DataGridViewCellStyle15.NullValue = "0"
        Me.PPIznosPoreza.DefaultCellStyle = DataGridViewCellStyle15
        resources.ApplyResources(Me.PPIznosPoreza, "PPIznosPoreza")
        Me.PPIznosPoreza.Name = "PPIznosPoreza"
        Me.PPIznosPoreza.ReadOnly = True
        '
        'gbFilterOperater
        '
        Me.gbFilterOperater.BackColor = System.Drawing.Color.Transparent
        Me.gbFilterOperater.Controls.Add(Me.chkFilterOperater)
        Me.gbFilterOperater.Controls.Add(Me.cboFilterOperater)
        Me.gbFilterOperater.ForeColor = System.Drawing.SystemColors.ControlText
        resources.ApplyResources(Me.gbFilterOperater, "gbFilterOperater")
        Me.gbFilterOperater.Name = "gbFilterOperater"
        Me.gbFilterOperater.TabStop = False
        '
        'chkFilterOperater
        '
        resources.ApplyResources(Me.chkFilterOperater, "chkFilterOperater")
        Me.chkFilterOperater.Cursor = System.Windows.Forms.Cursors.Hand
        Me.chkFilterOperater.Name = "chkFilterOperater"
        Me.chkFilterOperater.UseVisualStyleBackColor = True
        '
        'cboFilterOperater
        '
        Me.cboFilterOperater.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cboFilterOperater.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cboFilterOperater, "cboFilterOperater")
        Me.cboFilterOperater.FormattingEnabled = True
        Me.cboFilterOperater.Name = "cboFilterOperater"
        '
        'txtKupac
        '
        Me.txtKupac.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        resources.ApplyResources(Me.txtKupac, "txtKupac")
        Me.txtKupac.Name = "txtKupac"
        '
        'gbFilterVrstePlacanja
        '
        Me.gbFilterVrstePlacanja.BackColor = System.Drawing.Color.Transparent
        Me.gbFilterVrstePlacanja.Controls.Add(Me.chkFilterVrstePlacanja)
        Me.gbFilterVrstePlacanja.Controls.Add(Me.cboFilterVrstePlacanja)
        Me.gbFilterVrstePlacanja.ForeColor = System.Drawing.SystemColors.ControlText
        resources.ApplyResources(Me.gbFilterVrstePlacanja, "gbFilterVrstePlacanja")
        Me.gbFilterVrstePlacanja.Name = "gbFilterVrstePlacanja"
        Me.gbFilterVrstePlacanja.TabStop = False
        '
        'chkFilterVrstePlacanja
        '
        resources.ApplyResources(Me.chkFilterVrstePlacanja, "chkFilterVrstePlacanja")
        Me.chkFilterVrstePlacanja.Cursor = System.Windows.Forms.Cursors.Hand
        Me.chkFilterVrstePlacanja.Name = "chkFilterVrstePlacanja"
        Me.chkFilterVrstePlacanja.UseVisualStyleBackColor = True
        '
        'cboFilterVrstePlacanja
        '
        Me.cboFilterVrstePlacanja.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cboFilterVrstePlacanja.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cboFilterVrstePlacanja, "cboFilterVrstePlacanja")
        Me.cboFilterVrstePlacanja.FormattingEnabled = True
        Me.cboFilterVrstePlacanja.Name = "cboFilterVrstePlacanja"
        '
        'chkFilterR1
        '
        resources.ApplyResources(Me.chkFilterR1, "chkFilterR1")
        Me.chkFilterR1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.chkFilterR1.ForeColor = System.Drawing.Color.Transparent
        Me.chkFilterR1.Name = "chkFilterR1"
        Me.chkFilterR1.UseVisualStyleBackColor = True
        '
        'GroupBox6
        '
        Me.GroupBox6.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox6.Controls.Add(Me.chkFilterR1)
        Me.GroupBox6.Controls.Add(Me.cboFilterKupac)
        Me.GroupBox6.Controls.Add(Me.chkVirman)
        Me.GroupBox6.ForeColor = System.Drawing.SystemColors.ControlText
        resources.ApplyResources(Me.GroupBox6, "GroupBox6")
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.TabStop = False
        '
        'cboFilterKupac
        '
        Me.cboFilterKupac.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cboFilterKupac.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cboFilterKupac, "cboFilterKupac")
        Me.cboFilterKupac.FormattingEnabled = True
        Me.cboFilterKupac.Name = "cboFilterKupac"
        '
        'frmPregledRacuna
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.GroupBox6)
        Me.Controls.Add(Me.gbFilterVrstePlacanja)
        Me.Controls.Add(Me.txtKupac)
        Me.Controls.Add(Me.gbFilterOperater)
        Me.Controls.Add(Me.GroupBox5)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.nudUkupanIznos)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.GroupBox3)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.Name = "frmPregledRacuna"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.gbDatum.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        CType(Me.nudUkupanIznos, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox3.ResumeLayout(False)
        CType(Me.dgvGlave, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox4.ResumeLayout(False)
        CType(Me.dgvPlacanja, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox5.ResumeLayout(False)
        CType(Me.dgvStavke, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbFilterOperater.ResumeLayout(False)
        Me.gbFilterOperater.PerformLayout()
        Me.gbFilterVrstePlacanja.ResumeLayout(False)
        Me.gbFilterVrstePlacanja.PerformLayout()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
