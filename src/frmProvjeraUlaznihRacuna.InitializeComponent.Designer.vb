Partial Class frmProvjeraUlaznihRacuna
    Inherits DevExpress.XtraEditors.XtraForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmProvjeraUlaznihRacuna))
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.nudBrojPrimke = New System.Windows.Forms.NumericUpDown
        Me.Label2 = New System.Windows.Forms.Label
        Me.rbPrimka = New System.Windows.Forms.RadioButton
        Me.rbPeriod = New System.Windows.Forms.RadioButton
        Me.Label16 = New System.Windows.Forms.Label
        Me.nudID = New System.Windows.Forms.NumericUpDown
        Me.nudGodina = New System.Windows.Forms.NumericUpDown
        Me.Label14 = New System.Windows.Forms.Label
        Me.nudBroj = New System.Windows.Forms.NumericUpDown
        Me.Label15 = New System.Windows.Forms.Label
        Me.btnPrikaz = New System.Windows.Forms.Button
        Me.dtpOdDatuma = New System.Windows.Forms.DateTimePicker
        Me.cboDobavljac = New System.Windows.Forms.ComboBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.dtpDoDatuma = New System.Windows.Forms.DateTimePicker
        Me.Label4 = New System.Windows.Forms.Label
        Me.cboMT = New System.Windows.Forms.ComboBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.btnSpremi = New System.Windows.Forms.Button
        Me.lblStatusDok = New System.Windows.Forms.Label
        Me.btnZakljuci = New System.Windows.Forms.Button
        Me.btnBrisi = New System.Windows.Forms.Button
        Me.btnIspis = New System.Windows.Forms.Button
        Me.btnOdustani = New System.Windows.Forms.Button
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.chkOznaciPrimka = New System.Windows.Forms.CheckBox
        Me.dgvPrimke = New System.Windows.Forms.DataGridView
        Me.OdabirPrimka = New System.Windows.Forms.DataGridViewCheckBoxColumn
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.chkOznaciPovrat = New System.Windows.Forms.CheckBox
        Me.dgvPovrat = New System.Windows.Forms.DataGridView
        Me.OdabirPovrat = New System.Windows.Forms.DataGridViewCheckBoxColumn
        Me.GroupBox5 = New System.Windows.Forms.GroupBox
        Me.Label20 = New System.Windows.Forms.Label
        Me.nudPorez = New System.Windows.Forms.NumericUpDown
        Me.dtpDatumKnjzenja = New System.Windows.Forms.DateTimePicker
        Me.Label19 = New System.Windows.Forms.Label
        Me.nudOdgoda = New System.Windows.Forms.NumericUpDown
        Me.Label18 = New System.Windows.Forms.Label
        Me.nudRabat = New System.Windows.Forms.NumericUpDown
        Me.Label17 = New System.Windows.Forms.Label
        Me.nudRazlikaZaTemelj = New System.Windows.Forms.NumericUpDown
        Me.Label10 = New System.Windows.Forms.Label
        Me.nudUkupnoPrimkePovrat = New System.Windows.Forms.NumericUpDown
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.txtNapomena = New System.Windows.Forms.TextBox
        Me.nudIznosRacuna = New System.Windows.Forms.NumericUpDown
        Me.txtDokument = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.txtOdobrenje = New System.Windows.Forms.TextBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.nudIznosOdabranihPovrata = New System.Windows.Forms.NumericUpDown
        Me.Label12 = New System.Windows.Forms.Label
        Me.nudIznosOdobrenja = New System.Windows.Forms.NumericUpDown
        Me.Label11 = New System.Windows.Forms.Label
        Me.nudIznosOdabranihPrimki = New System.Windows.Forms.NumericUpDown
        Me.Label9 = New System.Windows.Forms.Label
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer
        Me.GroupBox1.SuspendLayout()
        CType(Me.nudBrojPrimke, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudID, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudGodina, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudBroj, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        CType(Me.dgvPrimke, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox4.SuspendLayout()
        CType(Me.dgvPovrat, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox5.SuspendLayout()
        CType(Me.nudPorez, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudOdgoda, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudRabat, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudRazlikaZaTemelj, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudUkupnoPrimkePovrat, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudIznosRacuna, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudIznosOdabranihPovrata, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudIznosOdobrenja, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudIznosOdabranihPrimki, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox1.Controls.Add(Me.nudBrojPrimke)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.rbPrimka)
        Me.GroupBox1.Controls.Add(Me.rbPeriod)
        Me.GroupBox1.Controls.Add(Me.Label16)
        Me.GroupBox1.Controls.Add(Me.nudID)
        Me.GroupBox1.Controls.Add(Me.nudGodina)
        Me.GroupBox1.Controls.Add(Me.Label14)
        Me.GroupBox1.Controls.Add(Me.nudBroj)
        Me.GroupBox1.Controls.Add(Me.Label15)
        Me.GroupBox1.Controls.Add(Me.btnPrikaz)
        Me.GroupBox1.Controls.Add(Me.dtpOdDatuma)
        Me.GroupBox1.Controls.Add(Me.cboDobavljac)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.dtpDoDatuma)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.cboMT)
        Me.GroupBox1.Controls.Add(Me.Label1)
        resources.ApplyResources(Me.GroupBox1, "GroupBox1")
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabStop = False
        '
        'nudBrojPrimke
        '
        resources.ApplyResources(Me.nudBrojPrimke, "nudBrojPrimke")
        Me.nudBrojPrimke.Maximum = New Decimal(New Integer() {1410065407, 2, 0, 0})
        Me.nudBrojPrimke.Name = "nudBrojPrimke"
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.ForeColor = System.Drawing.Color.White
        Me.Label2.Name = "Label2"
        '
        'rbPrimka
        '
        resources.ApplyResources(Me.rbPrimka, "rbPrimka")
        Me.rbPrimka.Checked = True
        Me.rbPrimka.Cursor = System.Windows.Forms.Cursors.Hand
        Me.rbPrimka.ForeColor = System.Drawing.Color.White
        Me.rbPrimka.Name = "rbPrimka"
        Me.rbPrimka.TabStop = True
        Me.rbPrimka.UseVisualStyleBackColor = True
        '
        'rbPeriod
        '
        resources.ApplyResources(Me.rbPeriod, "rbPeriod")
        Me.rbPeriod.Cursor = System.Windows.Forms.Cursors.Hand
        Me.rbPeriod.ForeColor = System.Drawing.Color.White
        Me.rbPeriod.Name = "rbPeriod"
        Me.rbPeriod.UseVisualStyleBackColor = True
        '
        'Label16
        '
        resources.ApplyResources(Me.Label16, "Label16")
        Me.Label16.ForeColor = System.Drawing.Color.White
        Me.Label16.Name = "Label16"
        '
        'nudID
        '
        resources.ApplyResources(Me.nudID, "nudID")
        Me.nudID.Maximum = New Decimal(New Integer() {-1486618625, 232830643, 0, 0})
        Me.nudID.Name = "nudID"
        Me.nudID.ReadOnly = True
        Me.nudID.TabStop = False
        '
        'nudGodina
        '
        resources.ApplyResources(Me.nudGodina, "nudGodina")
        Me.nudGodina.Maximum = New Decimal(New Integer() {9999, 0, 0, 0})
        Me.nudGodina.Minimum = New Decimal(New Integer() {2007, 0, 0, 0})
        Me.nudGodina.Name = "nudGodina"
        Me.nudGodina.Value = New Decimal(New Integer() {2009, 0, 0, 0})
        '
        'Label14
        '
        resources.ApplyResources(Me.Label14, "Label14")
        Me.Label14.ForeColor = System.Drawing.Color.White
        Me.Label14.Name = "Label14"
        '
        'nudBroj
        '
        resources.ApplyResources(Me.nudBroj, "nudBroj")
        Me.nudBroj.Maximum = New Decimal(New Integer() {1410065407, 2, 0, 0})
        Me.nudBroj.Name = "nudBroj"
        '
        'Label15
        '
        resources.ApplyResources(Me.Label15, "Label15")
        Me.Label15.ForeColor = System.Drawing.Color.White
        Me.Label15.Name = "Label15"
        '
        'btnPrikaz
        '
        resources.ApplyResources(Me.btnPrikaz, "btnPrikaz")
        Me.btnPrikaz.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnPrikaz.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnPrikaz.ForeColor = System.Drawing.Color.MidnightBlue
        Me.btnPrikaz.Image = My.Resources.Resources.window_column_16x16
        Me.btnPrikaz.Name = "btnPrikaz"
        Me.btnPrikaz.UseVisualStyleBackColor = True
        '
        'dtpOdDatuma
        '
        Me.dtpOdDatuma.Cursor = System.Windows.Forms.Cursors.Hand
        Me.dtpOdDatuma.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        resources.ApplyResources(Me.dtpOdDatuma, "dtpOdDatuma")
        Me.dtpOdDatuma.Name = "dtpOdDatuma"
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
        'dtpDoDatuma
        '
        Me.dtpDoDatuma.Cursor = System.Windows.Forms.Cursors.Hand
        Me.dtpDoDatuma.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        resources.ApplyResources(Me.dtpDoDatuma, "dtpDoDatuma")
        Me.dtpDoDatuma.Name = "dtpDoDatuma"
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.ForeColor = System.Drawing.Color.White
        Me.Label4.Name = "Label4"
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
        Me.GroupBox2.Controls.Add(Me.btnSpremi)
        Me.GroupBox2.Controls.Add(Me.lblStatusDok)
        Me.GroupBox2.Controls.Add(Me.btnZakljuci)
        Me.GroupBox2.Controls.Add(Me.btnBrisi)
        Me.GroupBox2.Controls.Add(Me.btnIspis)
        Me.GroupBox2.Controls.Add(Me.btnOdustani)
        resources.ApplyResources(Me.GroupBox2, "GroupBox2")
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.TabStop = False
        '
        'btnSpremi
        '
        resources.ApplyResources(Me.btnSpremi, "btnSpremi")
        Me.btnSpremi.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnSpremi.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnSpremi.ForeColor = System.Drawing.Color.MidnightBlue
        Me.btnSpremi.Image = My.Resources.Resources.Actions_save_all_icon
        Me.btnSpremi.Name = "btnSpremi"
        Me.btnSpremi.UseVisualStyleBackColor = True
        '
        'lblStatusDok
        '
        resources.ApplyResources(Me.lblStatusDok, "lblStatusDok")
        Me.lblStatusDok.BackColor = System.Drawing.Color.LightSteelBlue
        Me.lblStatusDok.ForeColor = System.Drawing.Color.MidnightBlue
        Me.lblStatusDok.Name = "lblStatusDok"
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
        'btnIspis
        '
        resources.ApplyResources(Me.btnIspis, "btnIspis")
        Me.btnIspis.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnIspis.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnIspis.ForeColor = System.Drawing.Color.MidnightBlue
        Me.btnIspis.Image = My.Resources.Resources._print
        Me.btnIspis.Name = "btnIspis"
        Me.btnIspis.TabStop = False
        Me.btnIspis.UseVisualStyleBackColor = True
        '
        'btnOdustani
        '
        resources.ApplyResources(Me.btnOdustani, "btnOdustani")
        Me.btnOdustani.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnOdustani.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnOdustani.ForeColor = System.Drawing.Color.MidnightBlue
        Me.btnOdustani.Image = My.Resources.Resources.cancel_32
        Me.btnOdustani.Name = "btnOdustani"
        Me.btnOdustani.TabStop = False
        Me.btnOdustani.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox3.Controls.Add(Me.chkOznaciPrimka)
        Me.GroupBox3.Controls.Add(Me.dgvPrimke)
        resources.ApplyResources(Me.GroupBox3, "GroupBox3")
        Me.GroupBox3.ForeColor = System.Drawing.Color.White
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.TabStop = False
        '
        'chkOznaciPrimka
        '
        resources.ApplyResources(Me.chkOznaciPrimka, "chkOznaciPrimka")
        Me.chkOznaciPrimka.BackColor = System.Drawing.Color.LightSlateGray
        Me.chkOznaciPrimka.Cursor = System.Windows.Forms.Cursors.Hand
        Me.chkOznaciPrimka.ForeColor = System.Drawing.Color.White
        Me.chkOznaciPrimka.Name = "chkOznaciPrimka"
        Me.chkOznaciPrimka.UseVisualStyleBackColor = False
        '
        'dgvPrimke
        '
        Me.dgvPrimke.AllowUserToAddRows = False
        Me.dgvPrimke.AllowUserToDeleteRows = False
        Me.dgvPrimke.AllowUserToResizeColumns = False
        Me.dgvPrimke.AllowUserToResizeRows = False
        Me.dgvPrimke.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.dgvPrimke.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvPrimke.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.OdabirPrimka})
        Me.dgvPrimke.Cursor = System.Windows.Forms.Cursors.Hand
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle5.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        DataGridViewCellStyle5.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.Color.MidnightBlue
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvPrimke.DefaultCellStyle = DataGridViewCellStyle5
        resources.ApplyResources(Me.dgvPrimke, "dgvPrimke")
        Me.dgvPrimke.GridColor = System.Drawing.Color.LightSteelBlue
        Me.dgvPrimke.MultiSelect = False
        Me.dgvPrimke.Name = "dgvPrimke"
        Me.dgvPrimke.ReadOnly = True
        Me.dgvPrimke.RowHeadersVisible = False
        DataGridViewCellStyle6.ForeColor = System.Drawing.Color.MidnightBlue
        Me.dgvPrimke.RowsDefaultCellStyle = DataGridViewCellStyle6
        Me.dgvPrimke.RowTemplate.Height = 18
        Me.dgvPrimke.RowTemplate.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvPrimke.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvPrimke.TabStop = False
        '
        'OdabirPrimka
        '
        resources.ApplyResources(Me.OdabirPrimka, "OdabirPrimka")
        Me.OdabirPrimka.Name = "OdabirPrimka"
        Me.OdabirPrimka.ReadOnly = True
        Me.OdabirPrimka.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        '
        'GroupBox4
        '
        Me.GroupBox4.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox4.Controls.Add(Me.chkOznaciPovrat)
        Me.GroupBox4.Controls.Add(Me.dgvPovrat)
        resources.ApplyResources(Me.GroupBox4, "GroupBox4")
        Me.GroupBox4.ForeColor = System.Drawing.Color.White
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.TabStop = False
        '
        'chkOznaciPovrat
        '
        resources.ApplyResources(Me.chkOznaciPovrat, "chkOznaciPovrat")
        Me.chkOznaciPovrat.BackColor = System.Drawing.Color.LightSlateGray
        Me.chkOznaciPovrat.Cursor = System.Windows.Forms.Cursors.Hand
        Me.chkOznaciPovrat.ForeColor = System.Drawing.Color.White
        Me.chkOznaciPovrat.Name = "chkOznaciPovrat"
        Me.chkOznaciPovrat.UseVisualStyleBackColor = False
        '
        'dgvPovrat
        '
        Me.dgvPovrat.AllowUserToAddRows = False
        Me.dgvPovrat.AllowUserToDeleteRows = False
        Me.dgvPovrat.AllowUserToResizeColumns = False
        Me.dgvPovrat.AllowUserToResizeRows = False
        Me.dgvPovrat.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.dgvPovrat.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvPovrat.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.OdabirPovrat})
        Me.dgvPovrat.Cursor = System.Windows.Forms.Cursors.Hand
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle7.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        DataGridViewCellStyle7.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle7.SelectionBackColor = System.Drawing.Color.MidnightBlue
        DataGridViewCellStyle7.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle7.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvPovrat.DefaultCellStyle = DataGridViewCellStyle7
        resources.ApplyResources(Me.dgvPovrat, "dgvPovrat")
        Me.dgvPovrat.GridColor = System.Drawing.Color.LightSteelBlue
        Me.dgvPovrat.MultiSelect = False
        Me.dgvPovrat.Name = "dgvPovrat"
        Me.dgvPovrat.ReadOnly = True
        Me.dgvPovrat.RowHeadersVisible = False
        DataGridViewCellStyle8.ForeColor = System.Drawing.Color.MidnightBlue
        Me.dgvPovrat.RowsDefaultCellStyle = DataGridViewCellStyle8
        Me.dgvPovrat.RowTemplate.Height = 18
        Me.dgvPovrat.RowTemplate.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvPovrat.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvPovrat.TabStop = False
        '
        'OdabirPovrat
        '
        resources.ApplyResources(Me.OdabirPovrat, "OdabirPovrat")
        Me.OdabirPovrat.Name = "OdabirPovrat"
        Me.OdabirPovrat.ReadOnly = True
        Me.OdabirPovrat.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        '
        'GroupBox5
        '
        Me.GroupBox5.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox5.Controls.Add(Me.Label20)
        Me.GroupBox5.Controls.Add(Me.nudPorez)
        Me.GroupBox5.Controls.Add(Me.dtpDatumKnjzenja)
        Me.GroupBox5.Controls.Add(Me.Label19)
        Me.GroupBox5.Controls.Add(Me.nudOdgoda)
        Me.GroupBox5.Controls.Add(Me.Label18)
        Me.GroupBox5.Controls.Add(Me.nudRabat)
        Me.GroupBox5.Controls.Add(Me.Label17)
        Me.GroupBox5.Controls.Add(Me.nudRazlikaZaTemelj)
        Me.GroupBox5.Controls.Add(Me.Label10)
        Me.GroupBox5.Controls.Add(Me.nudUkupnoPrimkePovrat)
        Me.GroupBox5.Controls.Add(Me.Label8)
        Me.GroupBox5.Controls.Add(Me.Label6)
        Me.GroupBox5.Controls.Add(Me.Label7)
        Me.GroupBox5.Controls.Add(Me.txtNapomena)
        Me.GroupBox5.Controls.Add(Me.nudIznosRacuna)
        Me.GroupBox5.Controls.Add(Me.txtDokument)
        Me.GroupBox5.Controls.Add(Me.Label3)
        Me.GroupBox5.Controls.Add(Me.txtOdobrenje)
        Me.GroupBox5.Controls.Add(Me.Label13)
        Me.GroupBox5.Controls.Add(Me.nudIznosOdabranihPovrata)
        Me.GroupBox5.Controls.Add(Me.Label12)
        Me.GroupBox5.Controls.Add(Me.nudIznosOdobrenja)
        Me.GroupBox5.Controls.Add(Me.Label11)
        Me.GroupBox5.Controls.Add(Me.nudIznosOdabranihPrimki)
        Me.GroupBox5.Controls.Add(Me.Label9)
        resources.ApplyResources(Me.GroupBox5, "GroupBox5")
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.TabStop = False
        '
        'Label20
        '
        resources.ApplyResources(Me.Label20, "Label20")
        Me.Label20.ForeColor = System.Drawing.Color.White
        Me.Label20.Name = "Label20"
        '
        'nudPorez
        '
        Me.nudPorez.DecimalPlaces = 2
        resources.ApplyResources(Me.nudPorez, "nudPorez")
        Me.nudPorez.Maximum = New Decimal(New Integer() {-727379969, 232, 0, 0})
        Me.nudPorez.Minimum = New Decimal(New Integer() {-727379969, 232, 0, -2147483648})
        Me.nudPorez.Name = "nudPorez"
        '
        'dtpDatumKnjzenja
        '
        Me.dtpDatumKnjzenja.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.dtpDatumKnjzenja, "dtpDatumKnjzenja")
        Me.dtpDatumKnjzenja.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpDatumKnjzenja.Name = "dtpDatumKnjzenja"
        Me.dtpDatumKnjzenja.ShowUpDown = True
        '
        'Label19
        '
        resources.ApplyResources(Me.Label19, "Label19")
        Me.Label19.ForeColor = System.Drawing.Color.White
        Me.Label19.Name = "Label19"
        '
        'nudOdgoda
        '
        resources.ApplyResources(Me.nudOdgoda, "nudOdgoda")
        Me.nudOdgoda.Maximum = New Decimal(New Integer() {99999999, 0, 0, 0})
        Me.nudOdgoda.Name = "nudOdgoda"
        Me.nudOdgoda.TabStop = False
        '
        'Label18
        '
        resources.ApplyResources(Me.Label18, "Label18")
        Me.Label18.ForeColor = System.Drawing.Color.White
        Me.Label18.Name = "Label18"
        '
        'nudRabat
        '
        Me.nudRabat.DecimalPlaces = 2
        resources.ApplyResources(Me.nudRabat, "nudRabat")
        Me.nudRabat.Name = "nudRabat"
        Me.nudRabat.TabStop = False
        '
        'Label17
        '
        resources.ApplyResources(Me.Label17, "Label17")
        Me.Label17.ForeColor = System.Drawing.Color.White
        Me.Label17.Name = "Label17"
        '
        'nudRazlikaZaTemelj
        '
        Me.nudRazlikaZaTemelj.DecimalPlaces = 2
        resources.ApplyResources(Me.nudRazlikaZaTemelj, "nudRazlikaZaTemelj")
        Me.nudRazlikaZaTemelj.Maximum = New Decimal(New Integer() {-727379969, 232, 0, 0})
        Me.nudRazlikaZaTemelj.Minimum = New Decimal(New Integer() {-727379969, 232, 0, -2147483648})
        Me.nudRazlikaZaTemelj.Name = "nudRazlikaZaTemelj"
        '
        'Label10
        '
        resources.ApplyResources(Me.Label10, "Label10")
        Me.Label10.ForeColor = System.Drawing.Color.White
        Me.Label10.Name = "Label10"
        '
        'nudUkupnoPrimkePovrat
        '
        Me.nudUkupnoPrimkePovrat.DecimalPlaces = 2
        resources.ApplyResources(Me.nudUkupnoPrimkePovrat, "nudUkupnoPrimkePovrat")
        Me.nudUkupnoPrimkePovrat.Maximum = New Decimal(New Integer() {-727379969, 232, 0, 0})
        Me.nudUkupnoPrimkePovrat.Minimum = New Decimal(New Integer() {-727379969, 232, 0, -2147483648})
        Me.nudUkupnoPrimkePovrat.Name = "nudUkupnoPrimkePovrat"
        Me.nudUkupnoPrimkePovrat.ReadOnly = True
        Me.nudUkupnoPrimkePovrat.TabStop = False
        '
        'Label8
        '
        resources.ApplyResources(Me.Label8, "Label8")
        Me.Label8.ForeColor = System.Drawing.Color.White
        Me.Label8.Name = "Label8"
        '
        'Label6
        '
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.ForeColor = System.Drawing.Color.White
        Me.Label6.Name = "Label6"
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
        'nudIznosRacuna
        '
        Me.nudIznosRacuna.DecimalPlaces = 2
        resources.ApplyResources(Me.nudIznosRacuna, "nudIznosRacuna")
        Me.nudIznosRacuna.Maximum = New Decimal(New Integer() {-727379969, 232, 0, 0})
        Me.nudIznosRacuna.Minimum = New Decimal(New Integer() {-727379969, 232, 0, -2147483648})
        Me.nudIznosRacuna.Name = "nudIznosRacuna"
        '
        'txtDokument
        '
        resources.ApplyResources(Me.txtDokument, "txtDokument")
        Me.txtDokument.Name = "txtDokument"
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.ForeColor = System.Drawing.Color.White
        Me.Label3.Name = "Label3"
        '
        'txtOdobrenje
        '
        resources.ApplyResources(Me.txtOdobrenje, "txtOdobrenje")
        Me.txtOdobrenje.Name = "txtOdobrenje"
        '
        'Label13
        '
        resources.ApplyResources(Me.Label13, "Label13")
        Me.Label13.ForeColor = System.Drawing.Color.White
        Me.Label13.Name = "Label13"
        '
        'nudIznosOdabranihPovrata
        '
        Me.nudIznosOdabranihPovrata.DecimalPlaces = 2
        resources.ApplyResources(Me.nudIznosOdabranihPovrata, "nudIznosOdabranihPovrata")
        Me.nudIznosOdabranihPovrata.Maximum = New Decimal(New Integer() {-727379969, 232, 0, 0})
        Me.nudIznosOdabranihPovrata.Minimum = New Decimal(New Integer() {-727379969, 232, 0, -2147483648})
        Me.nudIznosOdabranihPovrata.Name = "nudIznosOdabranihPovrata"
        Me.nudIznosOdabranihPovrata.ReadOnly = True
        Me.nudIznosOdabranihPovrata.TabStop = False
        '
        'Label12
        '
        resources.ApplyResources(Me.Label12, "Label12")
        Me.Label12.ForeColor = System.Drawing.Color.White
        Me.Label12.Name = "Label12"
        '
        'nudIznosOdobrenja
        '
        Me.nudIznosOdobrenja.DecimalPlaces = 2
        resources.ApplyResources(Me.nudIznosOdobrenja, "nudIznosOdobrenja")
        Me.nudIznosOdobrenja.Maximum = New Decimal(New Integer() {-727379969, 232, 0, 0})
        Me.nudIznosOdobrenja.Minimum = New Decimal(New Integer() {-727379969, 232, 0, -2147483648})
        Me.nudIznosOdobrenja.Name = "nudIznosOdobrenja"
        '
        'Label11
        '
        resources.ApplyResources(Me.Label11, "Label11")
        Me.Label11.ForeColor = System.Drawing.Color.White
        Me.Label11.Name = "Label11"
        '
        'nudIznosOdabranihPrimki
        '
        Me.nudIznosOdabranihPrimki.DecimalPlaces = 2
        resources.ApplyResources(Me.nudIznosOdabranihPrimki, "nudIznosOdabranihPrimki")
        Me.nudIznosOdabranihPrimki.Maximum = New Decimal(New Integer() {-727379969, 232, 0, 0})
        Me.nudIznosOdabranihPrimki.Minimum = New Decimal(New Integer() {-727379969, 232, 0, -2147483648})
        Me.nudIznosOdabranihPrimki.Name = "nudIznosOdabranihPrimki"
        Me.nudIznosOdabranihPrimki.ReadOnly = True
        Me.nudIznosOdabranihPrimki.TabStop = False
        '
        'Label9
        '
        resources.ApplyResources(Me.Label9, "Label9")
        Me.Label9.ForeColor = System.Drawing.Color.White
        Me.Label9.Name = "Label9"
        '
        'SplitContainer1
        '
        resources.ApplyResources(Me.SplitContainer1, "SplitContainer1")
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.GroupBox3)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.GroupBox4)
        '
        'frmProvjeraUlaznihRacuna
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightSlateGray
        Me.Controls.Add(Me.SplitContainer1)
        Me.Controls.Add(Me.GroupBox5)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.Name = "frmProvjeraUlaznihRacuna"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.nudBrojPrimke, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudID, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudGodina, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudBroj, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        CType(Me.dgvPrimke, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        CType(Me.dgvPovrat, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        CType(Me.nudPorez, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudOdgoda, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudRabat, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudRazlikaZaTemelj, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudUkupnoPrimkePovrat, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudIznosRacuna, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudIznosOdabranihPovrata, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudIznosOdobrenja, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudIznosOdabranihPrimki, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        Me.SplitContainer1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
