<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMenuDesignerPriprema
    Inherits DevExpress.XtraEditors.XtraForm

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMenuDesignerPriprema))
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.SimpleButton1 = New DevExpress.XtraEditors.SimpleButton()
        Me.btnIspis = New DevExpress.XtraEditors.SimpleButton()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.lblNazivArtiklaMenu = New System.Windows.Forms.Label()
        Me.txtEANMenu = New System.Windows.Forms.TextBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.nudMax = New System.Windows.Forms.NumericUpDown()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.nudMin = New System.Windows.Forms.NumericUpDown()
        Me.lblGrupeOpcija = New System.Windows.Forms.Label()
        Me.cboGrupaOpcije = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.nudKolicina = New System.Windows.Forms.NumericUpDown()
        Me.lblNazivArtikla = New System.Windows.Forms.Label()
        Me.txtEAN = New System.Windows.Forms.TextBox()
        Me.dgvMenu = New System.Windows.Forms.DataGridView()
        Me.mt1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.kasa1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.idMenu = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.idArtikla = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.promjena = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.vrijediod1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.aktivirano1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.nazivmenu1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.NazivArtikla = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Kolicina = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.NazivGrupe = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Grupa = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Min = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Max = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cbSve = New System.Windows.Forms.CheckBox()
        Me.dtpVrijediOd = New System.Windows.Forms.DateTimePicker()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.cboMT = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.dgvVrijediOd = New System.Windows.Forms.DataGridView()
        Me.MT = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Kasa = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.VrijediOd = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.aktivirano = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.dgvMenuArtikli = New System.Windows.Forms.DataGridView()
        Me.cKasa = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cIDMenu = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cIDArtikla = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cNazivArtikla = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cMT = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cEAN = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.btnPrikaz = New DevExpress.XtraEditors.SimpleButton()
        Me.btnNoviUnos = New DevExpress.XtraEditors.SimpleButton()
        Me.btnKopirajDan = New DevExpress.XtraEditors.SimpleButton()
        Me.btnKopirajArtikl = New DevExpress.XtraEditors.SimpleButton()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.nudMax, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudMin, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudKolicina, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvMenu, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvVrijediOd, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvMenuArtikli, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox3
        '
        Me.GroupBox3.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox3.Controls.Add(Me.SimpleButton1)
        Me.GroupBox3.Controls.Add(Me.btnIspis)
        resources.ApplyResources(Me.GroupBox3, "GroupBox3")
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.TabStop = False
        '
        'SimpleButton1
        '
        Me.SimpleButton1.Image = My.Resources.Resources.cancel_32
        Me.SimpleButton1.ImageLocation = DevExpress.XtraEditors.ImageLocation.MiddleCenter
        resources.ApplyResources(Me.SimpleButton1, "SimpleButton1")
        Me.SimpleButton1.Name = "SimpleButton1"
        '
        'btnIspis
        '
        Me.btnIspis.Image = My.Resources.Resources._print
        Me.btnIspis.ImageLocation = DevExpress.XtraEditors.ImageLocation.MiddleCenter
        resources.ApplyResources(Me.btnIspis, "btnIspis")
        Me.btnIspis.Name = "btnIspis"
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox1.Controls.Add(Me.lblNazivArtiklaMenu)
        Me.GroupBox1.Controls.Add(Me.txtEANMenu)
        Me.GroupBox1.ForeColor = System.Drawing.SystemColors.ControlText
        resources.ApplyResources(Me.GroupBox1, "GroupBox1")
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabStop = False
        '
        'lblNazivArtiklaMenu
        '
        Me.lblNazivArtiklaMenu.BackColor = System.Drawing.Color.LightSteelBlue
        Me.lblNazivArtiklaMenu.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.lblNazivArtiklaMenu, "lblNazivArtiklaMenu")
        Me.lblNazivArtiklaMenu.ForeColor = System.Drawing.Color.MidnightBlue
        Me.lblNazivArtiklaMenu.Name = "lblNazivArtiklaMenu"
        '
        'txtEANMenu
        '
        resources.ApplyResources(Me.txtEANMenu, "txtEANMenu")
        Me.txtEANMenu.Name = "txtEANMenu"
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox2.Controls.Add(Me.Label3)
        Me.GroupBox2.Controls.Add(Me.nudMax)
        Me.GroupBox2.Controls.Add(Me.Label2)
        Me.GroupBox2.Controls.Add(Me.nudMin)
        Me.GroupBox2.Controls.Add(Me.lblGrupeOpcija)
        Me.GroupBox2.Controls.Add(Me.cboGrupaOpcije)
        Me.GroupBox2.Controls.Add(Me.Label1)
        Me.GroupBox2.Controls.Add(Me.nudKolicina)
        Me.GroupBox2.Controls.Add(Me.lblNazivArtikla)
        Me.GroupBox2.Controls.Add(Me.txtEAN)
        Me.GroupBox2.ForeColor = System.Drawing.SystemColors.ControlText
        resources.ApplyResources(Me.GroupBox2, "GroupBox2")
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.TabStop = False
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Name = "Label3"
        '
        'nudMax
        '
        resources.ApplyResources(Me.nudMax, "nudMax")
        Me.nudMax.Maximum = New Decimal(New Integer() {9999, 0, 0, 0})
        Me.nudMax.Name = "nudMax"
        Me.nudMax.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Name = "Label2"
        '
        'nudMin
        '
        resources.ApplyResources(Me.nudMin, "nudMin")
        Me.nudMin.Maximum = New Decimal(New Integer() {9999, 0, 0, 0})
        Me.nudMin.Name = "nudMin"
        '
        'lblGrupeOpcija
        '
        resources.ApplyResources(Me.lblGrupeOpcija, "lblGrupeOpcija")
        Me.lblGrupeOpcija.BackColor = System.Drawing.Color.Transparent
        Me.lblGrupeOpcija.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblGrupeOpcija.Name = "lblGrupeOpcija"
        '
        'cboGrupaOpcije
        '
        Me.cboGrupaOpcije.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cboGrupaOpcije.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cboGrupaOpcije, "cboGrupaOpcije")
        Me.cboGrupaOpcije.FormattingEnabled = True
        Me.cboGrupaOpcije.Items.AddRange(New Object() {resources.GetString("cboGrupaOpcije.Items"), resources.GetString("cboGrupaOpcije.Items1"), resources.GetString("cboGrupaOpcije.Items2"), resources.GetString("cboGrupaOpcije.Items3"), resources.GetString("cboGrupaOpcije.Items4"), resources.GetString("cboGrupaOpcije.Items5"), resources.GetString("cboGrupaOpcije.Items6"), resources.GetString("cboGrupaOpcije.Items7"), resources.GetString("cboGrupaOpcije.Items8"), resources.GetString("cboGrupaOpcije.Items9")})
        Me.cboGrupaOpcije.Name = "cboGrupaOpcije"
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Name = "Label1"
        '
        'nudKolicina
        '
        Me.nudKolicina.DecimalPlaces = 3
        resources.ApplyResources(Me.nudKolicina, "nudKolicina")
        Me.nudKolicina.Maximum = New Decimal(New Integer() {1410065407, 2, 0, 0})
        Me.nudKolicina.Name = "nudKolicina"
        Me.nudKolicina.Value = New Decimal(New Integer() {1, 0, 0, 0})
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
        'dgvMenu
        '
        Me.dgvMenu.AllowUserToAddRows = False
        Me.dgvMenu.AllowUserToDeleteRows = False
        Me.dgvMenu.AllowUserToResizeColumns = False
        Me.dgvMenu.AllowUserToResizeRows = False
        Me.dgvMenu.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Tahoma", 8.25!)
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvMenu.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvMenu.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvMenu.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.mt1, Me.kasa1, Me.idMenu, Me.idArtikla, Me.promjena, Me.vrijediod1, Me.aktivirano1, Me.nazivmenu1, Me.NazivArtikla, Me.Kolicina, Me.NazivGrupe, Me.Grupa, Me.Min, Me.Max})
        Me.dgvMenu.Cursor = System.Windows.Forms.Cursors.Hand
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle5.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Tahoma", 8.25!)
        DataGridViewCellStyle5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(32, Byte), Integer), CType(CType(31, Byte), Integer), CType(CType(53, Byte), Integer))
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.Color.MidnightBlue
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvMenu.DefaultCellStyle = DataGridViewCellStyle5
        Me.dgvMenu.GridColor = System.Drawing.Color.LightSteelBlue
        resources.ApplyResources(Me.dgvMenu, "dgvMenu")
        Me.dgvMenu.MultiSelect = False
        Me.dgvMenu.Name = "dgvMenu"
        Me.dgvMenu.ReadOnly = True
        Me.dgvMenu.RowHeadersVisible = False
        DataGridViewCellStyle6.ForeColor = System.Drawing.Color.MidnightBlue
        Me.dgvMenu.RowsDefaultCellStyle = DataGridViewCellStyle6
        Me.dgvMenu.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvMenu.TabStop = False
        '
        'mt1
        '
        Me.mt1.DataPropertyName = "mt"
        resources.ApplyResources(Me.mt1, "mt1")
        Me.mt1.Name = "mt1"
        Me.mt1.ReadOnly = True
        '
        'kasa1
        '
        Me.kasa1.DataPropertyName = "kasa"
        resources.ApplyResources(Me.kasa1, "kasa1")
        Me.kasa1.Name = "kasa1"
        Me.kasa1.ReadOnly = True
        '
        'idMenu
        '
        Me.idMenu.DataPropertyName = "idMenu"
        resources.ApplyResources(Me.idMenu, "idMenu")
        Me.idMenu.Name = "idMenu"
        Me.idMenu.ReadOnly = True
        '
        'idArtikla
        '
        Me.idArtikla.DataPropertyName = "idArtikla"
        resources.ApplyResources(Me.idArtikla, "idArtikla")
        Me.idArtikla.Name = "idArtikla"
        Me.idArtikla.ReadOnly = True
        '
        'promjena
        '
        Me.promjena.DataPropertyName = "promjena"
        resources.ApplyResources(Me.promjena, "promjena")
        Me.promjena.Name = "promjena"
        Me.promjena.ReadOnly = True
        '
        'vrijediod1
        '
        Me.vrijediod1.DataPropertyName = "vrijediod"
        resources.ApplyResources(Me.vrijediod1, "vrijediod1")
        Me.vrijediod1.Name = "vrijediod1"
        Me.vrijediod1.ReadOnly = True
        '
        'aktivirano1
        '
        Me.aktivirano1.DataPropertyName = "aktivirano"
        resources.ApplyResources(Me.aktivirano1, "aktivirano1")
        Me.aktivirano1.Name = "aktivirano1"
        Me.aktivirano1.ReadOnly = True
        '
        'nazivmenu1
        '
        Me.nazivmenu1.DataPropertyName = "nazivmenu"
        resources.ApplyResources(Me.nazivmenu1, "nazivmenu1")
        Me.nazivmenu1.Name = "nazivmenu1"
        Me.nazivmenu1.ReadOnly = True
        '
        'NazivArtikla
        '
        Me.NazivArtikla.DataPropertyName = "nazivartikla"
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.NazivArtikla.DefaultCellStyle = DataGridViewCellStyle13
        resources.ApplyResources(Me.NazivArtikla, "NazivArtikla")
        Me.NazivArtikla.Name = "NazivArtikla"
        Me.NazivArtikla.ReadOnly = True
        '
        'Kolicina
        '
        Me.Kolicina.DataPropertyName = "kolicina"
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle10.Format = "N5"
        DataGridViewCellStyle10.NullValue = Nothing
        Me.Kolicina.DefaultCellStyle = DataGridViewCellStyle10
        resources.ApplyResources(Me.Kolicina, "Kolicina")
        Me.Kolicina.Name = "Kolicina"
        Me.Kolicina.ReadOnly = True
        '
        'NazivGrupe
        '
        Me.NazivGrupe.DataPropertyName = "NazivGrupe"
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.NazivGrupe.DefaultCellStyle = DataGridViewCellStyle11
        resources.ApplyResources(Me.NazivGrupe, "NazivGrupe")
        Me.NazivGrupe.Name = "NazivGrupe"
        Me.NazivGrupe.ReadOnly = True
        '
        'Grupa
        '
        Me.Grupa.DataPropertyName = "Grupa"
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Grupa.DefaultCellStyle = DataGridViewCellStyle12
        resources.ApplyResources(Me.Grupa, "Grupa")
        Me.Grupa.Name = "Grupa"
        Me.Grupa.ReadOnly = True
        '
        'Min
        '
        Me.Min.DataPropertyName = "Min"
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle9.Format = "0"
        DataGridViewCellStyle9.NullValue = "0"
        Me.Min.DefaultCellStyle = DataGridViewCellStyle9
        resources.ApplyResources(Me.Min, "Min")
        Me.Min.Name = "Min"
        Me.Min.ReadOnly = True
        '
        'Max
        '
        Me.Max.DataPropertyName = "Max"
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle2.Format = "0"
        DataGridViewCellStyle2.NullValue = "0"
        Me.Max.DefaultCellStyle = DataGridViewCellStyle2
        resources.ApplyResources(Me.Max, "Max")
        Me.Max.Name = "Max"
        Me.Max.ReadOnly = True
        '
        'cbSve
        '
        resources.ApplyResources(Me.cbSve, "cbSve")
        Me.cbSve.Name = "cbSve"
        Me.cbSve.UseVisualStyleBackColor = True
        '
        'dtpVrijediOd
        '
        Me.dtpVrijediOd.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.dtpVrijediOd, "dtpVrijediOd")
        Me.dtpVrijediOd.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpVrijediOd.Name = "dtpVrijediOd"
        Me.dtpVrijediOd.Value = New Date(2008, 12, 19, 0, 0, 0, 0)
        '
        'Label6
        '
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Name = "Label6"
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
        'Label5
        '
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Name = "Label5"
        '
        'dgvVrijediOd
        '
        Me.dgvVrijediOd.AllowUserToAddRows = False
        Me.dgvVrijediOd.AllowUserToDeleteRows = False
        Me.dgvVrijediOd.AllowUserToResizeColumns = False
        Me.dgvVrijediOd.AllowUserToResizeRows = False
        Me.dgvVrijediOd.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Tahoma", 8.25!)
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvVrijediOd.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me.dgvVrijediOd.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvVrijediOd.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.MT, Me.Kasa, Me.VrijediOd, Me.aktivirano})
        Me.dgvVrijediOd.Cursor = System.Windows.Forms.Cursors.Hand
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Tahoma", 8.25!)
        DataGridViewCellStyle4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(32, Byte), Integer), CType(CType(31, Byte), Integer), CType(CType(53, Byte), Integer))
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.Color.MidnightBlue
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvVrijediOd.DefaultCellStyle = DataGridViewCellStyle4
        Me.dgvVrijediOd.GridColor = System.Drawing.Color.LightSteelBlue
        resources.ApplyResources(Me.dgvVrijediOd, "dgvVrijediOd")
        Me.dgvVrijediOd.MultiSelect = False
        Me.dgvVrijediOd.Name = "dgvVrijediOd"
        Me.dgvVrijediOd.ReadOnly = True
        Me.dgvVrijediOd.RowHeadersVisible = False
        DataGridViewCellStyle7.ForeColor = System.Drawing.Color.MidnightBlue
        Me.dgvVrijediOd.RowsDefaultCellStyle = DataGridViewCellStyle7
        Me.dgvVrijediOd.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvVrijediOd.TabStop = False
        '
        'MT
        '
        Me.MT.DataPropertyName = "MT"
        resources.ApplyResources(Me.MT, "MT")
        Me.MT.Name = "MT"
        Me.MT.ReadOnly = True
        '
        'Kasa
        '
        Me.Kasa.DataPropertyName = "Kasa"
        resources.ApplyResources(Me.Kasa, "Kasa")
        Me.Kasa.Name = "Kasa"
        Me.Kasa.ReadOnly = True
        '
        'VrijediOd
        '
        Me.VrijediOd.DataPropertyName = "VrijediOd"
        resources.ApplyResources(Me.VrijediOd, "VrijediOd")
        Me.VrijediOd.Name = "VrijediOd"
        Me.VrijediOd.ReadOnly = True
        '
        'aktivirano
        '
        Me.aktivirano.DataPropertyName = "aktivirano"
        resources.ApplyResources(Me.aktivirano, "aktivirano")
        Me.aktivirano.Name = "aktivirano"
        Me.aktivirano.ReadOnly = True
        Me.aktivirano.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.aktivirano.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        '
        'dgvMenuArtikli
        '
        Me.dgvMenuArtikli.AllowUserToAddRows = False
        Me.dgvMenuArtikli.AllowUserToDeleteRows = False
        Me.dgvMenuArtikli.AllowUserToResizeColumns = False
        Me.dgvMenuArtikli.AllowUserToResizeRows = False
        Me.dgvMenuArtikli.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle8.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle8.Font = New System.Drawing.Font("Tahoma", 8.25!)
        DataGridViewCellStyle8.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle8.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle8.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle8.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvMenuArtikli.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle8
        Me.dgvMenuArtikli.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvMenuArtikli.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.cKasa, Me.cIDMenu, Me.cIDArtikla, Me.cNazivArtikla, Me.cMT, Me.cEAN})
        Me.dgvMenuArtikli.Cursor = System.Windows.Forms.Cursors.Hand
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle14.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle14.Font = New System.Drawing.Font("Tahoma", 8.25!)
        DataGridViewCellStyle14.ForeColor = System.Drawing.Color.FromArgb(CType(CType(32, Byte), Integer), CType(CType(31, Byte), Integer), CType(CType(53, Byte), Integer))
        DataGridViewCellStyle14.SelectionBackColor = System.Drawing.Color.MidnightBlue
        DataGridViewCellStyle14.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle14.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvMenuArtikli.DefaultCellStyle = DataGridViewCellStyle14
        Me.dgvMenuArtikli.GridColor = System.Drawing.Color.LightSteelBlue
        resources.ApplyResources(Me.dgvMenuArtikli, "dgvMenuArtikli")
        Me.dgvMenuArtikli.MultiSelect = False
        Me.dgvMenuArtikli.Name = "dgvMenuArtikli"
        Me.dgvMenuArtikli.ReadOnly = True
        Me.dgvMenuArtikli.RowHeadersVisible = False
        DataGridViewCellStyle15.ForeColor = System.Drawing.Color.MidnightBlue
        Me.dgvMenuArtikli.RowsDefaultCellStyle = DataGridViewCellStyle15
        Me.dgvMenuArtikli.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvMenuArtikli.TabStop = False
        '
        'cKasa
        '
        Me.cKasa.DataPropertyName = "Kasa"
        resources.ApplyResources(Me.cKasa, "cKasa")
        Me.cKasa.Name = "cKasa"
        Me.cKasa.ReadOnly = True
        '
        'cIDMenu
        '
        Me.cIDMenu.DataPropertyName = "IDMenu"
        resources.ApplyResources(Me.cIDMenu, "cIDMenu")
        Me.cIDMenu.Name = "cIDMenu"
        Me.cIDMenu.ReadOnly = True
        '
        'cIDArtikla
        '
        Me.cIDArtikla.DataPropertyName = "IDArtikla"
        resources.ApplyResources(Me.cIDArtikla, "cIDArtikla")
        Me.cIDArtikla.Name = "cIDArtikla"
        Me.cIDArtikla.ReadOnly = True
        '
        'cNazivArtikla
        '
        Me.cNazivArtikla.DataPropertyName = "NazivArtikla"
        resources.ApplyResources(Me.cNazivArtikla, "cNazivArtikla")
        Me.cNazivArtikla.Name = "cNazivArtikla"
        Me.cNazivArtikla.ReadOnly = True
        '
        'cMT
        '
        Me.cMT.DataPropertyName = "MT"
        resources.ApplyResources(Me.cMT, "cMT")
        Me.cMT.Name = "cMT"
        Me.cMT.ReadOnly = True
        '
        'cEAN
        '
        Me.cEAN.DataPropertyName = "EAN"
        resources.ApplyResources(Me.cEAN, "cEAN")
        Me.cEAN.Name = "cEAN"
        Me.cEAN.ReadOnly = True
        '
        'btnPrikaz
        '
        Me.btnPrikaz.Image = My.Resources.Resources.ok_32
        resources.ApplyResources(Me.btnPrikaz, "btnPrikaz")
        Me.btnPrikaz.Name = "btnPrikaz"
        '
        'btnNoviUnos
        '
        Me.btnNoviUnos.Image = My.Resources.Resources.add_file_32x32
        resources.ApplyResources(Me.btnNoviUnos, "btnNoviUnos")
        Me.btnNoviUnos.Name = "btnNoviUnos"
        '
        'btnKopirajDan
        '
        Me.btnKopirajDan.Image = My.Resources.Resources.copy_32x32
        resources.ApplyResources(Me.btnKopirajDan, "btnKopirajDan")
        Me.btnKopirajDan.Name = "btnKopirajDan"
        '
        'btnKopirajArtikl
        '
        Me.btnKopirajArtikl.Image = My.Resources.Resources.copy
        resources.ApplyResources(Me.btnKopirajArtikl, "btnKopirajArtikl")
        Me.btnKopirajArtikl.Name = "btnKopirajArtikl"
        '
        'frmMenuDesignerPriprema
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.btnKopirajArtikl)
        Me.Controls.Add(Me.btnKopirajDan)
        Me.Controls.Add(Me.btnNoviUnos)
        Me.Controls.Add(Me.btnPrikaz)
        Me.Controls.Add(Me.dgvVrijediOd)
        Me.Controls.Add(Me.dgvMenuArtikli)
        Me.Controls.Add(Me.dtpVrijediOd)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.cboMT)
        Me.Controls.Add(Me.cbSve)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.dgvMenu)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.GroupBox2)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.Name = "frmMenuDesignerPriprema"
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.nudMax, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudMin, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudKolicina, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvMenu, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvVrijediOd, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvMenuArtikli, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents lblNazivArtiklaMenu As System.Windows.Forms.Label
    Friend WithEvents txtEANMenu As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents nudKolicina As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblNazivArtikla As System.Windows.Forms.Label
    Friend WithEvents txtEAN As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents dgvMenu As System.Windows.Forms.DataGridView
    Friend WithEvents cboGrupaOpcije As System.Windows.Forms.ComboBox
    Friend WithEvents lblGrupeOpcija As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents nudMax As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents nudMin As System.Windows.Forms.NumericUpDown
    Friend WithEvents dgvVrijediOd As System.Windows.Forms.DataGridView
    Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvMenuArtikli As System.Windows.Forms.DataGridView
    Friend WithEvents cboMT As System.Windows.Forms.ComboBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents dtpVrijediOd As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents cbSve As System.Windows.Forms.CheckBox
    Friend WithEvents cKasa As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cIDMenu As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cIDArtikla As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cNazivArtikla As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cMT As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cEAN As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents MT As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Kasa As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents VrijediOd As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents aktivirano As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents btnPrikaz As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnNoviUnos As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnIspis As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents SimpleButton1 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents mt1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents kasa1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents idMenu As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents idArtikla As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents promjena As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents vrijediod1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents aktivirano1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents nazivmenu1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents NazivArtikla As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Kolicina As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents NazivGrupe As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Grupa As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Min As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Max As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents btnKopirajDan As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnKopirajArtikl As DevExpress.XtraEditors.SimpleButton
End Class
