<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmKopiranjeCjenikaUgo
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmKopiranjeCjenikaUgo))
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle16 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.rbCjenikAktivni = New System.Windows.Forms.RadioButton()
        Me.rbCjenikPriprema = New System.Windows.Forms.RadioButton()
        Me.chkZamjenaCjenika = New System.Windows.Forms.CheckBox()
        Me.chkOznaciSve = New System.Windows.Forms.CheckBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.dgvCjenik = New System.Windows.Forms.DataGridView()
        Me.Odabir = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.Naziv = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DatumOd = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.MPC1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.MPC2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.MPC3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.MPC4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.MPC5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.NC = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Rabat = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.MT = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Kasa = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.IDArtikla = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.UserKreiranja = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DatumKreiranja = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.UserAktiviranja = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DatumAktiviranja = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.OtvorenaCijena = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.CjenikBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.RenveRiaDataSet = New SmartOffice.RenveRiaDataSet()
        Me.cboMTSa = New System.Windows.Forms.ComboBox()
        Me.cboKasaSa = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.chkOznaciSveBrivovik = New System.Windows.Forms.CheckBox()
        Me.rbKopirajUCjenik = New System.Windows.Forms.RadioButton()
        Me.rbKopirajUCjenikPriprema = New System.Windows.Forms.RadioButton()
        Me.lblProgArtikli = New System.Windows.Forms.Label()
        Me.lblPricekajte = New System.Windows.Forms.Label()
        Me.prog = New System.Windows.Forms.ProgressBar()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.dgvBrivovik = New System.Windows.Forms.DataGridView()
        Me.OdabirKasa = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.MTKasa = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.NazivBrivovik = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.POSPrinterID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.BrBrivovik = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.BrivovikBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.cboMTNa = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.btnOdustani = New System.Windows.Forms.Button()
        Me.btnKopiraj = New System.Windows.Forms.Button()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        CType(Me.dgvCjenik, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CjenikBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RenveRiaDataSet, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        CType(Me.dgvBrivovik, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BrivovikBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox1.Controls.Add(Me.rbCjenikAktivni)
        Me.GroupBox1.Controls.Add(Me.rbCjenikPriprema)
        Me.GroupBox1.Controls.Add(Me.chkZamjenaCjenika)
        Me.GroupBox1.Controls.Add(Me.chkOznaciSve)
        Me.GroupBox1.Controls.Add(Me.GroupBox3)
        Me.GroupBox1.Controls.Add(Me.cboMTSa)
        Me.GroupBox1.Controls.Add(Me.cboKasaSa)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label1)
        resources.ApplyResources(Me.GroupBox1, "GroupBox1")
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabStop = False
        '
        'rbCjenikAktivni
        '
        resources.ApplyResources(Me.rbCjenikAktivni, "rbCjenikAktivni")
        Me.rbCjenikAktivni.Cursor = System.Windows.Forms.Cursors.Hand
        Me.rbCjenikAktivni.ForeColor = System.Drawing.Color.White
        Me.rbCjenikAktivni.Name = "rbCjenikAktivni"
        Me.rbCjenikAktivni.TabStop = True
        Me.rbCjenikAktivni.UseVisualStyleBackColor = True
        '
        'rbCjenikPriprema
        '
        resources.ApplyResources(Me.rbCjenikPriprema, "rbCjenikPriprema")
        Me.rbCjenikPriprema.Checked = True
        Me.rbCjenikPriprema.Cursor = System.Windows.Forms.Cursors.Hand
        Me.rbCjenikPriprema.ForeColor = System.Drawing.Color.White
        Me.rbCjenikPriprema.Name = "rbCjenikPriprema"
        Me.rbCjenikPriprema.TabStop = True
        Me.rbCjenikPriprema.UseVisualStyleBackColor = True
        '
        'chkZamjenaCjenika
        '
        resources.ApplyResources(Me.chkZamjenaCjenika, "chkZamjenaCjenika")
        Me.chkZamjenaCjenika.Cursor = System.Windows.Forms.Cursors.Hand
        Me.chkZamjenaCjenika.ForeColor = System.Drawing.Color.White
        Me.chkZamjenaCjenika.Name = "chkZamjenaCjenika"
        Me.chkZamjenaCjenika.TabStop = False
        Me.chkZamjenaCjenika.UseVisualStyleBackColor = True
        '
        'chkOznaciSve
        '
        resources.ApplyResources(Me.chkOznaciSve, "chkOznaciSve")
        Me.chkOznaciSve.Cursor = System.Windows.Forms.Cursors.Hand
        Me.chkOznaciSve.ForeColor = System.Drawing.Color.White
        Me.chkOznaciSve.Name = "chkOznaciSve"
        Me.chkOznaciSve.TabStop = False
        Me.chkOznaciSve.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox3.Controls.Add(Me.dgvCjenik)
        resources.ApplyResources(Me.GroupBox3, "GroupBox3")
        Me.GroupBox3.ForeColor = System.Drawing.Color.White
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.TabStop = False
        '
        'dgvCjenik
        '
        Me.dgvCjenik.AllowUserToAddRows = False
        Me.dgvCjenik.AllowUserToDeleteRows = False
        Me.dgvCjenik.AllowUserToResizeColumns = False
        Me.dgvCjenik.AllowUserToResizeRows = False
        Me.dgvCjenik.AutoGenerateColumns = False
        Me.dgvCjenik.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle8.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        DataGridViewCellStyle8.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle8.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle8.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle8.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvCjenik.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle8
        Me.dgvCjenik.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvCjenik.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Odabir, Me.Naziv, Me.DatumOd, Me.MPC1, Me.MPC2, Me.MPC3, Me.MPC4, Me.MPC5, Me.NC, Me.Rabat, Me.MT, Me.Kasa, Me.IDArtikla, Me.UserKreiranja, Me.DatumKreiranja, Me.UserAktiviranja, Me.DatumAktiviranja, Me.OtvorenaCijena})
        Me.dgvCjenik.Cursor = System.Windows.Forms.Cursors.Hand
        Me.dgvCjenik.DataSource = Me.CjenikBindingSource
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.Color.MidnightBlue
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvCjenik.DefaultCellStyle = DataGridViewCellStyle1
        resources.ApplyResources(Me.dgvCjenik, "dgvCjenik")
        Me.dgvCjenik.GridColor = System.Drawing.Color.LightSteelBlue
        Me.dgvCjenik.MultiSelect = False
        Me.dgvCjenik.Name = "dgvCjenik"
        Me.dgvCjenik.ReadOnly = True
        Me.dgvCjenik.RowHeadersVisible = False
        DataGridViewCellStyle9.ForeColor = System.Drawing.Color.MidnightBlue
        Me.dgvCjenik.RowsDefaultCellStyle = DataGridViewCellStyle9
        Me.dgvCjenik.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.dgvCjenik.TabStop = False
        '
        'Odabir
        '
        resources.ApplyResources(Me.Odabir, "Odabir")
        Me.Odabir.Name = "Odabir"
        Me.Odabir.ReadOnly = True
        '
        'Naziv
        '
        Me.Naziv.DataPropertyName = "Naziv"
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.Naziv.DefaultCellStyle = DataGridViewCellStyle2
        resources.ApplyResources(Me.Naziv, "Naziv")
        Me.Naziv.Name = "Naziv"
        Me.Naziv.ReadOnly = True
        Me.Naziv.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'DatumOd
        '
        Me.DatumOd.DataPropertyName = "DatumOd"
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle4.Format = "d"
        DataGridViewCellStyle4.NullValue = Nothing
        Me.DatumOd.DefaultCellStyle = DataGridViewCellStyle4
        resources.ApplyResources(Me.DatumOd, "DatumOd")
        Me.DatumOd.Name = "DatumOd"
        Me.DatumOd.ReadOnly = True
        '
        'MPC1
        '
        Me.MPC1.DataPropertyName = "MPC1"
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle5.Format = "N2"
        DataGridViewCellStyle5.NullValue = "0"
        Me.MPC1.DefaultCellStyle = DataGridViewCellStyle5
        resources.ApplyResources(Me.MPC1, "MPC1")
        Me.MPC1.Name = "MPC1"
        Me.MPC1.ReadOnly = True
        Me.MPC1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'MPC2
        '
        Me.MPC2.DataPropertyName = "MPC2"
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle6.Format = "N2"
        DataGridViewCellStyle6.NullValue = "0"
        Me.MPC2.DefaultCellStyle = DataGridViewCellStyle6
        resources.ApplyResources(Me.MPC2, "MPC2")
        Me.MPC2.Name = "MPC2"
        Me.MPC2.ReadOnly = True
        '
        'MPC3
        '
        Me.MPC3.DataPropertyName = "MPC3"
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle7.Format = "N2"
        DataGridViewCellStyle7.NullValue = "0"
        Me.MPC3.DefaultCellStyle = DataGridViewCellStyle7
        resources.ApplyResources(Me.MPC3, "MPC3")
        Me.MPC3.Name = "MPC3"
        Me.MPC3.ReadOnly = True
        '
        'MPC4
        '
        Me.MPC4.DataPropertyName = "MPC4"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle3.Format = "N2"
        DataGridViewCellStyle3.NullValue = "0"
        Me.MPC4.DefaultCellStyle = DataGridViewCellStyle3
        resources.ApplyResources(Me.MPC4, "MPC4")
        Me.MPC4.Name = "MPC4"
        Me.MPC4.ReadOnly = True
        '
        'MPC5
        '
        Me.MPC5.DataPropertyName = "MPC5"
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle10.Format = "N2"
        DataGridViewCellStyle10.NullValue = "0"
        Me.MPC5.DefaultCellStyle = DataGridViewCellStyle10
        resources.ApplyResources(Me.MPC5, "MPC5")
        Me.MPC5.Name = "MPC5"
        Me.MPC5.ReadOnly = True
        '
        'NC
        '
        Me.NC.DataPropertyName = "NC"
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle12.Format = "N2"
        DataGridViewCellStyle12.NullValue = "0"
        Me.NC.DefaultCellStyle = DataGridViewCellStyle12
        resources.ApplyResources(Me.NC, "NC")
        Me.NC.Name = "NC"
        Me.NC.ReadOnly = True
        '
        'Rabat
        '
        Me.Rabat.DataPropertyName = "Rabat"
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle13.Format = "N2"
        DataGridViewCellStyle13.NullValue = "0"
        Me.Rabat.DefaultCellStyle = DataGridViewCellStyle13
        resources.ApplyResources(Me.Rabat, "Rabat")
        Me.Rabat.Name = "Rabat"
        Me.Rabat.ReadOnly = True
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
        'IDArtikla
        '
        Me.IDArtikla.DataPropertyName = "IDArtikla"
        resources.ApplyResources(Me.IDArtikla, "IDArtikla")
        Me.IDArtikla.Name = "IDArtikla"
        Me.IDArtikla.ReadOnly = True
        '
        'UserKreiranja
        '
        Me.UserKreiranja.DataPropertyName = "UserKreiranja"
        resources.ApplyResources(Me.UserKreiranja, "UserKreiranja")
        Me.UserKreiranja.Name = "UserKreiranja"
        Me.UserKreiranja.ReadOnly = True
        '
        'DatumKreiranja
        '
        Me.DatumKreiranja.DataPropertyName = "DatumKreiranja"
        resources.ApplyResources(Me.DatumKreiranja, "DatumKreiranja")
        Me.DatumKreiranja.Name = "DatumKreiranja"
        Me.DatumKreiranja.ReadOnly = True
        '
        'UserAktiviranja
        '
        Me.UserAktiviranja.DataPropertyName = "UserAktiviranja"
        resources.ApplyResources(Me.UserAktiviranja, "UserAktiviranja")
        Me.UserAktiviranja.Name = "UserAktiviranja"
        Me.UserAktiviranja.ReadOnly = True
        '
        'DatumAktiviranja
        '
        Me.DatumAktiviranja.DataPropertyName = "DatumAktiviranja"
        resources.ApplyResources(Me.DatumAktiviranja, "DatumAktiviranja")
        Me.DatumAktiviranja.Name = "DatumAktiviranja"
        Me.DatumAktiviranja.ReadOnly = True
        '
        'OtvorenaCijena
        '
        Me.OtvorenaCijena.DataPropertyName = "OtvorenaCijena"
        resources.ApplyResources(Me.OtvorenaCijena, "OtvorenaCijena")
        Me.OtvorenaCijena.Name = "OtvorenaCijena"
        Me.OtvorenaCijena.ReadOnly = True
        '
        'CjenikBindingSource
        '
        Me.CjenikBindingSource.DataMember = "Cjenik"
        Me.CjenikBindingSource.DataSource = Me.RenveRiaDataSet
        '
        'RenveRiaDataSet
        '
        Me.RenveRiaDataSet.DataSetName = "RenveRiaDataSet"
        Me.RenveRiaDataSet.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'cboMTSa
        '
        Me.cboMTSa.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cboMTSa.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboMTSa.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cboMTSa.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cboMTSa, "cboMTSa")
        Me.cboMTSa.FormattingEnabled = True
        Me.cboMTSa.Name = "cboMTSa"
        '
        'cboKasaSa
        '
        Me.cboKasaSa.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cboKasaSa.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboKasaSa.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cboKasaSa.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cboKasaSa, "cboKasaSa")
        Me.cboKasaSa.FormattingEnabled = True
        Me.cboKasaSa.Name = "cboKasaSa"
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.ForeColor = System.Drawing.Color.White
        Me.Label2.Name = "Label2"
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
        Me.GroupBox2.Controls.Add(Me.chkOznaciSveBrivovik)
        Me.GroupBox2.Controls.Add(Me.rbKopirajUCjenik)
        Me.GroupBox2.Controls.Add(Me.rbKopirajUCjenikPriprema)
        Me.GroupBox2.Controls.Add(Me.lblProgArtikli)
        Me.GroupBox2.Controls.Add(Me.lblPricekajte)
        Me.GroupBox2.Controls.Add(Me.prog)
        Me.GroupBox2.Controls.Add(Me.GroupBox4)
        Me.GroupBox2.Controls.Add(Me.cboMTNa)
        Me.GroupBox2.Controls.Add(Me.Label4)
        resources.ApplyResources(Me.GroupBox2, "GroupBox2")
        Me.GroupBox2.ForeColor = System.Drawing.Color.LightSteelBlue
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.TabStop = False
        '
        'chkOznaciSveBrivovik
        '
        resources.ApplyResources(Me.chkOznaciSveBrivovik, "chkOznaciSveBrivovik")
        Me.chkOznaciSveBrivovik.Cursor = System.Windows.Forms.Cursors.Hand
        Me.chkOznaciSveBrivovik.ForeColor = System.Drawing.Color.White
        Me.chkOznaciSveBrivovik.Name = "chkOznaciSveBrivovik"
        Me.chkOznaciSveBrivovik.TabStop = False
        Me.chkOznaciSveBrivovik.UseVisualStyleBackColor = True
        '
        'rbKopirajUCjenik
        '
        resources.ApplyResources(Me.rbKopirajUCjenik, "rbKopirajUCjenik")
        Me.rbKopirajUCjenik.Cursor = System.Windows.Forms.Cursors.Hand
        Me.rbKopirajUCjenik.ForeColor = System.Drawing.Color.White
        Me.rbKopirajUCjenik.Name = "rbKopirajUCjenik"
        Me.rbKopirajUCjenik.UseVisualStyleBackColor = True
        '
        'rbKopirajUCjenikPriprema
        '
        resources.ApplyResources(Me.rbKopirajUCjenikPriprema, "rbKopirajUCjenikPriprema")
        Me.rbKopirajUCjenikPriprema.Checked = True
        Me.rbKopirajUCjenikPriprema.Cursor = System.Windows.Forms.Cursors.Hand
        Me.rbKopirajUCjenikPriprema.ForeColor = System.Drawing.Color.White
        Me.rbKopirajUCjenikPriprema.Name = "rbKopirajUCjenikPriprema"
        Me.rbKopirajUCjenikPriprema.TabStop = True
        Me.rbKopirajUCjenikPriprema.UseVisualStyleBackColor = True
        '
        'lblProgArtikli
        '
        resources.ApplyResources(Me.lblProgArtikli, "lblProgArtikli")
        Me.lblProgArtikli.ForeColor = System.Drawing.Color.White
        Me.lblProgArtikli.Name = "lblProgArtikli"
        '
        'lblPricekajte
        '
        resources.ApplyResources(Me.lblPricekajte, "lblPricekajte")
        Me.lblPricekajte.ForeColor = System.Drawing.Color.White
        Me.lblPricekajte.Name = "lblPricekajte"
        '
        'prog
        '
        resources.ApplyResources(Me.prog, "prog")
        Me.prog.Name = "prog"
        '
        'GroupBox4
        '
        Me.GroupBox4.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox4.Controls.Add(Me.dgvBrivovik)
        Me.GroupBox4.ForeColor = System.Drawing.Color.White
        resources.ApplyResources(Me.GroupBox4, "GroupBox4")
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.TabStop = False
        '
        'dgvBrivovik
        '
        Me.dgvBrivovik.AllowUserToAddRows = False
        Me.dgvBrivovik.AllowUserToDeleteRows = False
        Me.dgvBrivovik.AllowUserToResizeColumns = False
        Me.dgvBrivovik.AllowUserToResizeRows = False
        Me.dgvBrivovik.AutoGenerateColumns = False
        Me.dgvBrivovik.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle11.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        DataGridViewCellStyle11.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle11.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle11.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle11.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvBrivovik.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle11
        Me.dgvBrivovik.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvBrivovik.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.OdabirKasa, Me.MTKasa, Me.NazivBrivovik, Me.POSPrinterID, Me.BrBrivovik})
        Me.dgvBrivovik.Cursor = System.Windows.Forms.Cursors.Hand
        Me.dgvBrivovik.DataSource = Me.BrivovikBindingSource
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle14.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        DataGridViewCellStyle14.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle14.SelectionBackColor = System.Drawing.Color.MidnightBlue
        DataGridViewCellStyle14.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle14.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvBrivovik.DefaultCellStyle = DataGridViewCellStyle14
        resources.ApplyResources(Me.dgvBrivovik, "dgvBrivovik")
        Me.dgvBrivovik.GridColor = System.Drawing.Color.LightSteelBlue
        Me.dgvBrivovik.Name = "dgvBrivovik"
        Me.dgvBrivovik.ReadOnly = True
        Me.dgvBrivovik.RowHeadersVisible = False
        DataGridViewCellStyle15.ForeColor = System.Drawing.Color.MidnightBlue
        Me.dgvBrivovik.RowsDefaultCellStyle = DataGridViewCellStyle15
        Me.dgvBrivovik.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvBrivovik.TabStop = False
        '
        'OdabirKasa
        '
        resources.ApplyResources(Me.OdabirKasa, "OdabirKasa")
        Me.OdabirKasa.Name = "OdabirKasa"
        Me.OdabirKasa.ReadOnly = True
        '
        'MTKasa
        '
        Me.MTKasa.DataPropertyName = "MT"
        resources.ApplyResources(Me.MTKasa, "MTKasa")
        Me.MTKasa.Name = "MTKasa"
        Me.MTKasa.ReadOnly = True
        Me.MTKasa.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'NazivBrivovik
        '
        Me.NazivBrivovik.DataPropertyName = "NazivBrivovik"
        DataGridViewCellStyle16.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.NazivBrivovik.DefaultCellStyle = DataGridViewCellStyle16
        resources.ApplyResources(Me.NazivBrivovik, "NazivBrivovik")
        Me.NazivBrivovik.Name = "NazivBrivovik"
        Me.NazivBrivovik.ReadOnly = True
        Me.NazivBrivovik.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'POSPrinterID
        '
        Me.POSPrinterID.DataPropertyName = "POSPrinterID"
        resources.ApplyResources(Me.POSPrinterID, "POSPrinterID")
        Me.POSPrinterID.Name = "POSPrinterID"
        Me.POSPrinterID.ReadOnly = True
        Me.POSPrinterID.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'BrBrivovik
        '
        Me.BrBrivovik.DataPropertyName = "BrBrivovik"
        resources.ApplyResources(Me.BrBrivovik, "BrBrivovik")
        Me.BrBrivovik.Name = "BrBrivovik"
        Me.BrBrivovik.ReadOnly = True
        Me.BrBrivovik.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'BrivovikBindingSource
        '
        Me.BrivovikBindingSource.DataMember = "Brivovik"
        Me.BrivovikBindingSource.DataSource = Me.RenveRiaDataSet
        '
        'cboMTNa
        '
        Me.cboMTNa.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cboMTNa.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboMTNa.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cboMTNa.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cboMTNa, "cboMTNa")
        Me.cboMTNa.FormattingEnabled = True
        Me.cboMTNa.Name = "cboMTNa"
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.ForeColor = System.Drawing.Color.White
        Me.Label4.Name = "Label4"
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
        'btnKopiraj
        '
        Me.btnKopiraj.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnKopiraj.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnKopiraj.ForeColor = System.Drawing.Color.MidnightBlue
        Me.btnKopiraj.Image = My.Resources.Resources.arrow_right_blue
        resources.ApplyResources(Me.btnKopiraj, "btnKopiraj")
        Me.btnKopiraj.Name = "btnKopiraj"
        Me.btnKopiraj.TabStop = False
        Me.btnKopiraj.UseVisualStyleBackColor = True
        '
        'frmKopiranjeCjenikaUgo
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightSlateGray
        Me.Controls.Add(Me.btnOdustani)
        Me.Controls.Add(Me.btnKopiraj)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.Name = "frmKopiranjeCjenikaUgo"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        CType(Me.dgvCjenik, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CjenikBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RenveRiaDataSet, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        CType(Me.dgvBrivovik, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BrivovikBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents cboMTSa As System.Windows.Forms.ComboBox
    Friend WithEvents cboKasaSa As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cboMTNa As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents btnKopiraj As System.Windows.Forms.Button
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents btnOdustani As System.Windows.Forms.Button
    Friend WithEvents RenveRiaDataSet As SmartOffice.RenveRiaDataSet
    Friend WithEvents CjenikBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents dgvCjenik As System.Windows.Forms.DataGridView
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents dgvBrivovik As System.Windows.Forms.DataGridView
    Friend WithEvents BrivovikBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents lblProgArtikli As System.Windows.Forms.Label
    Friend WithEvents lblPricekajte As System.Windows.Forms.Label
    Friend WithEvents prog As System.Windows.Forms.ProgressBar
    Friend WithEvents chkOznaciSve As System.Windows.Forms.CheckBox
    Friend WithEvents BrojBrivovik As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents chkZamjenaCjenika As System.Windows.Forms.CheckBox
    Friend WithEvents rbCjenikAktivni As System.Windows.Forms.RadioButton
    Friend WithEvents rbCjenikPriprema As System.Windows.Forms.RadioButton
    Friend WithEvents rbKopirajUCjenik As System.Windows.Forms.RadioButton
    Friend WithEvents rbKopirajUCjenikPriprema As System.Windows.Forms.RadioButton
    Friend WithEvents chkOznaciSveBrivovik As System.Windows.Forms.CheckBox
    Friend WithEvents OdabirKasa As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents MTKasa As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents NazivBrivovik As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents POSPrinterID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents BrBrivovik As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Odabir As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents Naziv As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DatumOd As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents MPC1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents MPC2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents MPC3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents MPC4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents MPC5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents NC As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Rabat As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents MT As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Kasa As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents IDArtikla As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents UserKreiranja As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DatumKreiranja As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents UserAktiviranja As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DatumAktiviranja As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents OtvorenaCijena As System.Windows.Forms.DataGridViewCheckBoxColumn
End Class
