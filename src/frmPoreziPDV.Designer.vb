<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPoreziPDV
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPoreziPDV))
        Dim DataGridViewCellStyle36 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle37 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle38 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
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
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle16 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.txtNazivRacun = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.nudID = New System.Windows.Forms.NumericUpDown()
        Me.btnOdustani = New System.Windows.Forms.Button()
        Me.btnNoviUnos = New System.Windows.Forms.Button()
        Me.btnBrisi = New System.Windows.Forms.Button()
        Me.btnSpremi = New System.Windows.Forms.Button()
        Me.txtKategorija = New System.Windows.Forms.TextBox()
        Me.txtNaziv = New System.Windows.Forms.TextBox()
        Me.nudPrerStopa = New System.Windows.Forms.NumericUpDown()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.nudPDVStopa = New System.Windows.Forms.NumericUpDown()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.dgvPorezPDV = New System.Windows.Forms.DataGridView()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.txtNeoporNapomena = New System.Windows.Forms.TextBox()
        Me.chkNeoporezivo = New System.Windows.Forms.CheckBox()
        Me.txtVanjskiID = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.txtVanjskiID2 = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.cboDrzavaPovezivanja = New System.Windows.Forms.ComboBox()
        Me.Label49 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.dgvPorezPDV2 = New System.Windows.Forms.DataGridView()
        Me.ID2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Stopa2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Naziv2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Kategorija2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.NazivRacun2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.txtNaziv2 = New System.Windows.Forms.TextBox()
        Me.btnOdustani2 = New System.Windows.Forms.Button()
        Me.txtNazivRacun2 = New System.Windows.Forms.TextBox()
        Me.btnNoviUnos2 = New System.Windows.Forms.Button()
        Me.btnBrisi2 = New System.Windows.Forms.Button()
        Me.nudPDVStopa2 = New System.Windows.Forms.NumericUpDown()
        Me.btnSpremi2 = New System.Windows.Forms.Button()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.nudID2 = New System.Windows.Forms.NumericUpDown()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.txtKategorija2 = New System.Windows.Forms.TextBox()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.btnBrisi1 = New System.Windows.Forms.Button()
        Me.btnSpremi1 = New System.Windows.Forms.Button()
        Me.cboPorezDrzave = New System.Windows.Forms.ComboBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.dgvPorezMap = New System.Windows.Forms.DataGridView()
        Me.id1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.IDDRZAVE = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Stopa1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Drzava = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PDVID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.StopaDrzava = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cboDrzavaPovezivanja2 = New System.Windows.Forms.ComboBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.txtNaziv1 = New System.Windows.Forms.TextBox()
        Me.nudStopa1 = New System.Windows.Forms.NumericUpDown()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.nudID1 = New System.Windows.Forms.NumericUpDown()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.broj = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.stopa = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.prer_stopa = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.naziv = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.kategorija = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.NazivRacun = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.aktivno = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.VanjskiID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.rb_da = New System.Windows.Forms.RadioButton()
        Me.rb_ne = New System.Windows.Forms.RadioButton()
        CType(Me.nudID, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudPrerStopa, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudPDVStopa, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        CType(Me.dgvPorezPDV, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.dgvPorezPDV2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudPDVStopa2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudID2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage3.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        CType(Me.dgvPorezMap, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudStopa1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudID1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox4.SuspendLayout()
        Me.SuspendLayout()
        '
        'txtNazivRacun
        '
        resources.ApplyResources(Me.txtNazivRacun, "txtNazivRacun")
        Me.txtNazivRacun.Name = "txtNazivRacun"
        '
        'Label6
        '
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Name = "Label6"
        '
        'Label5
        '
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Name = "Label5"
        '
        'nudID
        '
        resources.ApplyResources(Me.nudID, "nudID")
        Me.nudID.Maximum = New Decimal(New Integer() {99999999, 0, 0, 0})
        Me.nudID.Name = "nudID"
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
        'btnBrisi
        '
        Me.btnBrisi.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnBrisi.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnBrisi.ForeColor = System.Drawing.Color.MidnightBlue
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
        'txtKategorija
        '
        resources.ApplyResources(Me.txtKategorija, "txtKategorija")
        Me.txtKategorija.Name = "txtKategorija"
        '
        'txtNaziv
        '
        resources.ApplyResources(Me.txtNaziv, "txtNaziv")
        Me.txtNaziv.Name = "txtNaziv"
        '
        'nudPrerStopa
        '
        Me.nudPrerStopa.DecimalPlaces = 10
        resources.ApplyResources(Me.nudPrerStopa, "nudPrerStopa")
        Me.nudPrerStopa.Maximum = New Decimal(New Integer() {276447231, 23283, 0, 0})
        Me.nudPrerStopa.Minimum = New Decimal(New Integer() {276447231, 23283, 0, -2147483648})
        Me.nudPrerStopa.Name = "nudPrerStopa"
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Name = "Label4"
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Name = "Label3"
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
        'nudPDVStopa
        '
        Me.nudPDVStopa.DecimalPlaces = 2
        resources.ApplyResources(Me.nudPDVStopa, "nudPDVStopa")
        Me.nudPDVStopa.Name = "nudPDVStopa"
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox2.Controls.Add(Me.dgvPorezPDV)
        resources.ApplyResources(Me.GroupBox2, "GroupBox2")
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.TabStop = False
        '
        'dgvPorezPDV
        '
        Me.dgvPorezPDV.AllowUserToAddRows = False
        Me.dgvPorezPDV.AllowUserToDeleteRows = False
        Me.dgvPorezPDV.AllowUserToResizeColumns = False
        Me.dgvPorezPDV.AllowUserToResizeRows = False
        Me.dgvPorezPDV.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.dgvPorezPDV.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvPorezPDV.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.broj, Me.stopa, Me.prer_stopa, Me.naziv, Me.kategorija, Me.NazivRacun, Me.aktivno, Me.VanjskiID})
        Me.dgvPorezPDV.Cursor = System.Windows.Forms.Cursors.Hand
        DataGridViewCellStyle36.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle36.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle36.Font = New System.Drawing.Font("Tahoma", 8.25!)
        DataGridViewCellStyle36.ForeColor = System.Drawing.Color.FromArgb(CType(CType(32, Byte), Integer), CType(CType(31, Byte), Integer), CType(CType(53, Byte), Integer))
        DataGridViewCellStyle36.SelectionBackColor = System.Drawing.Color.MidnightBlue
        DataGridViewCellStyle36.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle36.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvPorezPDV.DefaultCellStyle = DataGridViewCellStyle36
        resources.ApplyResources(Me.dgvPorezPDV, "dgvPorezPDV")
        Me.dgvPorezPDV.GridColor = System.Drawing.Color.LightSteelBlue
        Me.dgvPorezPDV.MultiSelect = False
        Me.dgvPorezPDV.Name = "dgvPorezPDV"
        Me.dgvPorezPDV.ReadOnly = True
        Me.dgvPorezPDV.RowHeadersVisible = False
        DataGridViewCellStyle37.ForeColor = System.Drawing.Color.MidnightBlue
        Me.dgvPorezPDV.RowsDefaultCellStyle = DataGridViewCellStyle37
        Me.dgvPorezPDV.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvPorezPDV.TabStop = False
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        resources.ApplyResources(Me.TabControl1, "TabControl1")
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        '
        'TabPage1
        '
        Me.TabPage1.BackColor = System.Drawing.Color.Transparent
        Me.TabPage1.Controls.Add(Me.GroupBox4)
        Me.TabPage1.Controls.Add(Me.txtNeoporNapomena)
        Me.TabPage1.Controls.Add(Me.chkNeoporezivo)
        Me.TabPage1.Controls.Add(Me.txtVanjskiID)
        Me.TabPage1.Controls.Add(Me.Label13)
        Me.TabPage1.Controls.Add(Me.GroupBox2)
        Me.TabPage1.Controls.Add(Me.txtNaziv)
        Me.TabPage1.Controls.Add(Me.btnOdustani)
        Me.TabPage1.Controls.Add(Me.txtNazivRacun)
        Me.TabPage1.Controls.Add(Me.btnNoviUnos)
        Me.TabPage1.Controls.Add(Me.btnBrisi)
        Me.TabPage1.Controls.Add(Me.nudPDVStopa)
        Me.TabPage1.Controls.Add(Me.btnSpremi)
        Me.TabPage1.Controls.Add(Me.Label6)
        Me.TabPage1.Controls.Add(Me.Label1)
        Me.TabPage1.Controls.Add(Me.Label5)
        Me.TabPage1.Controls.Add(Me.Label2)
        Me.TabPage1.Controls.Add(Me.nudID)
        Me.TabPage1.Controls.Add(Me.Label3)
        Me.TabPage1.Controls.Add(Me.Label4)
        Me.TabPage1.Controls.Add(Me.nudPrerStopa)
        Me.TabPage1.Controls.Add(Me.txtKategorija)
        resources.ApplyResources(Me.TabPage1, "TabPage1")
        Me.TabPage1.Name = "TabPage1"
        '
        'txtNeoporNapomena
        '
        resources.ApplyResources(Me.txtNeoporNapomena, "txtNeoporNapomena")
        Me.txtNeoporNapomena.Name = "txtNeoporNapomena"
        '
        'chkNeoporezivo
        '
        Me.chkNeoporezivo.Cursor = System.Windows.Forms.Cursors.Hand
        Me.chkNeoporezivo.ForeColor = System.Drawing.SystemColors.ControlText
        resources.ApplyResources(Me.chkNeoporezivo, "chkNeoporezivo")
        Me.chkNeoporezivo.Name = "chkNeoporezivo"
        Me.chkNeoporezivo.UseVisualStyleBackColor = True
        '
        'txtVanjskiID
        '
        resources.ApplyResources(Me.txtVanjskiID, "txtVanjskiID")
        Me.txtVanjskiID.Name = "txtVanjskiID"
        '
        'Label13
        '
        resources.ApplyResources(Me.Label13, "Label13")
        Me.Label13.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label13.Name = "Label13"
        '
        'TabPage2
        '
        Me.TabPage2.BackColor = System.Drawing.Color.SteelBlue
        Me.TabPage2.Controls.Add(Me.txtVanjskiID2)
        Me.TabPage2.Controls.Add(Me.Label10)
        Me.TabPage2.Controls.Add(Me.cboDrzavaPovezivanja)
        Me.TabPage2.Controls.Add(Me.Label49)
        Me.TabPage2.Controls.Add(Me.GroupBox1)
        Me.TabPage2.Controls.Add(Me.txtNaziv2)
        Me.TabPage2.Controls.Add(Me.btnOdustani2)
        Me.TabPage2.Controls.Add(Me.txtNazivRacun2)
        Me.TabPage2.Controls.Add(Me.btnNoviUnos2)
        Me.TabPage2.Controls.Add(Me.btnBrisi2)
        Me.TabPage2.Controls.Add(Me.nudPDVStopa2)
        Me.TabPage2.Controls.Add(Me.btnSpremi2)
        Me.TabPage2.Controls.Add(Me.Label7)
        Me.TabPage2.Controls.Add(Me.Label8)
        Me.TabPage2.Controls.Add(Me.Label9)
        Me.TabPage2.Controls.Add(Me.nudID2)
        Me.TabPage2.Controls.Add(Me.Label11)
        Me.TabPage2.Controls.Add(Me.Label12)
        Me.TabPage2.Controls.Add(Me.txtKategorija2)
        resources.ApplyResources(Me.TabPage2, "TabPage2")
        Me.TabPage2.Name = "TabPage2"
        '
        'txtVanjskiID2
        '
        resources.ApplyResources(Me.txtVanjskiID2, "txtVanjskiID2")
        Me.txtVanjskiID2.Name = "txtVanjskiID2"
        '
        'Label10
        '
        resources.ApplyResources(Me.Label10, "Label10")
        Me.Label10.ForeColor = System.Drawing.Color.White
        Me.Label10.Name = "Label10"
        '
        'cboDrzavaPovezivanja
        '
        Me.cboDrzavaPovezivanja.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboDrzavaPovezivanja.FormattingEnabled = True
        resources.ApplyResources(Me.cboDrzavaPovezivanja, "cboDrzavaPovezivanja")
        Me.cboDrzavaPovezivanja.Name = "cboDrzavaPovezivanja"
        '
        'Label49
        '
        resources.ApplyResources(Me.Label49, "Label49")
        Me.Label49.ForeColor = System.Drawing.Color.White
        Me.Label49.Name = "Label49"
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox1.Controls.Add(Me.dgvPorezPDV2)
        resources.ApplyResources(Me.GroupBox1, "GroupBox1")
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabStop = False
        '
        'dgvPorezPDV2
        '
        Me.dgvPorezPDV2.AllowUserToAddRows = False
        Me.dgvPorezPDV2.AllowUserToDeleteRows = False
        Me.dgvPorezPDV2.AllowUserToResizeColumns = False
        Me.dgvPorezPDV2.AllowUserToResizeRows = False
        Me.dgvPorezPDV2.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle38.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle38.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle38.Font = New System.Drawing.Font("Tahoma", 8.25!)
        DataGridViewCellStyle38.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle38.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle38.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle38.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvPorezPDV2.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle38
        Me.dgvPorezPDV2.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvPorezPDV2.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ID2, Me.Stopa2, Me.Naziv2, Me.Kategorija2, Me.NazivRacun2})
        Me.dgvPorezPDV2.Cursor = System.Windows.Forms.Cursors.Hand
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Tahoma", 8.25!)
        DataGridViewCellStyle1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(32, Byte), Integer), CType(CType(31, Byte), Integer), CType(CType(53, Byte), Integer))
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.Color.MidnightBlue
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvPorezPDV2.DefaultCellStyle = DataGridViewCellStyle1
        resources.ApplyResources(Me.dgvPorezPDV2, "dgvPorezPDV2")
        Me.dgvPorezPDV2.GridColor = System.Drawing.Color.LightSteelBlue
        Me.dgvPorezPDV2.MultiSelect = False
        Me.dgvPorezPDV2.Name = "dgvPorezPDV2"
        Me.dgvPorezPDV2.ReadOnly = True
        Me.dgvPorezPDV2.RowHeadersVisible = False
        DataGridViewCellStyle2.ForeColor = System.Drawing.Color.MidnightBlue
        Me.dgvPorezPDV2.RowsDefaultCellStyle = DataGridViewCellStyle2
        Me.dgvPorezPDV2.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvPorezPDV2.TabStop = False
        '
        'ID2
        '
        Me.ID2.DataPropertyName = "ID2"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.ID2.DefaultCellStyle = DataGridViewCellStyle3
        resources.ApplyResources(Me.ID2, "ID2")
        Me.ID2.Name = "ID2"
        Me.ID2.ReadOnly = True
        '
        'Stopa2
        '
        Me.Stopa2.DataPropertyName = "Stopa2"
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle4.Format = "N2"
        DataGridViewCellStyle4.NullValue = "0"
        Me.Stopa2.DefaultCellStyle = DataGridViewCellStyle4
        resources.ApplyResources(Me.Stopa2, "Stopa2")
        Me.Stopa2.Name = "Stopa2"
        Me.Stopa2.ReadOnly = True
        '
        'Naziv2
        '
        Me.Naziv2.DataPropertyName = "Naziv2"
        resources.ApplyResources(Me.Naziv2, "Naziv2")
        Me.Naziv2.Name = "Naziv2"
        Me.Naziv2.ReadOnly = True
        '
        'Kategorija2
        '
        Me.Kategorija2.DataPropertyName = "Kategorija2"
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Kategorija2.DefaultCellStyle = DataGridViewCellStyle5
        resources.ApplyResources(Me.Kategorija2, "Kategorija2")
        Me.Kategorija2.Name = "Kategorija2"
        Me.Kategorija2.ReadOnly = True
        '
        'NazivRacun2
        '
        Me.NazivRacun2.DataPropertyName = "NazivRacun2"
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.NazivRacun2.DefaultCellStyle = DataGridViewCellStyle6
        resources.ApplyResources(Me.NazivRacun2, "NazivRacun2")
        Me.NazivRacun2.Name = "NazivRacun2"
        Me.NazivRacun2.ReadOnly = True
        '
        'txtNaziv2
        '
        resources.ApplyResources(Me.txtNaziv2, "txtNaziv2")
        Me.txtNaziv2.Name = "txtNaziv2"
        '
        'btnOdustani2
        '
        Me.btnOdustani2.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnOdustani2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnOdustani2.ForeColor = System.Drawing.Color.MidnightBlue
        Me.btnOdustani2.Image = My.Resources.Resources.cancel_32
        resources.ApplyResources(Me.btnOdustani2, "btnOdustani2")
        Me.btnOdustani2.Name = "btnOdustani2"
        Me.btnOdustani2.TabStop = False
        Me.btnOdustani2.UseVisualStyleBackColor = True
        '
        'txtNazivRacun2
        '
        resources.ApplyResources(Me.txtNazivRacun2, "txtNazivRacun2")
        Me.txtNazivRacun2.Name = "txtNazivRacun2"
        '
        'btnNoviUnos2
        '
        Me.btnNoviUnos2.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnNoviUnos2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnNoviUnos2.ForeColor = System.Drawing.Color.MidnightBlue
        Me.btnNoviUnos2.Image = My.Resources.Resources.add_database_32x32
        resources.ApplyResources(Me.btnNoviUnos2, "btnNoviUnos2")
        Me.btnNoviUnos2.Name = "btnNoviUnos2"
        Me.btnNoviUnos2.UseVisualStyleBackColor = True
        '
        'btnBrisi2
        '
        Me.btnBrisi2.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnBrisi2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnBrisi2.ForeColor = System.Drawing.Color.MidnightBlue
        resources.ApplyResources(Me.btnBrisi2, "btnBrisi2")
        Me.btnBrisi2.Name = "btnBrisi2"
        Me.btnBrisi2.TabStop = False
        Me.btnBrisi2.UseVisualStyleBackColor = True
        '
        'nudPDVStopa2
        '
        Me.nudPDVStopa2.DecimalPlaces = 2
        resources.ApplyResources(Me.nudPDVStopa2, "nudPDVStopa2")
        Me.nudPDVStopa2.Name = "nudPDVStopa2"
        '
        'btnSpremi2
        '
        Me.btnSpremi2.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnSpremi2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnSpremi2.ForeColor = System.Drawing.Color.MidnightBlue
        Me.btnSpremi2.Image = My.Resources.Resources.Actions_save_all_icon
        resources.ApplyResources(Me.btnSpremi2, "btnSpremi2")
        Me.btnSpremi2.Name = "btnSpremi2"
        Me.btnSpremi2.UseVisualStyleBackColor = True
        '
        'Label7
        '
        resources.ApplyResources(Me.Label7, "Label7")
        Me.Label7.ForeColor = System.Drawing.Color.White
        Me.Label7.Name = "Label7"
        '
        'Label8
        '
        resources.ApplyResources(Me.Label8, "Label8")
        Me.Label8.ForeColor = System.Drawing.Color.White
        Me.Label8.Name = "Label8"
        '
        'Label9
        '
        resources.ApplyResources(Me.Label9, "Label9")
        Me.Label9.ForeColor = System.Drawing.Color.White
        Me.Label9.Name = "Label9"
        '
        'nudID2
        '
        resources.ApplyResources(Me.nudID2, "nudID2")
        Me.nudID2.Maximum = New Decimal(New Integer() {99999999, 0, 0, 0})
        Me.nudID2.Name = "nudID2"
        '
        'Label11
        '
        resources.ApplyResources(Me.Label11, "Label11")
        Me.Label11.ForeColor = System.Drawing.Color.White
        Me.Label11.Name = "Label11"
        '
        'Label12
        '
        resources.ApplyResources(Me.Label12, "Label12")
        Me.Label12.ForeColor = System.Drawing.Color.White
        Me.Label12.Name = "Label12"
        '
        'txtKategorija2
        '
        resources.ApplyResources(Me.txtKategorija2, "txtKategorija2")
        Me.txtKategorija2.Name = "txtKategorija2"
        '
        'TabPage3
        '
        Me.TabPage3.BackColor = System.Drawing.Color.CornflowerBlue
        Me.TabPage3.Controls.Add(Me.btnBrisi1)
        Me.TabPage3.Controls.Add(Me.btnSpremi1)
        Me.TabPage3.Controls.Add(Me.cboPorezDrzave)
        Me.TabPage3.Controls.Add(Me.Label18)
        Me.TabPage3.Controls.Add(Me.GroupBox3)
        Me.TabPage3.Controls.Add(Me.cboDrzavaPovezivanja2)
        Me.TabPage3.Controls.Add(Me.Label17)
        Me.TabPage3.Controls.Add(Me.txtNaziv1)
        Me.TabPage3.Controls.Add(Me.nudStopa1)
        Me.TabPage3.Controls.Add(Me.Label14)
        Me.TabPage3.Controls.Add(Me.Label15)
        Me.TabPage3.Controls.Add(Me.nudID1)
        Me.TabPage3.Controls.Add(Me.Label16)
        resources.ApplyResources(Me.TabPage3, "TabPage3")
        Me.TabPage3.Name = "TabPage3"
        '
        'btnBrisi1
        '
        Me.btnBrisi1.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnBrisi1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnBrisi1.ForeColor = System.Drawing.Color.MidnightBlue
        resources.ApplyResources(Me.btnBrisi1, "btnBrisi1")
        Me.btnBrisi1.Name = "btnBrisi1"
        Me.btnBrisi1.TabStop = False
        Me.btnBrisi1.UseVisualStyleBackColor = True
        '
        'btnSpremi1
        '
        Me.btnSpremi1.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnSpremi1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnSpremi1.ForeColor = System.Drawing.Color.MidnightBlue
        Me.btnSpremi1.Image = My.Resources.Resources.Actions_save_all_icon
        resources.ApplyResources(Me.btnSpremi1, "btnSpremi1")
        Me.btnSpremi1.Name = "btnSpremi1"
        Me.btnSpremi1.UseVisualStyleBackColor = True
        '
        'cboPorezDrzave
        '
        Me.cboPorezDrzave.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPorezDrzave.FormattingEnabled = True
        resources.ApplyResources(Me.cboPorezDrzave, "cboPorezDrzave")
        Me.cboPorezDrzave.Name = "cboPorezDrzave"
        '
        'Label18
        '
        resources.ApplyResources(Me.Label18, "Label18")
        Me.Label18.ForeColor = System.Drawing.Color.White
        Me.Label18.Name = "Label18"
        '
        'GroupBox3
        '
        Me.GroupBox3.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox3.Controls.Add(Me.dgvPorezMap)
        resources.ApplyResources(Me.GroupBox3, "GroupBox3")
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.TabStop = False
        '
        'dgvPorezMap
        '
        Me.dgvPorezMap.AllowUserToAddRows = False
        Me.dgvPorezMap.AllowUserToDeleteRows = False
        Me.dgvPorezMap.AllowUserToResizeColumns = False
        Me.dgvPorezMap.AllowUserToResizeRows = False
        Me.dgvPorezMap.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle7.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle7.Font = New System.Drawing.Font("Tahoma", 8.25!)
        DataGridViewCellStyle7.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle7.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle7.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle7.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvPorezMap.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle7
        Me.dgvPorezMap.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvPorezMap.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.id1, Me.IDDRZAVE, Me.Stopa1, Me.Drzava, Me.PDVID, Me.StopaDrzava})
        Me.dgvPorezMap.Cursor = System.Windows.Forms.Cursors.Hand
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle8.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle8.Font = New System.Drawing.Font("Tahoma", 8.25!)
        DataGridViewCellStyle8.ForeColor = System.Drawing.Color.FromArgb(CType(CType(32, Byte), Integer), CType(CType(31, Byte), Integer), CType(CType(53, Byte), Integer))
        DataGridViewCellStyle8.SelectionBackColor = System.Drawing.Color.MidnightBlue
        DataGridViewCellStyle8.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle8.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvPorezMap.DefaultCellStyle = DataGridViewCellStyle8
        resources.ApplyResources(Me.dgvPorezMap, "dgvPorezMap")
        Me.dgvPorezMap.GridColor = System.Drawing.Color.LightSteelBlue
        Me.dgvPorezMap.MultiSelect = False
        Me.dgvPorezMap.Name = "dgvPorezMap"
        Me.dgvPorezMap.ReadOnly = True
        Me.dgvPorezMap.RowHeadersVisible = False
        DataGridViewCellStyle9.ForeColor = System.Drawing.Color.MidnightBlue
        Me.dgvPorezMap.RowsDefaultCellStyle = DataGridViewCellStyle9
        Me.dgvPorezMap.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvPorezMap.TabStop = False
        '
        'id1
        '
        Me.id1.DataPropertyName = "ID"
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.id1.DefaultCellStyle = DataGridViewCellStyle10
        resources.ApplyResources(Me.id1, "id1")
        Me.id1.Name = "id1"
        Me.id1.ReadOnly = True
        '
        'IDDRZAVE
        '
        Me.IDDRZAVE.DataPropertyName = "IDDRZAVE"
        resources.ApplyResources(Me.IDDRZAVE, "IDDRZAVE")
        Me.IDDRZAVE.Name = "IDDRZAVE"
        Me.IDDRZAVE.ReadOnly = True
        '
        'Stopa1
        '
        Me.Stopa1.DataPropertyName = "Stopa"
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle11.Format = "N2"
        DataGridViewCellStyle11.NullValue = "0"
        Me.Stopa1.DefaultCellStyle = DataGridViewCellStyle11
        resources.ApplyResources(Me.Stopa1, "Stopa1")
        Me.Stopa1.Name = "Stopa1"
        Me.Stopa1.ReadOnly = True
        '
        'Drzava
        '
        Me.Drzava.DataPropertyName = "Drzava"
        resources.ApplyResources(Me.Drzava, "Drzava")
        Me.Drzava.Name = "Drzava"
        Me.Drzava.ReadOnly = True
        '
        'PDVID
        '
        Me.PDVID.DataPropertyName = "PDVID"
        resources.ApplyResources(Me.PDVID, "PDVID")
        Me.PDVID.Name = "PDVID"
        Me.PDVID.ReadOnly = True
        '
        'StopaDrzava
        '
        Me.StopaDrzava.DataPropertyName = "StopaDrzava"
        resources.ApplyResources(Me.StopaDrzava, "StopaDrzava")
        Me.StopaDrzava.Name = "StopaDrzava"
        Me.StopaDrzava.ReadOnly = True
        '
        'cboDrzavaPovezivanja2
        '
        Me.cboDrzavaPovezivanja2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboDrzavaPovezivanja2.FormattingEnabled = True
        resources.ApplyResources(Me.cboDrzavaPovezivanja2, "cboDrzavaPovezivanja2")
        Me.cboDrzavaPovezivanja2.Name = "cboDrzavaPovezivanja2"
        '
        'Label17
        '
        resources.ApplyResources(Me.Label17, "Label17")
        Me.Label17.ForeColor = System.Drawing.Color.White
        Me.Label17.Name = "Label17"
        '
        'txtNaziv1
        '
        resources.ApplyResources(Me.txtNaziv1, "txtNaziv1")
        Me.txtNaziv1.Name = "txtNaziv1"
        '
        'nudStopa1
        '
        Me.nudStopa1.DecimalPlaces = 2
        resources.ApplyResources(Me.nudStopa1, "nudStopa1")
        Me.nudStopa1.Name = "nudStopa1"
        '
        'Label14
        '
        resources.ApplyResources(Me.Label14, "Label14")
        Me.Label14.ForeColor = System.Drawing.Color.White
        Me.Label14.Name = "Label14"
        '
        'Label15
        '
        resources.ApplyResources(Me.Label15, "Label15")
        Me.Label15.ForeColor = System.Drawing.Color.White
        Me.Label15.Name = "Label15"
        '
        'nudID1
        '
        resources.ApplyResources(Me.nudID1, "nudID1")
        Me.nudID1.Maximum = New Decimal(New Integer() {99999999, 0, 0, 0})
        Me.nudID1.Name = "nudID1"
        '
        'Label16
        '
        resources.ApplyResources(Me.Label16, "Label16")
        Me.Label16.ForeColor = System.Drawing.Color.White
        Me.Label16.Name = "Label16"
        '
        'broj
        '
        Me.broj.DataPropertyName = "id"
        resources.ApplyResources(Me.broj, "broj")
        Me.broj.Name = "broj"
        Me.broj.ReadOnly = True
        '
        'stopa
        '
        Me.stopa.DataPropertyName = "stopa"
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.stopa.DefaultCellStyle = DataGridViewCellStyle12
        resources.ApplyResources(Me.stopa, "stopa")
        Me.stopa.Name = "stopa"
        Me.stopa.ReadOnly = True
        '
        'prer_stopa
        '
        Me.prer_stopa.DataPropertyName = "prerstopa"
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.prer_stopa.DefaultCellStyle = DataGridViewCellStyle13
        resources.ApplyResources(Me.prer_stopa, "prer_stopa")
        Me.prer_stopa.Name = "prer_stopa"
        Me.prer_stopa.ReadOnly = True
        '
        'naziv
        '
        Me.naziv.DataPropertyName = "naziv"
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.naziv.DefaultCellStyle = DataGridViewCellStyle14
        resources.ApplyResources(Me.naziv, "naziv")
        Me.naziv.Name = "naziv"
        Me.naziv.ReadOnly = True
        '
        'kategorija
        '
        Me.kategorija.DataPropertyName = "kategorija"
        DataGridViewCellStyle15.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.kategorija.DefaultCellStyle = DataGridViewCellStyle15
        resources.ApplyResources(Me.kategorija, "kategorija")
        Me.kategorija.Name = "kategorija"
        Me.kategorija.ReadOnly = True
        '
        'NazivRacun
        '
        Me.NazivRacun.DataPropertyName = "NazivRacun"
        DataGridViewCellStyle16.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.NazivRacun.DefaultCellStyle = DataGridViewCellStyle16
        resources.ApplyResources(Me.NazivRacun, "NazivRacun")
        Me.NazivRacun.Name = "NazivRacun"
        Me.NazivRacun.ReadOnly = True
        '
        'aktivno
        '
        Me.aktivno.DataPropertyName = "aktivno"
        resources.ApplyResources(Me.aktivno, "aktivno")
        Me.aktivno.Name = "aktivno"
        Me.aktivno.ReadOnly = True
        Me.aktivno.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.aktivno.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        '
        'VanjskiID
        '
        Me.VanjskiID.DataPropertyName = "VanjskiID"
        resources.ApplyResources(Me.VanjskiID, "VanjskiID")
        Me.VanjskiID.Name = "VanjskiID"
        Me.VanjskiID.ReadOnly = True
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.rb_ne)
        Me.GroupBox4.Controls.Add(Me.rb_da)
        resources.ApplyResources(Me.GroupBox4, "GroupBox4")
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.TabStop = False
        '
        'rb_da
        '
        resources.ApplyResources(Me.rb_da, "rb_da")
        Me.rb_da.Checked = True
        Me.rb_da.Name = "rb_da"
        Me.rb_da.TabStop = True
        Me.rb_da.UseVisualStyleBackColor = True
        '
        'rb_ne
        '
        resources.ApplyResources(Me.rb_ne, "rb_ne")
        Me.rb_ne.Name = "rb_ne"
        Me.rb_ne.UseVisualStyleBackColor = True
        '
        'frmPoreziPDV
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.TabControl1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.Name = "frmPoreziPDV"
        CType(Me.nudID, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudPrerStopa, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudPDVStopa, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        CType(Me.dgvPorezPDV, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        CType(Me.dgvPorezPDV2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudPDVStopa2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudID2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage3.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        CType(Me.dgvPorezMap, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudStopa1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudID1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents dgvPorezPDV As System.Windows.Forms.DataGridView
    Friend WithEvents txtKategorija As System.Windows.Forms.TextBox
    Friend WithEvents txtNaziv As System.Windows.Forms.TextBox
    Friend WithEvents nudPrerStopa As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents nudPDVStopa As System.Windows.Forms.NumericUpDown
    Friend WithEvents btnOdustani As System.Windows.Forms.Button
    Friend WithEvents btnNoviUnos As System.Windows.Forms.Button
    Friend WithEvents btnBrisi As System.Windows.Forms.Button
    Friend WithEvents btnSpremi As System.Windows.Forms.Button
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents nudID As System.Windows.Forms.NumericUpDown
    Friend WithEvents txtNazivRacun As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents dgvPorezPDV2 As System.Windows.Forms.DataGridView
    Friend WithEvents txtNaziv2 As System.Windows.Forms.TextBox
    Friend WithEvents btnOdustani2 As System.Windows.Forms.Button
    Friend WithEvents txtNazivRacun2 As System.Windows.Forms.TextBox
    Friend WithEvents btnNoviUnos2 As System.Windows.Forms.Button
    Friend WithEvents btnBrisi2 As System.Windows.Forms.Button
    Friend WithEvents nudPDVStopa2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents btnSpremi2 As System.Windows.Forms.Button
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents nudID2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents txtKategorija2 As System.Windows.Forms.TextBox
    Friend WithEvents txtVanjskiID As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents txtVanjskiID2 As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents cboDrzavaPovezivanja As System.Windows.Forms.ComboBox
    Friend WithEvents Label49 As System.Windows.Forms.Label
    Friend WithEvents ID2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Stopa2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Naziv2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Kategorija2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents NazivRacun2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents txtNaziv1 As System.Windows.Forms.TextBox
    Friend WithEvents nudStopa1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents nudID1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents cboDrzavaPovezivanja2 As System.Windows.Forms.ComboBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents cboPorezDrzave As System.Windows.Forms.ComboBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents dgvPorezMap As System.Windows.Forms.DataGridView
    Friend WithEvents btnBrisi1 As System.Windows.Forms.Button
    Friend WithEvents btnSpremi1 As System.Windows.Forms.Button
    Friend WithEvents id1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents IDDRZAVE As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Stopa1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Drzava As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PDVID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents StopaDrzava As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents chkNeoporezivo As System.Windows.Forms.CheckBox
    Friend WithEvents txtNeoporNapomena As System.Windows.Forms.TextBox
    Friend WithEvents broj As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents stopa As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents prer_stopa As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents naziv As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents kategorija As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents NazivRacun As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents aktivno As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents VanjskiID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents rb_ne As System.Windows.Forms.RadioButton
    Friend WithEvents rb_da As System.Windows.Forms.RadioButton
End Class
