<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmHappyHour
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmHappyHour))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.btnPrikazi = New System.Windows.Forms.Button()
        Me.cboKasa = New System.Windows.Forms.ComboBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.nudID = New System.Windows.Forms.NumericUpDown()
        Me.cboMT = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.lblID = New System.Windows.Forms.Label()
        Me.btnSpremi = New System.Windows.Forms.Button()
        Me.btnNoviUnos = New System.Windows.Forms.Button()
        Me.btnIspis = New System.Windows.Forms.Button()
        Me.btnOdustani = New System.Windows.Forms.Button()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.dgvHHGlave = New System.Windows.Forms.DataGridView()
        Me.ID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Naziv = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Vrsta = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Postotak = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Cijena = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Status = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.chkPon = New System.Windows.Forms.CheckBox()
        Me.gbHH1 = New System.Windows.Forms.GroupBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.dtpDoNed = New System.Windows.Forms.DateTimePicker()
        Me.dtpOdNed = New System.Windows.Forms.DateTimePicker()
        Me.dtpDoSub = New System.Windows.Forms.DateTimePicker()
        Me.dtpOdSub = New System.Windows.Forms.DateTimePicker()
        Me.dtpDoPet = New System.Windows.Forms.DateTimePicker()
        Me.dtpOdPet = New System.Windows.Forms.DateTimePicker()
        Me.dtpDoCet = New System.Windows.Forms.DateTimePicker()
        Me.dtpOdCet = New System.Windows.Forms.DateTimePicker()
        Me.dtpDoSri = New System.Windows.Forms.DateTimePicker()
        Me.dtpOdSri = New System.Windows.Forms.DateTimePicker()
        Me.dtpDoUto = New System.Windows.Forms.DateTimePicker()
        Me.dtpOdUto = New System.Windows.Forms.DateTimePicker()
        Me.dtpDoPon = New System.Windows.Forms.DateTimePicker()
        Me.dtpOdPon = New System.Windows.Forms.DateTimePicker()
        Me.chkNed = New System.Windows.Forms.CheckBox()
        Me.chkSub = New System.Windows.Forms.CheckBox()
        Me.chkPet = New System.Windows.Forms.CheckBox()
        Me.chkCet = New System.Windows.Forms.CheckBox()
        Me.chkSri = New System.Windows.Forms.CheckBox()
        Me.chkUto = New System.Windows.Forms.CheckBox()
        Me.dtpDatumOdPeriod = New System.Windows.Forms.DateTimePicker()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.dtpDatumDoPeriod = New System.Windows.Forms.DateTimePicker()
        Me.rbAktivan = New System.Windows.Forms.RadioButton()
        Me.rbNeaktivan = New System.Windows.Forms.RadioButton()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.chkOstaliArtikli = New System.Windows.Forms.CheckBox()
        Me.lblZadnjaPromjena = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.lblKreirao = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.GroupBox1.SuspendLayout()
        CType(Me.nudID, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        CType(Me.dgvHHGlave, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbHH1.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox1.Controls.Add(Me.btnPrikazi)
        Me.GroupBox1.Controls.Add(Me.cboKasa)
        Me.GroupBox1.Controls.Add(Me.Label12)
        Me.GroupBox1.Controls.Add(Me.nudID)
        Me.GroupBox1.Controls.Add(Me.cboMT)
        Me.GroupBox1.Controls.Add(Me.Label1)
        resources.ApplyResources(Me.GroupBox1, "GroupBox1")
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabStop = False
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
        'Label12
        '
        resources.ApplyResources(Me.Label12, "Label12")
        Me.Label12.ForeColor = System.Drawing.Color.White
        Me.Label12.Name = "Label12"
        '
        'nudID
        '
        resources.ApplyResources(Me.nudID, "nudID")
        Me.nudID.Maximum = New Decimal(New Integer() {-1486618625, 232830643, 0, 0})
        Me.nudID.Name = "nudID"
        Me.nudID.TabStop = False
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
        Me.Label1.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.Label1.Name = "Label1"
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox2.Controls.Add(Me.lblID)
        Me.GroupBox2.Controls.Add(Me.btnSpremi)
        Me.GroupBox2.Controls.Add(Me.btnNoviUnos)
        Me.GroupBox2.Controls.Add(Me.btnIspis)
        Me.GroupBox2.Controls.Add(Me.btnOdustani)
        resources.ApplyResources(Me.GroupBox2, "GroupBox2")
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.TabStop = False
        '
        'lblID
        '
        resources.ApplyResources(Me.lblID, "lblID")
        Me.lblID.ForeColor = System.Drawing.Color.White
        Me.lblID.Name = "lblID"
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
        'GroupBox3
        '
        Me.GroupBox3.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox3.Controls.Add(Me.dgvHHGlave)
        resources.ApplyResources(Me.GroupBox3, "GroupBox3")
        Me.GroupBox3.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.TabStop = False
        '
        'dgvHHGlave
        '
        Me.dgvHHGlave.AllowUserToAddRows = False
        Me.dgvHHGlave.AllowUserToDeleteRows = False
        Me.dgvHHGlave.AllowUserToResizeColumns = False
        Me.dgvHHGlave.AllowUserToResizeRows = False
        Me.dgvHHGlave.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvHHGlave.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvHHGlave.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvHHGlave.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ID, Me.Naziv, Me.Vrsta, Me.Postotak, Me.Cijena, Me.Status})
        Me.dgvHHGlave.Cursor = System.Windows.Forms.Cursors.Hand
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle6.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        DataGridViewCellStyle6.ForeColor = System.Drawing.Color.WhiteSmoke
        DataGridViewCellStyle6.SelectionBackColor = System.Drawing.Color.MidnightBlue
        DataGridViewCellStyle6.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle6.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvHHGlave.DefaultCellStyle = DataGridViewCellStyle6
        resources.ApplyResources(Me.dgvHHGlave, "dgvHHGlave")
        Me.dgvHHGlave.GridColor = System.Drawing.Color.LightSteelBlue
        Me.dgvHHGlave.MultiSelect = False
        Me.dgvHHGlave.Name = "dgvHHGlave"
        Me.dgvHHGlave.ReadOnly = True
        Me.dgvHHGlave.RowHeadersVisible = False
        Me.dgvHHGlave.RowTemplate.DefaultCellStyle.ForeColor = System.Drawing.Color.MidnightBlue
        Me.dgvHHGlave.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvHHGlave.TabStop = False
        '
        'ID
        '
        Me.ID.DataPropertyName = "ID"
        resources.ApplyResources(Me.ID, "ID")
        Me.ID.Name = "ID"
        Me.ID.ReadOnly = True
        Me.ID.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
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
        'Vrsta
        '
        Me.Vrsta.DataPropertyName = "Vrsta"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Vrsta.DefaultCellStyle = DataGridViewCellStyle3
        resources.ApplyResources(Me.Vrsta, "Vrsta")
        Me.Vrsta.Name = "Vrsta"
        Me.Vrsta.ReadOnly = True
        Me.Vrsta.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Postotak
        '
        Me.Postotak.DataPropertyName = "Postotak"
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle4.Format = "N2"
        DataGridViewCellStyle4.NullValue = "0"
        Me.Postotak.DefaultCellStyle = DataGridViewCellStyle4
        resources.ApplyResources(Me.Postotak, "Postotak")
        Me.Postotak.Name = "Postotak"
        Me.Postotak.ReadOnly = True
        Me.Postotak.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Cijena
        '
        Me.Cijena.DataPropertyName = "Cijena"
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Cijena.DefaultCellStyle = DataGridViewCellStyle5
        resources.ApplyResources(Me.Cijena, "Cijena")
        Me.Cijena.Name = "Cijena"
        Me.Cijena.ReadOnly = True
        Me.Cijena.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Status
        '
        Me.Status.DataPropertyName = "Status"
        resources.ApplyResources(Me.Status, "Status")
        Me.Status.Name = "Status"
        Me.Status.ReadOnly = True
        '
        'chkPon
        '
        resources.ApplyResources(Me.chkPon, "chkPon")
        Me.chkPon.BackColor = System.Drawing.Color.Transparent
        Me.chkPon.Cursor = System.Windows.Forms.Cursors.Hand
        Me.chkPon.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.chkPon.Name = "chkPon"
        Me.chkPon.Tag = ""
        Me.chkPon.UseVisualStyleBackColor = False
        '
        'gbHH1
        '
        Me.gbHH1.BackColor = System.Drawing.Color.Transparent
        Me.gbHH1.Controls.Add(Me.Label4)
        Me.gbHH1.Controls.Add(Me.Label5)
        Me.gbHH1.Controls.Add(Me.dtpDoNed)
        Me.gbHH1.Controls.Add(Me.dtpOdNed)
        Me.gbHH1.Controls.Add(Me.dtpDoSub)
        Me.gbHH1.Controls.Add(Me.dtpOdSub)
        Me.gbHH1.Controls.Add(Me.dtpDoPet)
        Me.gbHH1.Controls.Add(Me.dtpOdPet)
        Me.gbHH1.Controls.Add(Me.dtpDoCet)
        Me.gbHH1.Controls.Add(Me.dtpOdCet)
        Me.gbHH1.Controls.Add(Me.dtpDoSri)
        Me.gbHH1.Controls.Add(Me.dtpOdSri)
        Me.gbHH1.Controls.Add(Me.dtpDoUto)
        Me.gbHH1.Controls.Add(Me.dtpOdUto)
        Me.gbHH1.Controls.Add(Me.dtpDoPon)
        Me.gbHH1.Controls.Add(Me.dtpOdPon)
        Me.gbHH1.Controls.Add(Me.chkNed)
        Me.gbHH1.Controls.Add(Me.chkSub)
        Me.gbHH1.Controls.Add(Me.chkPet)
        Me.gbHH1.Controls.Add(Me.chkCet)
        Me.gbHH1.Controls.Add(Me.chkSri)
        Me.gbHH1.Controls.Add(Me.chkUto)
        Me.gbHH1.Controls.Add(Me.chkPon)
        resources.ApplyResources(Me.gbHH1, "gbHH1")
        Me.gbHH1.Name = "gbHH1"
        Me.gbHH1.TabStop = False
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.Label4.Name = "Label4"
        '
        'Label5
        '
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.Label5.Name = "Label5"
        '
        'dtpDoNed
        '
        Me.dtpDoNed.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.dtpDoNed, "dtpDoNed")
        Me.dtpDoNed.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpDoNed.Name = "dtpDoNed"
        Me.dtpDoNed.ShowUpDown = True
        '
        'dtpOdNed
        '
        Me.dtpOdNed.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.dtpOdNed, "dtpOdNed")
        Me.dtpOdNed.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpOdNed.Name = "dtpOdNed"
        Me.dtpOdNed.ShowUpDown = True
        '
        'dtpDoSub
        '
        Me.dtpDoSub.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.dtpDoSub, "dtpDoSub")
        Me.dtpDoSub.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpDoSub.Name = "dtpDoSub"
        Me.dtpDoSub.ShowUpDown = True
        '
        'dtpOdSub
        '
        Me.dtpOdSub.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.dtpOdSub, "dtpOdSub")
        Me.dtpOdSub.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpOdSub.Name = "dtpOdSub"
        Me.dtpOdSub.ShowUpDown = True
        '
        'dtpDoPet
        '
        Me.dtpDoPet.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.dtpDoPet, "dtpDoPet")
        Me.dtpDoPet.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpDoPet.Name = "dtpDoPet"
        Me.dtpDoPet.ShowUpDown = True
        '
        'dtpOdPet
        '
        Me.dtpOdPet.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.dtpOdPet, "dtpOdPet")
        Me.dtpOdPet.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpOdPet.Name = "dtpOdPet"
        Me.dtpOdPet.ShowUpDown = True
        '
        'dtpDoCet
        '
        Me.dtpDoCet.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.dtpDoCet, "dtpDoCet")
        Me.dtpDoCet.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpDoCet.Name = "dtpDoCet"
        Me.dtpDoCet.ShowUpDown = True
        '
        'dtpOdCet
        '
        Me.dtpOdCet.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.dtpOdCet, "dtpOdCet")
        Me.dtpOdCet.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpOdCet.Name = "dtpOdCet"
        Me.dtpOdCet.ShowUpDown = True
        '
        'dtpDoSri
        '
        Me.dtpDoSri.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.dtpDoSri, "dtpDoSri")
        Me.dtpDoSri.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpDoSri.Name = "dtpDoSri"
        Me.dtpDoSri.ShowUpDown = True
        '
        'dtpOdSri
        '
        Me.dtpOdSri.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.dtpOdSri, "dtpOdSri")
        Me.dtpOdSri.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpOdSri.Name = "dtpOdSri"
        Me.dtpOdSri.ShowUpDown = True
        '
        'dtpDoUto
        '
        Me.dtpDoUto.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.dtpDoUto, "dtpDoUto")
        Me.dtpDoUto.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpDoUto.Name = "dtpDoUto"
        Me.dtpDoUto.ShowUpDown = True
        '
        'dtpOdUto
        '
        Me.dtpOdUto.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.dtpOdUto, "dtpOdUto")
        Me.dtpOdUto.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpOdUto.Name = "dtpOdUto"
        Me.dtpOdUto.ShowUpDown = True
        '
        'dtpDoPon
        '
        Me.dtpDoPon.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.dtpDoPon, "dtpDoPon")
        Me.dtpDoPon.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpDoPon.Name = "dtpDoPon"
        Me.dtpDoPon.ShowUpDown = True
        '
        'dtpOdPon
        '
        Me.dtpOdPon.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.dtpOdPon, "dtpOdPon")
        Me.dtpOdPon.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpOdPon.Name = "dtpOdPon"
        Me.dtpOdPon.ShowUpDown = True
        '
        'chkNed
        '
        resources.ApplyResources(Me.chkNed, "chkNed")
        Me.chkNed.BackColor = System.Drawing.Color.Transparent
        Me.chkNed.Cursor = System.Windows.Forms.Cursors.Hand
        Me.chkNed.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.chkNed.Name = "chkNed"
        Me.chkNed.Tag = ""
        Me.chkNed.UseVisualStyleBackColor = False
        '
        'chkSub
        '
        resources.ApplyResources(Me.chkSub, "chkSub")
        Me.chkSub.BackColor = System.Drawing.Color.Transparent
        Me.chkSub.Cursor = System.Windows.Forms.Cursors.Hand
        Me.chkSub.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.chkSub.Name = "chkSub"
        Me.chkSub.Tag = ""
        Me.chkSub.UseVisualStyleBackColor = False
        '
        'chkPet
        '
        resources.ApplyResources(Me.chkPet, "chkPet")
        Me.chkPet.BackColor = System.Drawing.Color.Transparent
        Me.chkPet.Cursor = System.Windows.Forms.Cursors.Hand
        Me.chkPet.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.chkPet.Name = "chkPet"
        Me.chkPet.Tag = ""
        Me.chkPet.UseVisualStyleBackColor = False
        '
        'chkCet
        '
        resources.ApplyResources(Me.chkCet, "chkCet")
        Me.chkCet.BackColor = System.Drawing.Color.Transparent
        Me.chkCet.Cursor = System.Windows.Forms.Cursors.Hand
        Me.chkCet.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.chkCet.Name = "chkCet"
        Me.chkCet.Tag = ""
        Me.chkCet.UseVisualStyleBackColor = False
        '
        'chkSri
        '
        resources.ApplyResources(Me.chkSri, "chkSri")
        Me.chkSri.BackColor = System.Drawing.Color.Transparent
        Me.chkSri.Cursor = System.Windows.Forms.Cursors.Hand
        Me.chkSri.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.chkSri.Name = "chkSri"
        Me.chkSri.Tag = ""
        Me.chkSri.UseVisualStyleBackColor = False
        '
        'chkUto
        '
        resources.ApplyResources(Me.chkUto, "chkUto")
        Me.chkUto.BackColor = System.Drawing.Color.Transparent
        Me.chkUto.Cursor = System.Windows.Forms.Cursors.Hand
        Me.chkUto.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.chkUto.Name = "chkUto"
        Me.chkUto.Tag = ""
        Me.chkUto.UseVisualStyleBackColor = False
        '
        'dtpDatumOdPeriod
        '
        Me.dtpDatumOdPeriod.Cursor = System.Windows.Forms.Cursors.Hand
        Me.dtpDatumOdPeriod.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        resources.ApplyResources(Me.dtpDatumOdPeriod, "dtpDatumOdPeriod")
        Me.dtpDatumOdPeriod.Name = "dtpDatumOdPeriod"
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.Label3.Name = "Label3"
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.Label2.Name = "Label2"
        '
        'dtpDatumDoPeriod
        '
        Me.dtpDatumDoPeriod.Cursor = System.Windows.Forms.Cursors.Hand
        Me.dtpDatumDoPeriod.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        resources.ApplyResources(Me.dtpDatumDoPeriod, "dtpDatumDoPeriod")
        Me.dtpDatumDoPeriod.Name = "dtpDatumDoPeriod"
        '
        'rbAktivan
        '
        resources.ApplyResources(Me.rbAktivan, "rbAktivan")
        Me.rbAktivan.BackColor = System.Drawing.Color.Transparent
        Me.rbAktivan.Cursor = System.Windows.Forms.Cursors.Hand
        Me.rbAktivan.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.rbAktivan.Name = "rbAktivan"
        Me.rbAktivan.UseVisualStyleBackColor = False
        '
        'rbNeaktivan
        '
        resources.ApplyResources(Me.rbNeaktivan, "rbNeaktivan")
        Me.rbNeaktivan.BackColor = System.Drawing.Color.Transparent
        Me.rbNeaktivan.Checked = True
        Me.rbNeaktivan.Cursor = System.Windows.Forms.Cursors.Hand
        Me.rbNeaktivan.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.rbNeaktivan.Name = "rbNeaktivan"
        Me.rbNeaktivan.TabStop = True
        Me.rbNeaktivan.UseVisualStyleBackColor = False
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.rbAktivan)
        Me.GroupBox4.Controls.Add(Me.rbNeaktivan)
        resources.ApplyResources(Me.GroupBox4, "GroupBox4")
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.TabStop = False
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.chkOstaliArtikli)
        resources.ApplyResources(Me.GroupBox6, "GroupBox6")
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.TabStop = False
        '
        'chkOstaliArtikli
        '
        resources.ApplyResources(Me.chkOstaliArtikli, "chkOstaliArtikli")
        Me.chkOstaliArtikli.Checked = True
        Me.chkOstaliArtikli.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkOstaliArtikli.ForeColor = System.Drawing.Color.White
        Me.chkOstaliArtikli.Name = "chkOstaliArtikli"
        Me.chkOstaliArtikli.UseVisualStyleBackColor = True
        '
        'lblZadnjaPromjena
        '
        resources.ApplyResources(Me.lblZadnjaPromjena, "lblZadnjaPromjena")
        Me.lblZadnjaPromjena.ForeColor = System.Drawing.Color.White
        Me.lblZadnjaPromjena.Name = "lblZadnjaPromjena"
        '
        'Label9
        '
        resources.ApplyResources(Me.Label9, "Label9")
        Me.Label9.ForeColor = System.Drawing.Color.White
        Me.Label9.Name = "Label9"
        '
        'lblKreirao
        '
        resources.ApplyResources(Me.lblKreirao, "lblKreirao")
        Me.lblKreirao.ForeColor = System.Drawing.Color.White
        Me.lblKreirao.Name = "lblKreirao"
        '
        'Label8
        '
        resources.ApplyResources(Me.Label8, "Label8")
        Me.Label8.ForeColor = System.Drawing.Color.White
        Me.Label8.Name = "Label8"
        '
        'frmHappyHour
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightSlateGray
        Me.Controls.Add(Me.lblZadnjaPromjena)
        Me.Controls.Add(Me.GroupBox6)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.lblKreirao)
        Me.Controls.Add(Me.dtpDatumDoPeriod)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.dtpDatumOdPeriod)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.gbHH1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.Name = "frmHappyHour"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.nudID, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        CType(Me.dgvHHGlave, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbHH1.ResumeLayout(False)
        Me.gbHH1.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents cboMT As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnOdustani As System.Windows.Forms.Button
    Friend WithEvents btnIspis As System.Windows.Forms.Button
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents chkPon As System.Windows.Forms.CheckBox
    Friend WithEvents gbHH1 As System.Windows.Forms.GroupBox
    Friend WithEvents dtpDatumOdPeriod As System.Windows.Forms.DateTimePicker
    Friend WithEvents chkNed As System.Windows.Forms.CheckBox
    Friend WithEvents chkSub As System.Windows.Forms.CheckBox
    Friend WithEvents chkPet As System.Windows.Forms.CheckBox
    Friend WithEvents chkCet As System.Windows.Forms.CheckBox
    Friend WithEvents chkSri As System.Windows.Forms.CheckBox
    Friend WithEvents chkUto As System.Windows.Forms.CheckBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents dtpDatumDoPeriod As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpOdPon As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpDoNed As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpOdNed As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpDoSub As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpOdSub As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpDoPet As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpOdPet As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpDoCet As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpOdCet As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpDoSri As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpOdSri As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpDoUto As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpOdUto As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpDoPon As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents nudID As System.Windows.Forms.NumericUpDown
    Friend WithEvents rbAktivan As System.Windows.Forms.RadioButton
    Friend WithEvents rbNeaktivan As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cboKasa As System.Windows.Forms.ComboBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents btnNoviUnos As System.Windows.Forms.Button
    Friend WithEvents dgvHHGlave As System.Windows.Forms.DataGridView
    Friend WithEvents btnPrikazi As System.Windows.Forms.Button
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents chkOstaliArtikli As System.Windows.Forms.CheckBox
    Friend WithEvents lblZadnjaPromjena As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents lblKreirao As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents btnSpremi As System.Windows.Forms.Button
    Friend WithEvents lblID As System.Windows.Forms.Label
    Friend WithEvents ID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Naziv As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Vrsta As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Postotak As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Cijena As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Status As System.Windows.Forms.DataGridViewCheckBoxColumn
End Class
