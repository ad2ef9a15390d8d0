Partial Class frmPregledRacunaTekstil
    Inherits DevExpress.XtraEditors.XtraForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPregledRacunaTekstil))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle26 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle27 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle28 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle29 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle30 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle31 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle32 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle33 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle34 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle35 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle16 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle17 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle18 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.gbDatum = New System.Windows.Forms.GroupBox
        Me.dtpDatum = New System.Windows.Forms.DateTimePicker
        Me.rbNezakljuceni = New System.Windows.Forms.RadioButton
        Me.rbZakljuceni = New System.Windows.Forms.RadioButton
        Me.btnPrikazi = New System.Windows.Forms.Button
        Me.cboKasa = New System.Windows.Forms.ComboBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.cboMT = New System.Windows.Forms.ComboBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.btnRekapitulacijaRacuna = New System.Windows.Forms.Button
        Me.btnOdustani = New System.Windows.Forms.Button
        Me.btnKopija = New System.Windows.Forms.Button
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.dgvGlave = New System.Windows.Forms.DataGridView
        Me.ID = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Broj = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.BrojHEX = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DatumRacuna1 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.PopustRacun = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Iznos = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Datum = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.ZKI = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.JIR = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.ParagonBrRacun = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.GroupBox5 = New System.Windows.Forms.GroupBox
        Me.dgvStavke = New System.Windows.Forms.DataGridView
        Me.IDStavke = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.BrStavke = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Sifra = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.EAN = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.NazivArtikla = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Kolicina = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Popust = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Ambalaza = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.MPC = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.IznosStavke = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.PorezID = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Osnovica = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Stopa = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.IznosPoreza = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.PPID = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.PPOsn = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.PPStopa = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.PPIznosPoreza = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.dgvPlacanja = New System.Windows.Forms.DataGridView
        Me.NazivPlacanja = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.IznosPlacanja = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.txtKupac = New System.Windows.Forms.TextBox
        Me.gbFilterOperater = New System.Windows.Forms.GroupBox
        Me.chkFilterOperater = New System.Windows.Forms.CheckBox
        Me.cboFilterOperater = New System.Windows.Forms.ComboBox
        Me.nudUkupanIznos = New System.Windows.Forms.NumericUpDown
        Me.Label4 = New System.Windows.Forms.Label
        Me.GroupBox1.SuspendLayout()
        Me.gbDatum.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        CType(Me.dgvGlave, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox5.SuspendLayout()
        CType(Me.dgvStavke, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox4.SuspendLayout()
        CType(Me.dgvPlacanja, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbFilterOperater.SuspendLayout()
        CType(Me.nudUkupanIznos, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.gbDatum.Controls.Add(Me.dtpDatum)
        Me.gbDatum.ForeColor = System.Drawing.Color.White
        resources.ApplyResources(Me.gbDatum, "gbDatum")
        Me.gbDatum.Name = "gbDatum"
        Me.gbDatum.TabStop = False
        '
        'dtpDatum
        '
        Me.dtpDatum.Cursor = System.Windows.Forms.Cursors.Hand
        Me.dtpDatum.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        resources.ApplyResources(Me.dtpDatum, "dtpDatum")
        Me.dtpDatum.Name = "dtpDatum"
        Me.dtpDatum.Value = New Date(2008, 12, 19, 0, 0, 0, 0)
        '
        'rbNezakljuceni
        '
        resources.ApplyResources(Me.rbNezakljuceni, "rbNezakljuceni")
        Me.rbNezakljuceni.Cursor = System.Windows.Forms.Cursors.Hand
        Me.rbNezakljuceni.ForeColor = System.Drawing.Color.White
        Me.rbNezakljuceni.Name = "rbNezakljuceni"
        Me.rbNezakljuceni.TabStop = True
        Me.rbNezakljuceni.UseVisualStyleBackColor = True
        '
        'rbZakljuceni
        '
        resources.ApplyResources(Me.rbZakljuceni, "rbZakljuceni")
        Me.rbZakljuceni.Checked = True
        Me.rbZakljuceni.Cursor = System.Windows.Forms.Cursors.Hand
        Me.rbZakljuceni.ForeColor = System.Drawing.Color.White
        Me.rbZakljuceni.Name = "rbZakljuceni"
        Me.rbZakljuceni.TabStop = True
        Me.rbZakljuceni.UseVisualStyleBackColor = True
        '
        'btnPrikazi
        '
        Me.btnPrikazi.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnPrikazi.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnPrikazi.ForeColor = System.Drawing.Color.MidnightBlue
        Me.btnPrikazi.Image = Global.SmartOffice.My.Resources.Resources.window_column_32x32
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
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox2.Controls.Add(Me.btnRekapitulacijaRacuna)
        Me.GroupBox2.Controls.Add(Me.btnOdustani)
        Me.GroupBox2.Controls.Add(Me.btnKopija)
        resources.ApplyResources(Me.GroupBox2, "GroupBox2")
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.TabStop = False
        '
        'btnRekapitulacijaRacuna
        '
        Me.btnRekapitulacijaRacuna.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnRekapitulacijaRacuna.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnRekapitulacijaRacuna.ForeColor = System.Drawing.Color.MidnightBlue
        Me.btnRekapitulacijaRacuna.Image = Global.SmartOffice.My.Resources.Resources.edit_script_32x32
        resources.ApplyResources(Me.btnRekapitulacijaRacuna, "btnRekapitulacijaRacuna")
        Me.btnRekapitulacijaRacuna.Name = "btnRekapitulacijaRacuna"
        Me.btnRekapitulacijaRacuna.UseVisualStyleBackColor = True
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
        'btnKopija
        '
        Me.btnKopija.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnKopija.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnKopija.ForeColor = System.Drawing.Color.MidnightBlue
        Me.btnKopija.Image = Global.SmartOffice.My.Resources.Resources.copy_32x32
        resources.ApplyResources(Me.btnKopija, "btnKopija")
        Me.btnKopija.Name = "btnKopija"
        Me.btnKopija.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox3.Controls.Add(Me.dgvGlave)
        Me.GroupBox3.ForeColor = System.Drawing.Color.White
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
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvGlave.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvGlave.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvGlave.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ID, Me.Broj, Me.BrojHEX, Me.DatumRacuna1, Me.PopustRacun, Me.Iznos, Me.Datum, Me.ZKI, Me.JIR, Me.ParagonBrRacun})
        Me.dgvGlave.Cursor = System.Windows.Forms.Cursors.Hand
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.Color.MidnightBlue
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvGlave.DefaultCellStyle = DataGridViewCellStyle2
        resources.ApplyResources(Me.dgvGlave, "dgvGlave")
        Me.dgvGlave.GridColor = System.Drawing.Color.LightSteelBlue
        Me.dgvGlave.MultiSelect = False
        Me.dgvGlave.Name = "dgvGlave"
        Me.dgvGlave.ReadOnly = True
        Me.dgvGlave.RowHeadersVisible = False
        DataGridViewCellStyle3.ForeColor = System.Drawing.Color.MidnightBlue
        Me.dgvGlave.RowsDefaultCellStyle = DataGridViewCellStyle3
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
        DataGridViewCellStyle26.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle26.Format = "0"
        DataGridViewCellStyle26.NullValue = "0"
        Me.Broj.DefaultCellStyle = DataGridViewCellStyle26
        resources.ApplyResources(Me.Broj, "Broj")
        Me.Broj.Name = "Broj"
        Me.Broj.ReadOnly = True
        '
        'BrojHEX
        '
        Me.BrojHEX.DataPropertyName = "BrojHEX"
        DataGridViewCellStyle27.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.BrojHEX.DefaultCellStyle = DataGridViewCellStyle27
        resources.ApplyResources(Me.BrojHEX, "BrojHEX")
        Me.BrojHEX.Name = "BrojHEX"
        Me.BrojHEX.ReadOnly = True
        '
        'DatumRacuna1
        '
        Me.DatumRacuna1.DataPropertyName = "DatumRacuna1"
        DataGridViewCellStyle28.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle28.Format = "G"
        DataGridViewCellStyle28.NullValue = Nothing
        Me.DatumRacuna1.DefaultCellStyle = DataGridViewCellStyle28
        resources.ApplyResources(Me.DatumRacuna1, "DatumRacuna1")
        Me.DatumRacuna1.Name = "DatumRacuna1"
        Me.DatumRacuna1.ReadOnly = True
        '
        'PopustRacun
        '
        Me.PopustRacun.DataPropertyName = "PopustRacun"
        DataGridViewCellStyle29.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle29.Format = "N2"
        DataGridViewCellStyle29.NullValue = "0"
        Me.PopustRacun.DefaultCellStyle = DataGridViewCellStyle29
        resources.ApplyResources(Me.PopustRacun, "PopustRacun")
        Me.PopustRacun.Name = "PopustRacun"
        Me.PopustRacun.ReadOnly = True
        '
        'Iznos
        '
        Me.Iznos.DataPropertyName = "Iznos"
        DataGridViewCellStyle30.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle30.Format = "N2"
        DataGridViewCellStyle30.NullValue = "0"
        Me.Iznos.DefaultCellStyle = DataGridViewCellStyle30
        resources.ApplyResources(Me.Iznos, "Iznos")
        Me.Iznos.Name = "Iznos"
        Me.Iznos.ReadOnly = True
        '
        'Datum
        '
        Me.Datum.DataPropertyName = "Datum"
        resources.ApplyResources(Me.Datum, "Datum")
        Me.Datum.Name = "Datum"
        Me.Datum.ReadOnly = True
        '
        'ZKI
        '
        Me.ZKI.DataPropertyName = "ZKI"
        DataGridViewCellStyle31.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle31.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ZKI.DefaultCellStyle = DataGridViewCellStyle31
        resources.ApplyResources(Me.ZKI, "ZKI")
        Me.ZKI.Name = "ZKI"
        Me.ZKI.ReadOnly = True
        '
        'JIR
        '
        Me.JIR.DataPropertyName = "JIR"
        DataGridViewCellStyle32.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle32.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.JIR.DefaultCellStyle = DataGridViewCellStyle32
        resources.ApplyResources(Me.JIR, "JIR")
        Me.JIR.Name = "JIR"
        Me.JIR.ReadOnly = True
        '
        'ParagonBrRacun
        '
        Me.ParagonBrRacun.DataPropertyName = "ParagonBrRacun"
        DataGridViewCellStyle33.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle33.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ParagonBrRacun.DefaultCellStyle = DataGridViewCellStyle33
        resources.ApplyResources(Me.ParagonBrRacun, "ParagonBrRacun")
        Me.ParagonBrRacun.Name = "ParagonBrRacun"
        Me.ParagonBrRacun.ReadOnly = True
        '
        'GroupBox5
        '
        Me.GroupBox5.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox5.Controls.Add(Me.dgvStavke)
        Me.GroupBox5.ForeColor = System.Drawing.Color.White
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
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvStavke.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle4
        Me.dgvStavke.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvStavke.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.IDStavke, Me.BrStavke, Me.Sifra, Me.EAN, Me.NazivArtikla, Me.Kolicina, Me.Popust, Me.Ambalaza, Me.MPC, Me.IznosStavke, Me.PorezID, Me.Osnovica, Me.Stopa, Me.IznosPoreza, Me.PPID, Me.PPOsn, Me.PPStopa, Me.PPIznosPoreza})
        Me.dgvStavke.Cursor = System.Windows.Forms.Cursors.Hand
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle5.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        DataGridViewCellStyle5.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.Color.MidnightBlue
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvStavke.DefaultCellStyle = DataGridViewCellStyle5
        resources.ApplyResources(Me.dgvStavke, "dgvStavke")
        Me.dgvStavke.GridColor = System.Drawing.Color.LightSteelBlue
        Me.dgvStavke.MultiSelect = False
        Me.dgvStavke.Name = "dgvStavke"
        Me.dgvStavke.ReadOnly = True
        Me.dgvStavke.RowHeadersVisible = False
        DataGridViewCellStyle6.ForeColor = System.Drawing.Color.MidnightBlue
        Me.dgvStavke.RowsDefaultCellStyle = DataGridViewCellStyle6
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
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle7.Format = "0"
        DataGridViewCellStyle7.NullValue = "0"
        Me.BrStavke.DefaultCellStyle = DataGridViewCellStyle7
        resources.ApplyResources(Me.BrStavke, "BrStavke")
        Me.BrStavke.Name = "BrStavke"
        Me.BrStavke.ReadOnly = True
        '
        'Sifra
        '
        Me.Sifra.DataPropertyName = "Sifra"
        resources.ApplyResources(Me.Sifra, "Sifra")
        Me.Sifra.Name = "Sifra"
        Me.Sifra.ReadOnly = True
        '
        'EAN
        '
        Me.EAN.DataPropertyName = "EAN"
        resources.ApplyResources(Me.EAN, "EAN")
        Me.EAN.Name = "EAN"
        Me.EAN.ReadOnly = True
        '
        'NazivArtikla
        '
        Me.NazivArtikla.DataPropertyName = "NazivArtikla"
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.NazivArtikla.DefaultCellStyle = DataGridViewCellStyle8
        resources.ApplyResources(Me.NazivArtikla, "NazivArtikla")
        Me.NazivArtikla.Name = "NazivArtikla"
        Me.NazivArtikla.ReadOnly = True
        '
        'Kolicina
        '
        Me.Kolicina.DataPropertyName = "Kolicina"
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle9.Format = "N3"
        DataGridViewCellStyle9.NullValue = "0"
        Me.Kolicina.DefaultCellStyle = DataGridViewCellStyle9
        resources.ApplyResources(Me.Kolicina, "Kolicina")
        Me.Kolicina.Name = "Kolicina"
        Me.Kolicina.ReadOnly = True
        '
        'Popust
        '
        Me.Popust.DataPropertyName = "Popust"
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle10.Format = "N2"
        DataGridViewCellStyle10.NullValue = "0"
        Me.Popust.DefaultCellStyle = DataGridViewCellStyle10
        resources.ApplyResources(Me.Popust, "Popust")
        Me.Popust.Name = "Popust"
        Me.Popust.ReadOnly = True
        '
        'Ambalaza
        '
        Me.Ambalaza.DataPropertyName = "Ambalaza"
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle11.Format = "N2"
        DataGridViewCellStyle11.NullValue = "0"
        Me.Ambalaza.DefaultCellStyle = DataGridViewCellStyle11
        resources.ApplyResources(Me.Ambalaza, "Ambalaza")
        Me.Ambalaza.Name = "Ambalaza"
        Me.Ambalaza.ReadOnly = True
        '
        'MPC
        '
        Me.MPC.DataPropertyName = "MPC"
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle12.Format = "N2"
        DataGridViewCellStyle12.NullValue = "0"
        Me.MPC.DefaultCellStyle = DataGridViewCellStyle12
        resources.ApplyResources(Me.MPC, "MPC")
        Me.MPC.Name = "MPC"
        Me.MPC.ReadOnly = True
        '
        'IznosStavke
        '
        Me.IznosStavke.DataPropertyName = "IznosStavke"
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle13.Format = "N2"
        DataGridViewCellStyle13.NullValue = "0"
        Me.IznosStavke.DefaultCellStyle = DataGridViewCellStyle13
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
        DataGridViewCellStyle34.Format = "N2"
        DataGridViewCellStyle34.NullValue = "0"
        Me.PPStopa.DefaultCellStyle = DataGridViewCellStyle34
        resources.ApplyResources(Me.PPStopa, "PPStopa")
        Me.PPStopa.Name = "PPStopa"
        Me.PPStopa.ReadOnly = True
        '
        'PPIznosPoreza
        '
        Me.PPIznosPoreza.DataPropertyName = "PPIznosPoreza"
        DataGridViewCellStyle35.Format = "N2"
        DataGridViewCellStyle35.NullValue = "0"
        Me.PPIznosPoreza.DefaultCellStyle = DataGridViewCellStyle35
        resources.ApplyResources(Me.PPIznosPoreza, "PPIznosPoreza")
        Me.PPIznosPoreza.Name = "PPIznosPoreza"
        Me.PPIznosPoreza.ReadOnly = True
        '
        'GroupBox4
        '
        Me.GroupBox4.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox4.Controls.Add(Me.dgvPlacanja)
        Me.GroupBox4.ForeColor = System.Drawing.Color.White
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
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle14.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle14.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        DataGridViewCellStyle14.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle14.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle14.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle14.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvPlacanja.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle14
        Me.dgvPlacanja.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvPlacanja.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.NazivPlacanja, Me.IznosPlacanja})
        Me.dgvPlacanja.Cursor = System.Windows.Forms.Cursors.Hand
        DataGridViewCellStyle15.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle15.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle15.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        DataGridViewCellStyle15.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle15.SelectionBackColor = System.Drawing.Color.MidnightBlue
        DataGridViewCellStyle15.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle15.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvPlacanja.DefaultCellStyle = DataGridViewCellStyle15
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
        'txtKupac
        '
        Me.txtKupac.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        resources.ApplyResources(Me.txtKupac, "txtKupac")
        Me.txtKupac.Name = "txtKupac"
        '
        'gbFilterOperater
        '
        Me.gbFilterOperater.BackColor = System.Drawing.Color.Transparent
        Me.gbFilterOperater.Controls.Add(Me.chkFilterOperater)
        Me.gbFilterOperater.Controls.Add(Me.cboFilterOperater)
        Me.gbFilterOperater.ForeColor = System.Drawing.Color.White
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
        'nudUkupanIznos
        '
        Me.nudUkupanIznos.DecimalPlaces = 2
        resources.ApplyResources(Me.nudUkupanIznos, "nudUkupanIznos")
        Me.nudUkupanIznos.ForeColor = System.Drawing.Color.MidnightBlue
        Me.nudUkupanIznos.Maximum = New Decimal(New Integer() {999999999, 0, 0, 0})
        Me.nudUkupanIznos.Name = "nudUkupanIznos"
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.ForeColor = System.Drawing.Color.White
        Me.Label4.Name = "Label4"
        '
        'frmPregledRacunaTekstil
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightSlateGray
        Me.Controls.Add(Me.txtKupac)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.gbFilterOperater)
        Me.Controls.Add(Me.GroupBox5)
        Me.Controls.Add(Me.nudUkupanIznos)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Name = "frmPregledRacunaTekstil"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.gbDatum.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        CType(Me.dgvGlave, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox5.ResumeLayout(False)
        CType(Me.dgvStavke, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox4.ResumeLayout(False)
        CType(Me.dgvPlacanja, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbFilterOperater.ResumeLayout(False)
        Me.gbFilterOperater.PerformLayout()
        CType(Me.nudUkupanIznos, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
