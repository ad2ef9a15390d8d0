Imports SmartOffice
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmInventuraRazlike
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
        Me.components = New System.ComponentModel.Container
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmInventuraRazlike))
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.lblStatusDok = New System.Windows.Forms.Label
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.cboPriprema = New System.Windows.Forms.ComboBox
        Me.txtNapomena = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.dtpDatum = New System.Windows.Forms.DateTimePicker
        Me.Label4 = New System.Windows.Forms.Label
        Me.nudGodina = New System.Windows.Forms.NumericUpDown
        Me.Label3 = New System.Windows.Forms.Label
        Me.nudBroj = New System.Windows.Forms.NumericUpDown
        Me.Label2 = New System.Windows.Forms.Label
        Me.cboMT = New System.Windows.Forms.ComboBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.btnPrikazi = New System.Windows.Forms.Button
        Me.btnIspis = New System.Windows.Forms.Button
        Me.btnOdustani = New System.Windows.Forms.Button
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.dgvRazlikeINV = New System.Windows.Forms.DataGridView
        Me.BrStavkeDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.EANDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.NazivDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.IDArtiklaDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.KolicinaPrijeDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.KolicinaPoslijeDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.PDVStopaDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.PDVIznosDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.AmbalazaDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.MPCDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.IznosDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.InventuraBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.RenveRiaDataSet = New RenveRiaDataSet
        Me.GroupControl1 = New DevExpress.XtraEditors.GroupControl
        Me.rb_viskovi = New System.Windows.Forms.RadioButton
        Me.rb_manjkovi = New System.Windows.Forms.RadioButton
        Me.rb_sve = New System.Windows.Forms.RadioButton
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.nudGodina, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudBroj, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        CType(Me.dgvRazlikeINV, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.InventuraBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RenveRiaDataSet, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl1.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox1.Controls.Add(Me.lblStatusDok)
        Me.GroupBox1.Controls.Add(Me.GroupBox2)
        Me.GroupBox1.Controls.Add(Me.txtNapomena)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.dtpDatum)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.nudGodina)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.nudBroj)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.cboMT)
        Me.GroupBox1.Controls.Add(Me.Label1)
        resources.ApplyResources(Me.GroupBox1, "GroupBox1")
        Me.GroupBox1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabStop = False
        '
        'lblStatusDok
        '
        Me.lblStatusDok.BackColor = System.Drawing.Color.LightSteelBlue
        resources.ApplyResources(Me.lblStatusDok, "lblStatusDok")
        Me.lblStatusDok.ForeColor = System.Drawing.Color.MidnightBlue
        Me.lblStatusDok.Name = "lblStatusDok"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.cboPriprema)
        Me.GroupBox2.ForeColor = System.Drawing.SystemColors.ControlText
        resources.ApplyResources(Me.GroupBox2, "GroupBox2")
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.TabStop = False
        '
        'cboPriprema
        '
        Me.cboPriprema.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cboPriprema.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboPriprema.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cboPriprema.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cboPriprema, "cboPriprema")
        Me.cboPriprema.FormattingEnabled = True
        Me.cboPriprema.Name = "cboPriprema"
        '
        'txtNapomena
        '
        resources.ApplyResources(Me.txtNapomena, "txtNapomena")
        Me.txtNapomena.Name = "txtNapomena"
        '
        'Label7
        '
        resources.ApplyResources(Me.Label7, "Label7")
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Name = "Label7"
        '
        'dtpDatum
        '
        Me.dtpDatum.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.dtpDatum, "dtpDatum")
        Me.dtpDatum.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpDatum.Name = "dtpDatum"
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Name = "Label4"
        '
        'nudGodina
        '
        Me.nudGodina.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.nudGodina, "nudGodina")
        Me.nudGodina.Maximum = New Decimal(New Integer() {9999, 0, 0, 0})
        Me.nudGodina.Minimum = New Decimal(New Integer() {2007, 0, 0, 0})
        Me.nudGodina.Name = "nudGodina"
        Me.nudGodina.Value = New Decimal(New Integer() {2007, 0, 0, 0})
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Name = "Label3"
        '
        'nudBroj
        '
        Me.nudBroj.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.nudBroj, "nudBroj")
        Me.nudBroj.Maximum = New Decimal(New Integer() {1410065407, 2, 0, 0})
        Me.nudBroj.Name = "nudBroj"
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
        Me.GroupBox3.Controls.Add(Me.GroupControl1)
        Me.GroupBox3.Controls.Add(Me.btnPrikazi)
        Me.GroupBox3.Controls.Add(Me.btnIspis)
        Me.GroupBox3.Controls.Add(Me.btnOdustani)
        resources.ApplyResources(Me.GroupBox3, "GroupBox3")
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.TabStop = False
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
        'GroupBox4
        '
        Me.GroupBox4.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox4.Controls.Add(Me.dgvRazlikeINV)
        resources.ApplyResources(Me.GroupBox4, "GroupBox4")
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.TabStop = False
        '
        'dgvRazlikeINV
        '
        Me.dgvRazlikeINV.AllowUserToAddRows = False
        Me.dgvRazlikeINV.AllowUserToDeleteRows = False
        Me.dgvRazlikeINV.AllowUserToResizeColumns = False
        Me.dgvRazlikeINV.AllowUserToResizeRows = False
        Me.dgvRazlikeINV.AutoGenerateColumns = False
        Me.dgvRazlikeINV.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Tahoma", 8.25!)
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvRazlikeINV.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvRazlikeINV.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvRazlikeINV.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.BrStavkeDataGridViewTextBoxColumn, Me.EANDataGridViewTextBoxColumn, Me.NazivDataGridViewTextBoxColumn, Me.IDArtiklaDataGridViewTextBoxColumn, Me.KolicinaPrijeDataGridViewTextBoxColumn, Me.KolicinaPoslijeDataGridViewTextBoxColumn, Me.PDVStopaDataGridViewTextBoxColumn, Me.PDVIznosDataGridViewTextBoxColumn, Me.AmbalazaDataGridViewTextBoxColumn, Me.MPCDataGridViewTextBoxColumn, Me.IznosDataGridViewTextBoxColumn})
        Me.dgvRazlikeINV.Cursor = System.Windows.Forms.Cursors.Hand
        Me.dgvRazlikeINV.DataSource = Me.InventuraBindingSource
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Tahoma", 8.25!)
        DataGridViewCellStyle2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(32, Byte), Integer), CType(CType(31, Byte), Integer), CType(CType(53, Byte), Integer))
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.Color.MidnightBlue
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvRazlikeINV.DefaultCellStyle = DataGridViewCellStyle2
        resources.ApplyResources(Me.dgvRazlikeINV, "dgvRazlikeINV")
        Me.dgvRazlikeINV.GridColor = System.Drawing.Color.LightSteelBlue
        Me.dgvRazlikeINV.MultiSelect = False
        Me.dgvRazlikeINV.Name = "dgvRazlikeINV"
        Me.dgvRazlikeINV.ReadOnly = True
        Me.dgvRazlikeINV.RowHeadersVisible = False
        DataGridViewCellStyle3.ForeColor = System.Drawing.Color.MidnightBlue
        Me.dgvRazlikeINV.RowsDefaultCellStyle = DataGridViewCellStyle3
        Me.dgvRazlikeINV.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvRazlikeINV.TabStop = False
        '
        'BrStavkeDataGridViewTextBoxColumn
        '
        Me.BrStavkeDataGridViewTextBoxColumn.DataPropertyName = "BrStavke"
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.BrStavkeDataGridViewTextBoxColumn.DefaultCellStyle = DataGridViewCellStyle4
        resources.ApplyResources(Me.BrStavkeDataGridViewTextBoxColumn, "BrStavkeDataGridViewTextBoxColumn")
        Me.BrStavkeDataGridViewTextBoxColumn.Name = "BrStavkeDataGridViewTextBoxColumn"
        Me.BrStavkeDataGridViewTextBoxColumn.ReadOnly = True
        '
        'EANDataGridViewTextBoxColumn
        '
        Me.EANDataGridViewTextBoxColumn.DataPropertyName = "EAN"
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.EANDataGridViewTextBoxColumn.DefaultCellStyle = DataGridViewCellStyle5
        resources.ApplyResources(Me.EANDataGridViewTextBoxColumn, "EANDataGridViewTextBoxColumn")
        Me.EANDataGridViewTextBoxColumn.Name = "EANDataGridViewTextBoxColumn"
        Me.EANDataGridViewTextBoxColumn.ReadOnly = True
        '
        'NazivDataGridViewTextBoxColumn
        '
        Me.NazivDataGridViewTextBoxColumn.DataPropertyName = "Naziv"
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.NazivDataGridViewTextBoxColumn.DefaultCellStyle = DataGridViewCellStyle6
        resources.ApplyResources(Me.NazivDataGridViewTextBoxColumn, "NazivDataGridViewTextBoxColumn")
        Me.NazivDataGridViewTextBoxColumn.Name = "NazivDataGridViewTextBoxColumn"
        Me.NazivDataGridViewTextBoxColumn.ReadOnly = True
        '
        'IDArtiklaDataGridViewTextBoxColumn
        '
        Me.IDArtiklaDataGridViewTextBoxColumn.DataPropertyName = "IDArtikla"
        resources.ApplyResources(Me.IDArtiklaDataGridViewTextBoxColumn, "IDArtiklaDataGridViewTextBoxColumn")
        Me.IDArtiklaDataGridViewTextBoxColumn.Name = "IDArtiklaDataGridViewTextBoxColumn"
        Me.IDArtiklaDataGridViewTextBoxColumn.ReadOnly = True
        '
        'KolicinaPrijeDataGridViewTextBoxColumn
        '
        Me.KolicinaPrijeDataGridViewTextBoxColumn.DataPropertyName = "KolicinaPrije"
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle7.Format = "N5"
        DataGridViewCellStyle7.NullValue = "0"
        Me.KolicinaPrijeDataGridViewTextBoxColumn.DefaultCellStyle = DataGridViewCellStyle7
        resources.ApplyResources(Me.KolicinaPrijeDataGridViewTextBoxColumn, "KolicinaPrijeDataGridViewTextBoxColumn")
        Me.KolicinaPrijeDataGridViewTextBoxColumn.Name = "KolicinaPrijeDataGridViewTextBoxColumn"
        Me.KolicinaPrijeDataGridViewTextBoxColumn.ReadOnly = True
        '
        'KolicinaPoslijeDataGridViewTextBoxColumn
        '
        Me.KolicinaPoslijeDataGridViewTextBoxColumn.DataPropertyName = "KolicinaPoslije"
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle8.Format = "N5"
        DataGridViewCellStyle8.NullValue = "0"
        Me.KolicinaPoslijeDataGridViewTextBoxColumn.DefaultCellStyle = DataGridViewCellStyle8
        resources.ApplyResources(Me.KolicinaPoslijeDataGridViewTextBoxColumn, "KolicinaPoslijeDataGridViewTextBoxColumn")
        Me.KolicinaPoslijeDataGridViewTextBoxColumn.Name = "KolicinaPoslijeDataGridViewTextBoxColumn"
        Me.KolicinaPoslijeDataGridViewTextBoxColumn.ReadOnly = True
        '
        'PDVStopaDataGridViewTextBoxColumn
        '
        Me.PDVStopaDataGridViewTextBoxColumn.DataPropertyName = "PDVStopa"
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle9.Format = "N2"
        DataGridViewCellStyle9.NullValue = "0"
        Me.PDVStopaDataGridViewTextBoxColumn.DefaultCellStyle = DataGridViewCellStyle9
        resources.ApplyResources(Me.PDVStopaDataGridViewTextBoxColumn, "PDVStopaDataGridViewTextBoxColumn")
        Me.PDVStopaDataGridViewTextBoxColumn.Name = "PDVStopaDataGridViewTextBoxColumn"
        Me.PDVStopaDataGridViewTextBoxColumn.ReadOnly = True
        '
        'PDVIznosDataGridViewTextBoxColumn
        '
        Me.PDVIznosDataGridViewTextBoxColumn.DataPropertyName = "PDVIznos"
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle10.Format = "N2"
        DataGridViewCellStyle10.NullValue = "0"
        Me.PDVIznosDataGridViewTextBoxColumn.DefaultCellStyle = DataGridViewCellStyle10
        resources.ApplyResources(Me.PDVIznosDataGridViewTextBoxColumn, "PDVIznosDataGridViewTextBoxColumn")
        Me.PDVIznosDataGridViewTextBoxColumn.Name = "PDVIznosDataGridViewTextBoxColumn"
        Me.PDVIznosDataGridViewTextBoxColumn.ReadOnly = True
        '
        'AmbalazaDataGridViewTextBoxColumn
        '
        Me.AmbalazaDataGridViewTextBoxColumn.DataPropertyName = "Ambalaza"
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle11.Format = "N2"
        DataGridViewCellStyle11.NullValue = "0"
        Me.AmbalazaDataGridViewTextBoxColumn.DefaultCellStyle = DataGridViewCellStyle11
        resources.ApplyResources(Me.AmbalazaDataGridViewTextBoxColumn, "AmbalazaDataGridViewTextBoxColumn")
        Me.AmbalazaDataGridViewTextBoxColumn.Name = "AmbalazaDataGridViewTextBoxColumn"
        Me.AmbalazaDataGridViewTextBoxColumn.ReadOnly = True
        '
        'MPCDataGridViewTextBoxColumn
        '
        Me.MPCDataGridViewTextBoxColumn.DataPropertyName = "MPC"
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle12.Format = "N2"
        DataGridViewCellStyle12.NullValue = "0"
        Me.MPCDataGridViewTextBoxColumn.DefaultCellStyle = DataGridViewCellStyle12
        resources.ApplyResources(Me.MPCDataGridViewTextBoxColumn, "MPCDataGridViewTextBoxColumn")
        Me.MPCDataGridViewTextBoxColumn.Name = "MPCDataGridViewTextBoxColumn"
        Me.MPCDataGridViewTextBoxColumn.ReadOnly = True
        '
        'IznosDataGridViewTextBoxColumn
        '
        Me.IznosDataGridViewTextBoxColumn.DataPropertyName = "Iznos"
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle13.Format = "N2"
        DataGridViewCellStyle13.NullValue = "0"
        Me.IznosDataGridViewTextBoxColumn.DefaultCellStyle = DataGridViewCellStyle13
        resources.ApplyResources(Me.IznosDataGridViewTextBoxColumn, "IznosDataGridViewTextBoxColumn")
        Me.IznosDataGridViewTextBoxColumn.Name = "IznosDataGridViewTextBoxColumn"
        Me.IznosDataGridViewTextBoxColumn.ReadOnly = True
        '
        'InventuraBindingSource
        '
        Me.InventuraBindingSource.DataMember = "Inventura"
        Me.InventuraBindingSource.DataSource = Me.RenveRiaDataSet
        '
        'RenveRiaDataSet
        '
        Me.RenveRiaDataSet.DataSetName = "RenveRiaDataSet"
        Me.RenveRiaDataSet.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'GroupControl1
        '
        Me.GroupControl1.Controls.Add(Me.rb_sve)
        Me.GroupControl1.Controls.Add(Me.rb_manjkovi)
        Me.GroupControl1.Controls.Add(Me.rb_viskovi)
        resources.ApplyResources(Me.GroupControl1, "GroupControl1")
        Me.GroupControl1.Name = "GroupControl1"
        '
        'rb_viskovi
        '
        resources.ApplyResources(Me.rb_viskovi, "rb_viskovi")
        Me.rb_viskovi.Name = "rb_viskovi"
        Me.rb_viskovi.UseVisualStyleBackColor = True
        '
        'rb_manjkovi
        '
        resources.ApplyResources(Me.rb_manjkovi, "rb_manjkovi")
        Me.rb_manjkovi.Name = "rb_manjkovi"
        Me.rb_manjkovi.UseVisualStyleBackColor = True
        '
        'rb_sve
        '
        resources.ApplyResources(Me.rb_sve, "rb_sve")
        Me.rb_sve.Checked = True
        Me.rb_sve.Name = "rb_sve"
        Me.rb_sve.TabStop = True
        Me.rb_sve.UseVisualStyleBackColor = True
        '
        'frmInventuraRazlike
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.Name = "frmInventuraRazlike"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        CType(Me.nudGodina, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudBroj, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        CType(Me.dgvRazlikeINV, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.InventuraBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RenveRiaDataSet, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl1.ResumeLayout(False)
        Me.GroupControl1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents cboPriprema As System.Windows.Forms.ComboBox
    Friend WithEvents txtNapomena As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents dtpDatum As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents nudGodina As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents nudBroj As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cboMT As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents btnIspis As System.Windows.Forms.Button
    Friend WithEvents btnOdustani As System.Windows.Forms.Button
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents dgvRazlikeINV As System.Windows.Forms.DataGridView
    Friend WithEvents InventuraBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents RenveRiaDataSet As RenveRiaDataSet
    Friend WithEvents btnPrikazi As System.Windows.Forms.Button
    Friend WithEvents lblStatusDok As System.Windows.Forms.Label
    Friend WithEvents BrStavkeDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents EANDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents NazivDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents IDArtiklaDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents KolicinaPrijeDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents KolicinaPoslijeDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PDVStopaDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PDVIznosDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents AmbalazaDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents MPCDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents IznosDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents GroupControl1 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents rb_sve As System.Windows.Forms.RadioButton
    Friend WithEvents rb_manjkovi As System.Windows.Forms.RadioButton
    Friend WithEvents rb_viskovi As System.Windows.Forms.RadioButton
End Class
