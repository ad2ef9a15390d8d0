<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPOSPrinteri
    Inherits DevExpress.XtraEditors.XtraForm

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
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
        Dim DataGridViewCellStyle20 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle21 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle22 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle23 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle24 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle25 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle26 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle27 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle28 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle29 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle30 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPOSPrinteri))
        Dim DataGridViewCellStyle31 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.nudSlipBrojRedova = New System.Windows.Forms.NumericUpDown()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.txtESCSlipKrajPapira = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.nudFeedSlipHeader = New System.Windows.Forms.NumericUpDown()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.chkPrintajFooter = New System.Windows.Forms.CheckBox()
        Me.chkPrintajHeader = New System.Windows.Forms.CheckBox()
        Me.txtESCKontrolna = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.txtESCSlip = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txtESCSlika = New System.Windows.Forms.TextBox()
        Me.cboPrinteri = New System.Windows.Forms.ComboBox()
        Me.txtInit = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.nudFeed = New System.Windows.Forms.NumericUpDown()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtESCLadica = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtESCNoz = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtESCUnBold = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.nudZnakovaURedu = New System.Windows.Forms.NumericUpDown()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.nudID = New System.Windows.Forms.NumericUpDown()
        Me.btnOdustani = New System.Windows.Forms.Button()
        Me.btnNoviUnos = New System.Windows.Forms.Button()
        Me.btnBrisi = New System.Windows.Forms.Button()
        Me.btnSpremi = New System.Windows.Forms.Button()
        Me.txtESCBold = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.dgvPOSPrinteri = New System.Windows.Forms.DataGridView()
        Me.IDPrintera = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.NazivPrintera = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ZnakovaURedu = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ESCBold = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ESCUnBold = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ESCNoz = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ESCLadica = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Feed = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Init = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ESCSlika = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ESCSlip = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ESCKontrolna = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PrintajHeader = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.PrintajFooter = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.FeedSlipHeader = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ESCSlipKrajPapira = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SlipBrojRedova = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.POSPrinteriBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.RenveRiaDataSet = New SmartOffice.RenveRiaDataSet()
        Me.GroupBox1.SuspendLayout()
        CType(Me.nudSlipBrojRedova, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudFeedSlipHeader, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudFeed, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudZnakovaURedu, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudID, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        CType(Me.dgvPOSPrinteri, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.POSPrinteriBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RenveRiaDataSet, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox1.Controls.Add(Me.nudSlipBrojRedova)
        Me.GroupBox1.Controls.Add(Me.Label15)
        Me.GroupBox1.Controls.Add(Me.txtESCSlipKrajPapira)
        Me.GroupBox1.Controls.Add(Me.Label14)
        Me.GroupBox1.Controls.Add(Me.nudFeedSlipHeader)
        Me.GroupBox1.Controls.Add(Me.Label13)
        Me.GroupBox1.Controls.Add(Me.chkPrintajFooter)
        Me.GroupBox1.Controls.Add(Me.chkPrintajHeader)
        Me.GroupBox1.Controls.Add(Me.txtESCKontrolna)
        Me.GroupBox1.Controls.Add(Me.Label12)
        Me.GroupBox1.Controls.Add(Me.txtESCSlip)
        Me.GroupBox1.Controls.Add(Me.Label11)
        Me.GroupBox1.Controls.Add(Me.Label10)
        Me.GroupBox1.Controls.Add(Me.txtESCSlika)
        Me.GroupBox1.Controls.Add(Me.cboPrinteri)
        Me.GroupBox1.Controls.Add(Me.txtInit)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.nudFeed)
        Me.GroupBox1.Controls.Add(Me.Label9)
        Me.GroupBox1.Controls.Add(Me.txtESCLadica)
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Controls.Add(Me.txtESCNoz)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.txtESCUnBold)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.nudZnakovaURedu)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.nudID)
        Me.GroupBox1.Controls.Add(Me.btnOdustani)
        Me.GroupBox1.Controls.Add(Me.btnNoviUnos)
        Me.GroupBox1.Controls.Add(Me.btnBrisi)
        Me.GroupBox1.Controls.Add(Me.btnSpremi)
        Me.GroupBox1.Controls.Add(Me.txtESCBold)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.Label1)
        resources.ApplyResources(Me.GroupBox1, "GroupBox1")
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabStop = False
        '
        'nudSlipBrojRedova
        '
        resources.ApplyResources(Me.nudSlipBrojRedova, "nudSlipBrojRedova")
        Me.nudSlipBrojRedova.Maximum = New Decimal(New Integer() {99999999, 0, 0, 0})
        Me.nudSlipBrojRedova.Name = "nudSlipBrojRedova"
        '
        'Label15
        '
        resources.ApplyResources(Me.Label15, "Label15")
        Me.Label15.ForeColor = System.Drawing.Color.White
        Me.Label15.Name = "Label15"
        '
        'txtESCSlipKrajPapira
        '
        resources.ApplyResources(Me.txtESCSlipKrajPapira, "txtESCSlipKrajPapira")
        Me.txtESCSlipKrajPapira.Name = "txtESCSlipKrajPapira"
        '
        'Label14
        '
        resources.ApplyResources(Me.Label14, "Label14")
        Me.Label14.ForeColor = System.Drawing.Color.White
        Me.Label14.Name = "Label14"
        '
        'nudFeedSlipHeader
        '
        resources.ApplyResources(Me.nudFeedSlipHeader, "nudFeedSlipHeader")
        Me.nudFeedSlipHeader.Maximum = New Decimal(New Integer() {99999999, 0, 0, 0})
        Me.nudFeedSlipHeader.Name = "nudFeedSlipHeader"
        '
        'Label13
        '
        resources.ApplyResources(Me.Label13, "Label13")
        Me.Label13.ForeColor = System.Drawing.Color.White
        Me.Label13.Name = "Label13"
        '
        'chkPrintajFooter
        '
        resources.ApplyResources(Me.chkPrintajFooter, "chkPrintajFooter")
        Me.chkPrintajFooter.ForeColor = System.Drawing.Color.White
        Me.chkPrintajFooter.Name = "chkPrintajFooter"
        Me.chkPrintajFooter.UseVisualStyleBackColor = True
        '
        'chkPrintajHeader
        '
        resources.ApplyResources(Me.chkPrintajHeader, "chkPrintajHeader")
        Me.chkPrintajHeader.ForeColor = System.Drawing.Color.White
        Me.chkPrintajHeader.Name = "chkPrintajHeader"
        Me.chkPrintajHeader.UseVisualStyleBackColor = True
        '
        'txtESCKontrolna
        '
        resources.ApplyResources(Me.txtESCKontrolna, "txtESCKontrolna")
        Me.txtESCKontrolna.Name = "txtESCKontrolna"
        '
        'Label12
        '
        resources.ApplyResources(Me.Label12, "Label12")
        Me.Label12.ForeColor = System.Drawing.Color.White
        Me.Label12.Name = "Label12"
        '
        'txtESCSlip
        '
        resources.ApplyResources(Me.txtESCSlip, "txtESCSlip")
        Me.txtESCSlip.Name = "txtESCSlip"
        '
        'Label11
        '
        resources.ApplyResources(Me.Label11, "Label11")
        Me.Label11.ForeColor = System.Drawing.Color.White
        Me.Label11.Name = "Label11"
        '
        'Label10
        '
        resources.ApplyResources(Me.Label10, "Label10")
        Me.Label10.ForeColor = System.Drawing.Color.White
        Me.Label10.Name = "Label10"
        '
        'txtESCSlika
        '
        resources.ApplyResources(Me.txtESCSlika, "txtESCSlika")
        Me.txtESCSlika.Name = "txtESCSlika"
        '
        'cboPrinteri
        '
        Me.cboPrinteri.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.cboPrinteri, "cboPrinteri")
        Me.cboPrinteri.FormattingEnabled = True
        Me.cboPrinteri.Name = "cboPrinteri"
        '
        'txtInit
        '
        resources.ApplyResources(Me.txtInit, "txtInit")
        Me.txtInit.Name = "txtInit"
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.ForeColor = System.Drawing.Color.White
        Me.Label2.Name = "Label2"
        '
        'nudFeed
        '
        resources.ApplyResources(Me.nudFeed, "nudFeed")
        Me.nudFeed.Maximum = New Decimal(New Integer() {99999999, 0, 0, 0})
        Me.nudFeed.Name = "nudFeed"
        '
        'Label9
        '
        resources.ApplyResources(Me.Label9, "Label9")
        Me.Label9.ForeColor = System.Drawing.Color.White
        Me.Label9.Name = "Label9"
        '
        'txtESCLadica
        '
        resources.ApplyResources(Me.txtESCLadica, "txtESCLadica")
        Me.txtESCLadica.Name = "txtESCLadica"
        '
        'Label8
        '
        resources.ApplyResources(Me.Label8, "Label8")
        Me.Label8.ForeColor = System.Drawing.Color.White
        Me.Label8.Name = "Label8"
        '
        'txtESCNoz
        '
        resources.ApplyResources(Me.txtESCNoz, "txtESCNoz")
        Me.txtESCNoz.Name = "txtESCNoz"
        '
        'Label7
        '
        resources.ApplyResources(Me.Label7, "Label7")
        Me.Label7.ForeColor = System.Drawing.Color.White
        Me.Label7.Name = "Label7"
        '
        'txtESCUnBold
        '
        resources.ApplyResources(Me.txtESCUnBold, "txtESCUnBold")
        Me.txtESCUnBold.Name = "txtESCUnBold"
        '
        'Label6
        '
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.ForeColor = System.Drawing.Color.White
        Me.Label6.Name = "Label6"
        '
        'nudZnakovaURedu
        '
        resources.ApplyResources(Me.nudZnakovaURedu, "nudZnakovaURedu")
        Me.nudZnakovaURedu.Maximum = New Decimal(New Integer() {99999999, 0, 0, 0})
        Me.nudZnakovaURedu.Name = "nudZnakovaURedu"
        '
        'Label5
        '
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.ForeColor = System.Drawing.Color.White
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
        'txtESCBold
        '
        resources.ApplyResources(Me.txtESCBold, "txtESCBold")
        Me.txtESCBold.Name = "txtESCBold"
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.ForeColor = System.Drawing.Color.White
        Me.Label4.Name = "Label4"
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.ForeColor = System.Drawing.Color.White
        Me.Label3.Name = "Label3"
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
        Me.GroupBox2.Controls.Add(Me.dgvPOSPrinteri)
        resources.ApplyResources(Me.GroupBox2, "GroupBox2")
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.TabStop = False
        '
        'dgvPOSPrinteri
        '
        Me.dgvPOSPrinteri.AllowUserToAddRows = False
        Me.dgvPOSPrinteri.AllowUserToDeleteRows = False
        Me.dgvPOSPrinteri.AllowUserToResizeColumns = False
        Me.dgvPOSPrinteri.AllowUserToResizeRows = False
        Me.dgvPOSPrinteri.AutoGenerateColumns = False
        Me.dgvPOSPrinteri.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.dgvPOSPrinteri.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvPOSPrinteri.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.IDPrintera, Me.NazivPrintera, Me.ZnakovaURedu, Me.ESCBold, Me.ESCUnBold, Me.ESCNoz, Me.ESCLadica, Me.Feed, Me.Init, Me.ESCSlika, Me.ESCSlip, Me.ESCKontrolna, Me.PrintajHeader, Me.PrintajFooter, Me.FeedSlipHeader, Me.ESCSlipKrajPapira, Me.SlipBrojRedova})
        Me.dgvPOSPrinteri.Cursor = System.Windows.Forms.Cursors.Hand
        Me.dgvPOSPrinteri.DataSource = Me.POSPrinteriBindingSource
        DataGridViewCellStyle20.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle20.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle20.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        DataGridViewCellStyle20.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle20.SelectionBackColor = System.Drawing.Color.MidnightBlue
        DataGridViewCellStyle20.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle20.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvPOSPrinteri.DefaultCellStyle = DataGridViewCellStyle20
        resources.ApplyResources(Me.dgvPOSPrinteri, "dgvPOSPrinteri")
        Me.dgvPOSPrinteri.GridColor = System.Drawing.Color.LightSteelBlue
        Me.dgvPOSPrinteri.MultiSelect = False
        Me.dgvPOSPrinteri.Name = "dgvPOSPrinteri"
        Me.dgvPOSPrinteri.ReadOnly = True
        Me.dgvPOSPrinteri.RowHeadersVisible = False
        DataGridViewCellStyle21.ForeColor = System.Drawing.Color.MidnightBlue
        Me.dgvPOSPrinteri.RowsDefaultCellStyle = DataGridViewCellStyle21
        Me.dgvPOSPrinteri.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvPOSPrinteri.TabStop = False
        '
        'IDPrintera
        '
        Me.IDPrintera.DataPropertyName = "IDPrintera"
        DataGridViewCellStyle22.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.IDPrintera.DefaultCellStyle = DataGridViewCellStyle22
        resources.ApplyResources(Me.IDPrintera, "IDPrintera")
        Me.IDPrintera.Name = "IDPrintera"
        Me.IDPrintera.ReadOnly = True
        '
        'NazivPrintera
        '
        Me.NazivPrintera.DataPropertyName = "NazivPrintera"
        DataGridViewCellStyle23.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.NazivPrintera.DefaultCellStyle = DataGridViewCellStyle23
        resources.ApplyResources(Me.NazivPrintera, "NazivPrintera")
        Me.NazivPrintera.Name = "NazivPrintera"
        Me.NazivPrintera.ReadOnly = True
        '
        'ZnakovaURedu
        '
        Me.ZnakovaURedu.DataPropertyName = "ZnakovaURedu"
        DataGridViewCellStyle24.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.ZnakovaURedu.DefaultCellStyle = DataGridViewCellStyle24
        resources.ApplyResources(Me.ZnakovaURedu, "ZnakovaURedu")
        Me.ZnakovaURedu.Name = "ZnakovaURedu"
        Me.ZnakovaURedu.ReadOnly = True
        '
        'ESCBold
        '
        Me.ESCBold.DataPropertyName = "ESCBold"
        DataGridViewCellStyle25.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.ESCBold.DefaultCellStyle = DataGridViewCellStyle25
        resources.ApplyResources(Me.ESCBold, "ESCBold")
        Me.ESCBold.Name = "ESCBold"
        Me.ESCBold.ReadOnly = True
        '
        'ESCUnBold
        '
        Me.ESCUnBold.DataPropertyName = "ESCUnBold"
        DataGridViewCellStyle26.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.ESCUnBold.DefaultCellStyle = DataGridViewCellStyle26
        resources.ApplyResources(Me.ESCUnBold, "ESCUnBold")
        Me.ESCUnBold.Name = "ESCUnBold"
        Me.ESCUnBold.ReadOnly = True
        '
        'ESCNoz
        '
        Me.ESCNoz.DataPropertyName = "ESCNoz"
        DataGridViewCellStyle27.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.ESCNoz.DefaultCellStyle = DataGridViewCellStyle27
        resources.ApplyResources(Me.ESCNoz, "ESCNoz")
        Me.ESCNoz.Name = "ESCNoz"
        Me.ESCNoz.ReadOnly = True
        '
        'ESCLadica
        '
        Me.ESCLadica.DataPropertyName = "ESCLadica"
        DataGridViewCellStyle28.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.ESCLadica.DefaultCellStyle = DataGridViewCellStyle28
        resources.ApplyResources(Me.ESCLadica, "ESCLadica")
        Me.ESCLadica.Name = "ESCLadica"
        Me.ESCLadica.ReadOnly = True
        '
        'Feed
        '
        Me.Feed.DataPropertyName = "Feed"
        DataGridViewCellStyle29.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Feed.DefaultCellStyle = DataGridViewCellStyle29
        resources.ApplyResources(Me.Feed, "Feed")
        Me.Feed.Name = "Feed"
        Me.Feed.ReadOnly = True
        '
        'Init
        '
        Me.Init.DataPropertyName = "Init"
        DataGridViewCellStyle30.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.Init.DefaultCellStyle = DataGridViewCellStyle30
        resources.ApplyResources(Me.Init, "Init")
        Me.Init.Name = "Init"
        Me.Init.ReadOnly = True
        '
        'ESCSlika
        '
        Me.ESCSlika.DataPropertyName = "ESCSlika"
        DataGridViewCellStyle31.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.ESCSlika.DefaultCellStyle = DataGridViewCellStyle31
        resources.ApplyResources(Me.ESCSlika, "ESCSlika")
        Me.ESCSlika.Name = "ESCSlika"
        Me.ESCSlika.ReadOnly = True
        '
        'ESCSlip
        '
        Me.ESCSlip.DataPropertyName = "ESCSlip"
        resources.ApplyResources(Me.ESCSlip, "ESCSlip")
        Me.ESCSlip.Name = "ESCSlip"
        Me.ESCSlip.ReadOnly = True
        '
        'ESCKontrolna
        '
        Me.ESCKontrolna.DataPropertyName = "ESCKontrolna"
        resources.ApplyResources(Me.ESCKontrolna, "ESCKontrolna")
        Me.ESCKontrolna.Name = "ESCKontrolna"
        Me.ESCKontrolna.ReadOnly = True
        '
        'PrintajHeader
        '
        Me.PrintajHeader.DataPropertyName = "PrintajHeader"
        resources.ApplyResources(Me.PrintajHeader, "PrintajHeader")
        Me.PrintajHeader.Name = "PrintajHeader"
        Me.PrintajHeader.ReadOnly = True
        '
        'PrintajFooter
        '
        Me.PrintajFooter.DataPropertyName = "PrintajFooter"
        resources.ApplyResources(Me.PrintajFooter, "PrintajFooter")
        Me.PrintajFooter.Name = "PrintajFooter"
        Me.PrintajFooter.ReadOnly = True
        '
        'FeedSlipHeader
        '
        Me.FeedSlipHeader.DataPropertyName = "FeedSlipHeader"
        resources.ApplyResources(Me.FeedSlipHeader, "FeedSlipHeader")
        Me.FeedSlipHeader.Name = "FeedSlipHeader"
        Me.FeedSlipHeader.ReadOnly = True
        '
        'ESCSlipKrajPapira
        '
        Me.ESCSlipKrajPapira.DataPropertyName = "ESCSlipKrajPapira"
        resources.ApplyResources(Me.ESCSlipKrajPapira, "ESCSlipKrajPapira")
        Me.ESCSlipKrajPapira.Name = "ESCSlipKrajPapira"
        Me.ESCSlipKrajPapira.ReadOnly = True
        '
        'SlipBrojRedova
        '
        Me.SlipBrojRedova.DataPropertyName = "SlipBrojRedova"
        resources.ApplyResources(Me.SlipBrojRedova, "SlipBrojRedova")
        Me.SlipBrojRedova.Name = "SlipBrojRedova"
        Me.SlipBrojRedova.ReadOnly = True
        '
        'POSPrinteriBindingSource
        '
        Me.POSPrinteriBindingSource.DataMember = "POSPrinteri"
        Me.POSPrinteriBindingSource.DataSource = Me.RenveRiaDataSet
        '
        'RenveRiaDataSet
        '
        Me.RenveRiaDataSet.DataSetName = "RenveRiaDataSet"
        Me.RenveRiaDataSet.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'frmPOSPrinteri
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightSlateGray
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.Name = "frmPOSPrinteri"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.nudSlipBrojRedova, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudFeedSlipHeader, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudFeed, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudZnakovaURedu, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudID, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        CType(Me.dgvPOSPrinteri, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.POSPrinteriBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RenveRiaDataSet, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents nudID As System.Windows.Forms.NumericUpDown
    Friend WithEvents btnOdustani As System.Windows.Forms.Button
    Friend WithEvents btnNoviUnos As System.Windows.Forms.Button
    Friend WithEvents btnBrisi As System.Windows.Forms.Button
    Friend WithEvents btnSpremi As System.Windows.Forms.Button
    Friend WithEvents txtESCBold As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents nudZnakovaURedu As System.Windows.Forms.NumericUpDown
    Friend WithEvents txtInit As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents nudFeed As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtESCLadica As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtESCNoz As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtESCUnBold As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents dgvPOSPrinteri As System.Windows.Forms.DataGridView
    Friend WithEvents POSPrinteriBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents RenveRiaDataSet As SmartOffice.RenveRiaDataSet
    Friend WithEvents cboPrinteri As System.Windows.Forms.ComboBox
    Friend WithEvents txtESCSlika As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txtESCSlip As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents txtESCKontrolna As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents chkPrintajFooter As System.Windows.Forms.CheckBox
    Friend WithEvents chkPrintajHeader As System.Windows.Forms.CheckBox
    Friend WithEvents nudFeedSlipHeader As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents nudSlipBrojRedova As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents txtESCSlipKrajPapira As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents IDPrintera As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents NazivPrintera As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ZnakovaURedu As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ESCBold As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ESCUnBold As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ESCNoz As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ESCLadica As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Feed As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Init As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ESCSlika As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ESCSlip As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ESCKontrolna As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PrintajHeader As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents PrintajFooter As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents FeedSlipHeader As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ESCSlipKrajPapira As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents SlipBrojRedova As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
