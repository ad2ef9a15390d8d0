Partial Class frmPregledFinancijski
    Inherits DevExpress.XtraEditors.XtraForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPregledFinancijski))
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle16 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle17 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle18 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle19 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle20 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle21 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle22 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle23 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle24 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle25 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle26 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.gb = New System.Windows.Forms.GroupBox
        Me.chkHotel = New System.Windows.Forms.CheckBox
        Me.chkRazdvojiVirmane = New System.Windows.Forms.CheckBox
        Me.chkGrupirajBrivovik = New System.Windows.Forms.CheckBox
        Me.chkGrupirajMT = New System.Windows.Forms.CheckBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.dtpDo = New System.Windows.Forms.DateTimePicker
        Me.dtpOd = New System.Windows.Forms.DateTimePicker
        Me.Label3 = New System.Windows.Forms.Label
        Me.cboMT = New System.Windows.Forms.ComboBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.lblPN_Virman = New System.Windows.Forms.Label
        Me.lblPN = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.btnIspis = New System.Windows.Forms.Button
        Me.btnPrikazi = New System.Windows.Forms.Button
        Me.btnOdustani = New System.Windows.Forms.Button
        Me.dgvFinPregled = New System.Windows.Forms.DataGridView
        Me.IDPlacanjaDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.NazivPlacanjaDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.IznosPlacanjaDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.FinPregledBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.RenveRiaDataSet = New SmartOffice.RenveRiaDataSet
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.dgvPregledFinMPRZakljuceno = New System.Windows.Forms.DataGridView
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.PregledFinMPRZakljucenoBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.dgvPregledFinMPRZakljucenoVirman = New System.Windows.Forms.DataGridView
        Me.DataGridViewTextBoxColumn7 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn8 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn9 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.dgvFinPregledVirman = New System.Windows.Forms.DataGridView
        Me.DataGridViewTextBoxColumn4 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn5 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn6 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.gb.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.dgvFinPregled, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FinPregledBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RenveRiaDataSet, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox3.SuspendLayout()
        CType(Me.dgvPregledFinMPRZakljuceno, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PregledFinMPRZakljucenoBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox4.SuspendLayout()
        CType(Me.dgvPregledFinMPRZakljucenoVirman, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvFinPregledVirman, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'gb
        '
        Me.gb.BackColor = System.Drawing.Color.Transparent
        Me.gb.Controls.Add(Me.chkHotel)
        Me.gb.Controls.Add(Me.chkRazdvojiVirmane)
        Me.gb.Controls.Add(Me.chkGrupirajBrivovik)
        Me.gb.Controls.Add(Me.chkGrupirajMT)
        Me.gb.Controls.Add(Me.Label2)
        Me.gb.Controls.Add(Me.dtpDo)
        Me.gb.Controls.Add(Me.dtpOd)
        Me.gb.Controls.Add(Me.Label3)
        Me.gb.Controls.Add(Me.cboMT)
        Me.gb.Controls.Add(Me.Label1)
        resources.ApplyResources(Me.gb, "gb")
        Me.gb.Name = "gb"
        Me.gb.TabStop = False
        '
        'chkHotel
        '
        resources.ApplyResources(Me.chkHotel, "chkHotel")
        Me.chkHotel.ForeColor = System.Drawing.Color.White
        Me.chkHotel.Name = "chkHotel"
        Me.chkHotel.UseVisualStyleBackColor = True
        '
        'chkRazdvojiVirmane
        '
        resources.ApplyResources(Me.chkRazdvojiVirmane, "chkRazdvojiVirmane")
        Me.chkRazdvojiVirmane.ForeColor = System.Drawing.Color.White
        Me.chkRazdvojiVirmane.Name = "chkRazdvojiVirmane"
        Me.chkRazdvojiVirmane.UseVisualStyleBackColor = True
        '
        'chkGrupirajBrivovik
        '
        resources.ApplyResources(Me.chkGrupirajBrivovik, "chkGrupirajBrivovik")
        Me.chkGrupirajBrivovik.ForeColor = System.Drawing.Color.White
        Me.chkGrupirajBrivovik.Name = "chkGrupirajBrivovik"
        Me.chkGrupirajBrivovik.UseVisualStyleBackColor = True
        '
        'chkGrupirajMT
        '
        resources.ApplyResources(Me.chkGrupirajMT, "chkGrupirajMT")
        Me.chkGrupirajMT.ForeColor = System.Drawing.Color.White
        Me.chkGrupirajMT.Name = "chkGrupirajMT"
        Me.chkGrupirajMT.UseVisualStyleBackColor = True
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.ForeColor = System.Drawing.Color.White
        Me.Label2.Name = "Label2"
        '
        'dtpDo
        '
        Me.dtpDo.Cursor = System.Windows.Forms.Cursors.Hand
        Me.dtpDo.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        resources.ApplyResources(Me.dtpDo, "dtpDo")
        Me.dtpDo.Name = "dtpDo"
        Me.dtpDo.Value = New Date(2008, 12, 19, 0, 0, 0, 0)
        '
        'dtpOd
        '
        Me.dtpOd.Cursor = System.Windows.Forms.Cursors.Hand
        Me.dtpOd.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        resources.ApplyResources(Me.dtpOd, "dtpOd")
        Me.dtpOd.Name = "dtpOd"
        Me.dtpOd.Value = New Date(2008, 12, 19, 0, 0, 0, 0)
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.ForeColor = System.Drawing.Color.White
        Me.Label3.Name = "Label3"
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
        Me.GroupBox2.Controls.Add(Me.lblPN_Virman)
        Me.GroupBox2.Controls.Add(Me.lblPN)
        Me.GroupBox2.Controls.Add(Me.Label5)
        Me.GroupBox2.Controls.Add(Me.Label4)
        Me.GroupBox2.Controls.Add(Me.btnIspis)
        Me.GroupBox2.Controls.Add(Me.btnPrikazi)
        Me.GroupBox2.Controls.Add(Me.btnOdustani)
        resources.ApplyResources(Me.GroupBox2, "GroupBox2")
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.TabStop = False
        '
        'lblPN_Virman
        '
        Me.lblPN_Virman.ForeColor = System.Drawing.Color.White
        resources.ApplyResources(Me.lblPN_Virman, "lblPN_Virman")
        Me.lblPN_Virman.Name = "lblPN_Virman"
        '
        'lblPN
        '
        Me.lblPN.ForeColor = System.Drawing.Color.White
        resources.ApplyResources(Me.lblPN, "lblPN")
        Me.lblPN.Name = "lblPN"
        '
        'Label5
        '
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.ForeColor = System.Drawing.Color.White
        Me.Label5.Name = "Label5"
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.ForeColor = System.Drawing.Color.White
        Me.Label4.Name = "Label4"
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
        'dgvFinPregled
        '
        Me.dgvFinPregled.AllowUserToAddRows = False
        Me.dgvFinPregled.AllowUserToDeleteRows = False
        Me.dgvFinPregled.AllowUserToResizeColumns = False
        Me.dgvFinPregled.AllowUserToResizeRows = False
        Me.dgvFinPregled.AutoGenerateColumns = False
        Me.dgvFinPregled.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle10.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        DataGridViewCellStyle10.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle10.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle10.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle10.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvFinPregled.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle10
        Me.dgvFinPregled.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgvFinPregled.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.IDPlacanjaDataGridViewTextBoxColumn, Me.NazivPlacanjaDataGridViewTextBoxColumn, Me.IznosPlacanjaDataGridViewTextBoxColumn})
        Me.dgvFinPregled.Cursor = System.Windows.Forms.Cursors.Hand
        Me.dgvFinPregled.DataSource = Me.FinPregledBindingSource
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle11.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        DataGridViewCellStyle11.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle11.SelectionBackColor = System.Drawing.Color.MidnightBlue
        DataGridViewCellStyle11.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle11.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvFinPregled.DefaultCellStyle = DataGridViewCellStyle11
        Me.dgvFinPregled.GridColor = System.Drawing.Color.LightSteelBlue
        resources.ApplyResources(Me.dgvFinPregled, "dgvFinPregled")
        Me.dgvFinPregled.MultiSelect = False
        Me.dgvFinPregled.Name = "dgvFinPregled"
        Me.dgvFinPregled.ReadOnly = True
        Me.dgvFinPregled.RowHeadersVisible = False
        DataGridViewCellStyle12.ForeColor = System.Drawing.Color.MidnightBlue
        Me.dgvFinPregled.RowsDefaultCellStyle = DataGridViewCellStyle12
        Me.dgvFinPregled.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvFinPregled.TabStop = False
        '
        'IDPlacanjaDataGridViewTextBoxColumn
        '
        Me.IDPlacanjaDataGridViewTextBoxColumn.DataPropertyName = "IDPlacanja"
        resources.ApplyResources(Me.IDPlacanjaDataGridViewTextBoxColumn, "IDPlacanjaDataGridViewTextBoxColumn")
        Me.IDPlacanjaDataGridViewTextBoxColumn.Name = "IDPlacanjaDataGridViewTextBoxColumn"
        Me.IDPlacanjaDataGridViewTextBoxColumn.ReadOnly = True
        '
        'NazivPlacanjaDataGridViewTextBoxColumn
        '
        Me.NazivPlacanjaDataGridViewTextBoxColumn.DataPropertyName = "NazivPlacanja"
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.NazivPlacanjaDataGridViewTextBoxColumn.DefaultCellStyle = DataGridViewCellStyle5
        resources.ApplyResources(Me.NazivPlacanjaDataGridViewTextBoxColumn, "NazivPlacanjaDataGridViewTextBoxColumn")
        Me.NazivPlacanjaDataGridViewTextBoxColumn.Name = "NazivPlacanjaDataGridViewTextBoxColumn"
        Me.NazivPlacanjaDataGridViewTextBoxColumn.ReadOnly = True
        '
        'IznosPlacanjaDataGridViewTextBoxColumn
        '
        Me.IznosPlacanjaDataGridViewTextBoxColumn.DataPropertyName = "IznosPlacanja"
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle6.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle6.Format = "N2"
        DataGridViewCellStyle6.NullValue = "0"
        Me.IznosPlacanjaDataGridViewTextBoxColumn.DefaultCellStyle = DataGridViewCellStyle6
        resources.ApplyResources(Me.IznosPlacanjaDataGridViewTextBoxColumn, "IznosPlacanjaDataGridViewTextBoxColumn")
        Me.IznosPlacanjaDataGridViewTextBoxColumn.Name = "IznosPlacanjaDataGridViewTextBoxColumn"
        Me.IznosPlacanjaDataGridViewTextBoxColumn.ReadOnly = True
        '
        'FinPregledBindingSource
        '
        Me.FinPregledBindingSource.DataMember = "FinPregled"
        Me.FinPregledBindingSource.DataSource = Me.RenveRiaDataSet
        '
        'RenveRiaDataSet
        '
        Me.RenveRiaDataSet.DataSetName = "RenveRiaDataSet"
        Me.RenveRiaDataSet.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'GroupBox3
        '
        Me.GroupBox3.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox3.Controls.Add(Me.dgvPregledFinMPRZakljuceno)
        Me.GroupBox3.Controls.Add(Me.dgvFinPregled)
        resources.ApplyResources(Me.GroupBox3, "GroupBox3")
        Me.GroupBox3.ForeColor = System.Drawing.Color.White
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.TabStop = False
        '
        'dgvPregledFinMPRZakljuceno
        '
        Me.dgvPregledFinMPRZakljuceno.AllowUserToAddRows = False
        Me.dgvPregledFinMPRZakljuceno.AllowUserToDeleteRows = False
        Me.dgvPregledFinMPRZakljuceno.AllowUserToResizeColumns = False
        Me.dgvPregledFinMPRZakljuceno.AllowUserToResizeRows = False
        Me.dgvPregledFinMPRZakljuceno.AutoGenerateColumns = False
        Me.dgvPregledFinMPRZakljuceno.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle13.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        DataGridViewCellStyle13.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle13.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle13.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle13.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvPregledFinMPRZakljuceno.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle13
        Me.dgvPregledFinMPRZakljuceno.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgvPregledFinMPRZakljuceno.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn1, Me.DataGridViewTextBoxColumn2, Me.DataGridViewTextBoxColumn3})
        Me.dgvPregledFinMPRZakljuceno.Cursor = System.Windows.Forms.Cursors.Hand
        Me.dgvPregledFinMPRZakljuceno.DataSource = Me.PregledFinMPRZakljucenoBindingSource
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle14.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        DataGridViewCellStyle14.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle14.SelectionBackColor = System.Drawing.Color.MidnightBlue
        DataGridViewCellStyle14.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle14.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvPregledFinMPRZakljuceno.DefaultCellStyle = DataGridViewCellStyle14
        Me.dgvPregledFinMPRZakljuceno.GridColor = System.Drawing.Color.LightSteelBlue
        resources.ApplyResources(Me.dgvPregledFinMPRZakljuceno, "dgvPregledFinMPRZakljuceno")
        Me.dgvPregledFinMPRZakljuceno.MultiSelect = False
        Me.dgvPregledFinMPRZakljuceno.Name = "dgvPregledFinMPRZakljuceno"
        Me.dgvPregledFinMPRZakljuceno.ReadOnly = True
        Me.dgvPregledFinMPRZakljuceno.RowHeadersVisible = False
        DataGridViewCellStyle15.ForeColor = System.Drawing.Color.MidnightBlue
        Me.dgvPregledFinMPRZakljuceno.RowsDefaultCellStyle = DataGridViewCellStyle15
        Me.dgvPregledFinMPRZakljuceno.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvPregledFinMPRZakljuceno.TabStop = False
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.DataPropertyName = "Stopa"
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle7.Format = "N2"
        DataGridViewCellStyle7.NullValue = "0"
        Me.DataGridViewTextBoxColumn1.DefaultCellStyle = DataGridViewCellStyle7
        resources.ApplyResources(Me.DataGridViewTextBoxColumn1, "DataGridViewTextBoxColumn1")
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.ReadOnly = True
        '
        'DataGridViewTextBoxColumn2
        '
        Me.DataGridViewTextBoxColumn2.DataPropertyName = "Osnovica"
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle8.Format = "N2"
        DataGridViewCellStyle8.NullValue = "0"
        Me.DataGridViewTextBoxColumn2.DefaultCellStyle = DataGridViewCellStyle8
        resources.ApplyResources(Me.DataGridViewTextBoxColumn2, "DataGridViewTextBoxColumn2")
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        Me.DataGridViewTextBoxColumn2.ReadOnly = True
        '
        'DataGridViewTextBoxColumn3
        '
        Me.DataGridViewTextBoxColumn3.DataPropertyName = "IznosPoreza"
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle9.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle9.Format = "N2"
        DataGridViewCellStyle9.NullValue = "0"
        Me.DataGridViewTextBoxColumn3.DefaultCellStyle = DataGridViewCellStyle9
        resources.ApplyResources(Me.DataGridViewTextBoxColumn3, "DataGridViewTextBoxColumn3")
        Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
        Me.DataGridViewTextBoxColumn3.ReadOnly = True
        '
        'PregledFinMPRZakljucenoBindingSource
        '
        Me.PregledFinMPRZakljucenoBindingSource.DataMember = "PregledFinMPRZakljuceno"
        Me.PregledFinMPRZakljucenoBindingSource.DataSource = Me.RenveRiaDataSet
        '
        'GroupBox4
        '
        Me.GroupBox4.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox4.Controls.Add(Me.dgvPregledFinMPRZakljucenoVirman)
        Me.GroupBox4.Controls.Add(Me.dgvFinPregledVirman)
        resources.ApplyResources(Me.GroupBox4, "GroupBox4")
        Me.GroupBox4.ForeColor = System.Drawing.Color.White
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.TabStop = False
        '
        'dgvPregledFinMPRZakljucenoVirman
        '
        Me.dgvPregledFinMPRZakljucenoVirman.AllowUserToAddRows = False
        Me.dgvPregledFinMPRZakljucenoVirman.AllowUserToDeleteRows = False
        Me.dgvPregledFinMPRZakljucenoVirman.AllowUserToResizeColumns = False
        Me.dgvPregledFinMPRZakljucenoVirman.AllowUserToResizeRows = False
        Me.dgvPregledFinMPRZakljucenoVirman.AutoGenerateColumns = False
        Me.dgvPregledFinMPRZakljucenoVirman.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle16.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle16.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle16.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        DataGridViewCellStyle16.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle16.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle16.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle16.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvPregledFinMPRZakljucenoVirman.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle16
        Me.dgvPregledFinMPRZakljucenoVirman.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvPregledFinMPRZakljucenoVirman.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn7, Me.DataGridViewTextBoxColumn8, Me.DataGridViewTextBoxColumn9})
        Me.dgvPregledFinMPRZakljucenoVirman.Cursor = System.Windows.Forms.Cursors.Hand
        Me.dgvPregledFinMPRZakljucenoVirman.DataSource = Me.PregledFinMPRZakljucenoBindingSource
        DataGridViewCellStyle17.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle17.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle17.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        DataGridViewCellStyle17.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle17.SelectionBackColor = System.Drawing.Color.MidnightBlue
        DataGridViewCellStyle17.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle17.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvPregledFinMPRZakljucenoVirman.DefaultCellStyle = DataGridViewCellStyle17
        Me.dgvPregledFinMPRZakljucenoVirman.GridColor = System.Drawing.Color.LightSteelBlue
        resources.ApplyResources(Me.dgvPregledFinMPRZakljucenoVirman, "dgvPregledFinMPRZakljucenoVirman")
        Me.dgvPregledFinMPRZakljucenoVirman.MultiSelect = False
        Me.dgvPregledFinMPRZakljucenoVirman.Name = "dgvPregledFinMPRZakljucenoVirman"
        Me.dgvPregledFinMPRZakljucenoVirman.ReadOnly = True
        Me.dgvPregledFinMPRZakljucenoVirman.RowHeadersVisible = False
        DataGridViewCellStyle18.ForeColor = System.Drawing.Color.MidnightBlue
        Me.dgvPregledFinMPRZakljucenoVirman.RowsDefaultCellStyle = DataGridViewCellStyle18
        Me.dgvPregledFinMPRZakljucenoVirman.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvPregledFinMPRZakljucenoVirman.TabStop = False
        '
        'DataGridViewTextBoxColumn7
        '
        Me.DataGridViewTextBoxColumn7.DataPropertyName = "Stopa"
        DataGridViewCellStyle19.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle19.Format = "N2"
        DataGridViewCellStyle19.NullValue = "0"
        Me.DataGridViewTextBoxColumn7.DefaultCellStyle = DataGridViewCellStyle19
        resources.ApplyResources(Me.DataGridViewTextBoxColumn7, "DataGridViewTextBoxColumn7")
        Me.DataGridViewTextBoxColumn7.Name = "DataGridViewTextBoxColumn7"
        Me.DataGridViewTextBoxColumn7.ReadOnly = True
        '
        'DataGridViewTextBoxColumn8
        '
        Me.DataGridViewTextBoxColumn8.DataPropertyName = "Osnovica"
        DataGridViewCellStyle20.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle20.Format = "N2"
        DataGridViewCellStyle20.NullValue = "0"
        Me.DataGridViewTextBoxColumn8.DefaultCellStyle = DataGridViewCellStyle20
        resources.ApplyResources(Me.DataGridViewTextBoxColumn8, "DataGridViewTextBoxColumn8")
        Me.DataGridViewTextBoxColumn8.Name = "DataGridViewTextBoxColumn8"
        Me.DataGridViewTextBoxColumn8.ReadOnly = True
        '
        'DataGridViewTextBoxColumn9
        '
        Me.DataGridViewTextBoxColumn9.DataPropertyName = "IznosPoreza"
        DataGridViewCellStyle21.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle21.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle21.Format = "N2"
        DataGridViewCellStyle21.NullValue = "0"
        Me.DataGridViewTextBoxColumn9.DefaultCellStyle = DataGridViewCellStyle21
        resources.ApplyResources(Me.DataGridViewTextBoxColumn9, "DataGridViewTextBoxColumn9")
        Me.DataGridViewTextBoxColumn9.Name = "DataGridViewTextBoxColumn9"
        Me.DataGridViewTextBoxColumn9.ReadOnly = True
        '
        'dgvFinPregledVirman
        '
        Me.dgvFinPregledVirman.AllowUserToAddRows = False
        Me.dgvFinPregledVirman.AllowUserToDeleteRows = False
        Me.dgvFinPregledVirman.AllowUserToResizeColumns = False
        Me.dgvFinPregledVirman.AllowUserToResizeRows = False
        Me.dgvFinPregledVirman.AutoGenerateColumns = False
        Me.dgvFinPregledVirman.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle22.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle22.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle22.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        DataGridViewCellStyle22.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle22.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle22.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle22.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvFinPregledVirman.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle22
        Me.dgvFinPregledVirman.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvFinPregledVirman.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn4, Me.DataGridViewTextBoxColumn5, Me.DataGridViewTextBoxColumn6})
        Me.dgvFinPregledVirman.Cursor = System.Windows.Forms.Cursors.Hand
        Me.dgvFinPregledVirman.DataSource = Me.FinPregledBindingSource
        DataGridViewCellStyle23.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle23.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle23.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        DataGridViewCellStyle23.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle23.SelectionBackColor = System.Drawing.Color.MidnightBlue
        DataGridViewCellStyle23.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle23.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvFinPregledVirman.DefaultCellStyle = DataGridViewCellStyle23
        Me.dgvFinPregledVirman.GridColor = System.Drawing.Color.LightSteelBlue
        resources.ApplyResources(Me.dgvFinPregledVirman, "dgvFinPregledVirman")
        Me.dgvFinPregledVirman.MultiSelect = False
        Me.dgvFinPregledVirman.Name = "dgvFinPregledVirman"
        Me.dgvFinPregledVirman.ReadOnly = True
        Me.dgvFinPregledVirman.RowHeadersVisible = False
        DataGridViewCellStyle24.ForeColor = System.Drawing.Color.MidnightBlue
        Me.dgvFinPregledVirman.RowsDefaultCellStyle = DataGridViewCellStyle24
        Me.dgvFinPregledVirman.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvFinPregledVirman.TabStop = False
        '
        'DataGridViewTextBoxColumn4
        '
        Me.DataGridViewTextBoxColumn4.DataPropertyName = "IDPlacanja"
        resources.ApplyResources(Me.DataGridViewTextBoxColumn4, "DataGridViewTextBoxColumn4")
        Me.DataGridViewTextBoxColumn4.Name = "DataGridViewTextBoxColumn4"
        Me.DataGridViewTextBoxColumn4.ReadOnly = True
        '
        'DataGridViewTextBoxColumn5
        '
        Me.DataGridViewTextBoxColumn5.DataPropertyName = "NazivPlacanja"
        DataGridViewCellStyle25.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.DataGridViewTextBoxColumn5.DefaultCellStyle = DataGridViewCellStyle25
        resources.ApplyResources(Me.DataGridViewTextBoxColumn5, "DataGridViewTextBoxColumn5")
        Me.DataGridViewTextBoxColumn5.Name = "DataGridViewTextBoxColumn5"
        Me.DataGridViewTextBoxColumn5.ReadOnly = True
        '
        'DataGridViewTextBoxColumn6
        '
        Me.DataGridViewTextBoxColumn6.DataPropertyName = "IznosPlacanja"
        DataGridViewCellStyle26.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle26.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle26.Format = "N2"
        DataGridViewCellStyle26.NullValue = "0"
        Me.DataGridViewTextBoxColumn6.DefaultCellStyle = DataGridViewCellStyle26
        resources.ApplyResources(Me.DataGridViewTextBoxColumn6, "DataGridViewTextBoxColumn6")
        Me.DataGridViewTextBoxColumn6.Name = "DataGridViewTextBoxColumn6"
        Me.DataGridViewTextBoxColumn6.ReadOnly = True
        '
        'frmPregledFinancijski
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightSlateGray
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.gb)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.Name = "frmPregledFinancijski"
        Me.gb.ResumeLayout(False)
        Me.gb.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.dgvFinPregled, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FinPregledBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RenveRiaDataSet, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox3.ResumeLayout(False)
        CType(Me.dgvPregledFinMPRZakljuceno, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PregledFinMPRZakljucenoBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox4.ResumeLayout(False)
        CType(Me.dgvPregledFinMPRZakljucenoVirman, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvFinPregledVirman, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
