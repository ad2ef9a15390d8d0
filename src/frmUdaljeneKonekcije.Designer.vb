<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmUdaljeneKonekcije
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmUdaljeneKonekcije))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.btnAzurirajIDDB = New System.Windows.Forms.Button()
        Me.btnDozvole = New System.Windows.Forms.Button()
        Me.btnBrisi = New System.Windows.Forms.Button()
        Me.btnSpremi = New System.Windows.Forms.Button()
        Me.btnOdustani = New System.Windows.Forms.Button()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.dgv = New System.Windows.Forms.DataGridView()
        Me.ID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Naziv = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.MT = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.BrBrivovik = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Centrala = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.SmartComm = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.SmartCommRun = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.BazaMT = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Server = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Baza = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.KorisnickoIme = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Lozinka = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Port = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.AzurirajMaticnePodatke = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.CitajZalihu = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.SlanjeDirektnaKomunikacija = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.IDDB = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GoogleDiskPath = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Server2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Port2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.nudPort = New System.Windows.Forms.NumericUpDown()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.txtLozinka = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.txtKorisnickoIme = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.txtBaza = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.txtServer = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.chkAzurirajMaticnePodatke = New System.Windows.Forms.CheckBox()
        Me.chkCitajZalihu = New System.Windows.Forms.CheckBox()
        Me.nudID = New System.Windows.Forms.NumericUpDown()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.chkSlanjePodataka = New System.Windows.Forms.CheckBox()
        Me.cboKasa = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cboMT = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.chkCentrala = New System.Windows.Forms.CheckBox()
        Me.txtGoogleDisk = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.btnGoogleDiskPath = New System.Windows.Forms.Button()
        Me.txtIDDB = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtServer2 = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.nudPort2 = New System.Windows.Forms.NumericUpDown()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtNaziv = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.chkBazaMT = New System.Windows.Forms.CheckBox()
        Me.chkSmartCommRun = New System.Windows.Forms.CheckBox()
        Me.btnGlavnaDB = New System.Windows.Forms.Button()
        Me.txtIDDB_GLAVNA = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.dgv, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudPort, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudID, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudPort2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.btnAzurirajIDDB)
        Me.GroupBox1.Controls.Add(Me.btnDozvole)
        Me.GroupBox1.Controls.Add(Me.btnBrisi)
        Me.GroupBox1.Controls.Add(Me.btnSpremi)
        Me.GroupBox1.Controls.Add(Me.btnOdustani)
        resources.ApplyResources(Me.GroupBox1, "GroupBox1")
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabStop = False
        '
        'btnAzurirajIDDB
        '
        Me.btnAzurirajIDDB.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnAzurirajIDDB.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnAzurirajIDDB.ForeColor = System.Drawing.Color.MidnightBlue
        Me.btnAzurirajIDDB.Image = My.Resources.Resources.db21
        resources.ApplyResources(Me.btnAzurirajIDDB, "btnAzurirajIDDB")
        Me.btnAzurirajIDDB.Name = "btnAzurirajIDDB"
        Me.btnAzurirajIDDB.TabStop = False
        Me.btnAzurirajIDDB.UseVisualStyleBackColor = True
        '
        'btnDozvole
        '
        Me.btnDozvole.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnDozvole.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnDozvole.ForeColor = System.Drawing.Color.Navy
        Me.btnDozvole.Image = My.Resources.Resources.branch
        resources.ApplyResources(Me.btnDozvole, "btnDozvole")
        Me.btnDozvole.Name = "btnDozvole"
        Me.btnDozvole.UseVisualStyleBackColor = True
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
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.dgv)
        resources.ApplyResources(Me.GroupBox2, "GroupBox2")
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.TabStop = False
        '
        'dgv
        '
        Me.dgv.AllowUserToAddRows = False
        Me.dgv.AllowUserToDeleteRows = False
        Me.dgv.AllowUserToResizeColumns = False
        Me.dgv.AllowUserToResizeRows = False
        Me.dgv.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgv.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.dgv.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgv.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ID, Me.Naziv, Me.MT, Me.BrBrivovik, Me.Centrala, Me.SmartComm, Me.SmartCommRun, Me.BazaMT, Me.Server, Me.Baza, Me.KorisnickoIme, Me.Lozinka, Me.Port, Me.AzurirajMaticnePodatke, Me.CitajZalihu, Me.SlanjeDirektnaKomunikacija, Me.IDDB, Me.GoogleDiskPath, Me.Server2, Me.Port2})
        Me.dgv.Cursor = System.Windows.Forms.Cursors.Hand
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle6.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        DataGridViewCellStyle6.ForeColor = System.Drawing.Color.MidnightBlue
        DataGridViewCellStyle6.SelectionBackColor = System.Drawing.Color.MidnightBlue
        DataGridViewCellStyle6.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle6.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgv.DefaultCellStyle = DataGridViewCellStyle6
        resources.ApplyResources(Me.dgv, "dgv")
        Me.dgv.GridColor = System.Drawing.Color.LightSteelBlue
        Me.dgv.MultiSelect = False
        Me.dgv.Name = "dgv"
        Me.dgv.ReadOnly = True
        Me.dgv.RowHeadersVisible = False
        Me.dgv.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgv.TabStop = False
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
        resources.ApplyResources(Me.Naziv, "Naziv")
        Me.Naziv.Name = "Naziv"
        Me.Naziv.ReadOnly = True
        '
        'MT
        '
        Me.MT.DataPropertyName = "MT"
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle2.Format = "0"
        DataGridViewCellStyle2.NullValue = "0"
        Me.MT.DefaultCellStyle = DataGridViewCellStyle2
        resources.ApplyResources(Me.MT, "MT")
        Me.MT.Name = "MT"
        Me.MT.ReadOnly = True
        Me.MT.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'BrBrivovik
        '
        Me.BrBrivovik.DataPropertyName = "BrBrivovik"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle3.Format = "0"
        DataGridViewCellStyle3.NullValue = "0"
        Me.BrBrivovik.DefaultCellStyle = DataGridViewCellStyle3
        resources.ApplyResources(Me.BrBrivovik, "BrBrivovik")
        Me.BrBrivovik.Name = "BrBrivovik"
        Me.BrBrivovik.ReadOnly = True
        Me.BrBrivovik.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Centrala
        '
        Me.Centrala.DataPropertyName = "Centrala"
        resources.ApplyResources(Me.Centrala, "Centrala")
        Me.Centrala.Name = "Centrala"
        Me.Centrala.ReadOnly = True
        '
        'SmartComm
        '
        Me.SmartComm.DataPropertyName = "SmartComm"
        resources.ApplyResources(Me.SmartComm, "SmartComm")
        Me.SmartComm.Name = "SmartComm"
        Me.SmartComm.ReadOnly = True
        '
        'SmartCommRun
        '
        Me.SmartCommRun.DataPropertyName = "SmartCommRun"
        resources.ApplyResources(Me.SmartCommRun, "SmartCommRun")
        Me.SmartCommRun.Name = "SmartCommRun"
        Me.SmartCommRun.ReadOnly = True
        '
        'BazaMT
        '
        Me.BazaMT.DataPropertyName = "MTGlavnaDB"
        resources.ApplyResources(Me.BazaMT, "BazaMT")
        Me.BazaMT.Name = "BazaMT"
        Me.BazaMT.ReadOnly = True
        '
        'Server
        '
        Me.Server.DataPropertyName = "Server"
        resources.ApplyResources(Me.Server, "Server")
        Me.Server.Name = "Server"
        Me.Server.ReadOnly = True
        Me.Server.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Baza
        '
        Me.Baza.DataPropertyName = "Baza"
        resources.ApplyResources(Me.Baza, "Baza")
        Me.Baza.Name = "Baza"
        Me.Baza.ReadOnly = True
        Me.Baza.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'KorisnickoIme
        '
        Me.KorisnickoIme.DataPropertyName = "KorisnickoIme"
        resources.ApplyResources(Me.KorisnickoIme, "KorisnickoIme")
        Me.KorisnickoIme.Name = "KorisnickoIme"
        Me.KorisnickoIme.ReadOnly = True
        Me.KorisnickoIme.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Lozinka
        '
        Me.Lozinka.DataPropertyName = "Lozinka"
        resources.ApplyResources(Me.Lozinka, "Lozinka")
        Me.Lozinka.Name = "Lozinka"
        Me.Lozinka.ReadOnly = True
        Me.Lozinka.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Port
        '
        Me.Port.DataPropertyName = "Port"
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Port.DefaultCellStyle = DataGridViewCellStyle4
        resources.ApplyResources(Me.Port, "Port")
        Me.Port.Name = "Port"
        Me.Port.ReadOnly = True
        Me.Port.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'AzurirajMaticnePodatke
        '
        Me.AzurirajMaticnePodatke.DataPropertyName = "AzurirajMaticnePodatke"
        resources.ApplyResources(Me.AzurirajMaticnePodatke, "AzurirajMaticnePodatke")
        Me.AzurirajMaticnePodatke.Name = "AzurirajMaticnePodatke"
        Me.AzurirajMaticnePodatke.ReadOnly = True
        '
        'CitajZalihu
        '
        Me.CitajZalihu.DataPropertyName = "CitajZalihu"
        resources.ApplyResources(Me.CitajZalihu, "CitajZalihu")
        Me.CitajZalihu.Name = "CitajZalihu"
        Me.CitajZalihu.ReadOnly = True
        '
        'SlanjeDirektnaKomunikacija
        '
        Me.SlanjeDirektnaKomunikacija.DataPropertyName = "SlanjeDirektnaKomunikacija"
        resources.ApplyResources(Me.SlanjeDirektnaKomunikacija, "SlanjeDirektnaKomunikacija")
        Me.SlanjeDirektnaKomunikacija.Name = "SlanjeDirektnaKomunikacija"
        Me.SlanjeDirektnaKomunikacija.ReadOnly = True
        '
        'IDDB
        '
        Me.IDDB.DataPropertyName = "IDDB"
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle5.BackColor = System.Drawing.Color.Red
        DataGridViewCellStyle5.ForeColor = System.Drawing.Color.White
        Me.IDDB.DefaultCellStyle = DataGridViewCellStyle5
        resources.ApplyResources(Me.IDDB, "IDDB")
        Me.IDDB.Name = "IDDB"
        Me.IDDB.ReadOnly = True
        Me.IDDB.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'GoogleDiskPath
        '
        Me.GoogleDiskPath.DataPropertyName = "GoogleDiskPath"
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.GoogleDiskPath.DefaultCellStyle = DataGridViewCellStyle7
        resources.ApplyResources(Me.GoogleDiskPath, "GoogleDiskPath")
        Me.GoogleDiskPath.Name = "GoogleDiskPath"
        Me.GoogleDiskPath.ReadOnly = True
        Me.GoogleDiskPath.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Server2
        '
        Me.Server2.DataPropertyName = "Server2"
        resources.ApplyResources(Me.Server2, "Server2")
        Me.Server2.Name = "Server2"
        Me.Server2.ReadOnly = True
        Me.Server2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Port2
        '
        Me.Port2.DataPropertyName = "Port2"
        resources.ApplyResources(Me.Port2, "Port2")
        Me.Port2.Name = "Port2"
        Me.Port2.ReadOnly = True
        Me.Port2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'nudPort
        '
        resources.ApplyResources(Me.nudPort, "nudPort")
        Me.nudPort.Maximum = New Decimal(New Integer() {99999999, 0, 0, 0})
        Me.nudPort.Name = "nudPort"
        Me.nudPort.Value = New Decimal(New Integer() {41433, 0, 0, 0})
        '
        'Label17
        '
        resources.ApplyResources(Me.Label17, "Label17")
        Me.Label17.BackColor = System.Drawing.Color.Transparent
        Me.Label17.ForeColor = System.Drawing.Color.White
        Me.Label17.Name = "Label17"
        '
        'txtLozinka
        '
        resources.ApplyResources(Me.txtLozinka, "txtLozinka")
        Me.txtLozinka.Name = "txtLozinka"
        '
        'Label16
        '
        resources.ApplyResources(Me.Label16, "Label16")
        Me.Label16.BackColor = System.Drawing.Color.Transparent
        Me.Label16.ForeColor = System.Drawing.Color.White
        Me.Label16.Name = "Label16"
        '
        'txtKorisnickoIme
        '
        resources.ApplyResources(Me.txtKorisnickoIme, "txtKorisnickoIme")
        Me.txtKorisnickoIme.Name = "txtKorisnickoIme"
        '
        'Label15
        '
        resources.ApplyResources(Me.Label15, "Label15")
        Me.Label15.BackColor = System.Drawing.Color.Transparent
        Me.Label15.ForeColor = System.Drawing.Color.White
        Me.Label15.Name = "Label15"
        '
        'txtBaza
        '
        resources.ApplyResources(Me.txtBaza, "txtBaza")
        Me.txtBaza.Name = "txtBaza"
        '
        'Label14
        '
        resources.ApplyResources(Me.Label14, "Label14")
        Me.Label14.BackColor = System.Drawing.Color.Transparent
        Me.Label14.ForeColor = System.Drawing.Color.White
        Me.Label14.Name = "Label14"
        '
        'txtServer
        '
        resources.ApplyResources(Me.txtServer, "txtServer")
        Me.txtServer.Name = "txtServer"
        '
        'Label13
        '
        resources.ApplyResources(Me.Label13, "Label13")
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        Me.Label13.ForeColor = System.Drawing.Color.White
        Me.Label13.Name = "Label13"
        '
        'chkAzurirajMaticnePodatke
        '
        resources.ApplyResources(Me.chkAzurirajMaticnePodatke, "chkAzurirajMaticnePodatke")
        Me.chkAzurirajMaticnePodatke.Cursor = System.Windows.Forms.Cursors.Hand
        Me.chkAzurirajMaticnePodatke.ForeColor = System.Drawing.Color.White
        Me.chkAzurirajMaticnePodatke.Name = "chkAzurirajMaticnePodatke"
        Me.chkAzurirajMaticnePodatke.UseVisualStyleBackColor = True
        '
        'chkCitajZalihu
        '
        resources.ApplyResources(Me.chkCitajZalihu, "chkCitajZalihu")
        Me.chkCitajZalihu.Cursor = System.Windows.Forms.Cursors.Hand
        Me.chkCitajZalihu.ForeColor = System.Drawing.Color.White
        Me.chkCitajZalihu.Name = "chkCitajZalihu"
        Me.chkCitajZalihu.UseVisualStyleBackColor = True
        '
        'nudID
        '
        resources.ApplyResources(Me.nudID, "nudID")
        Me.nudID.Maximum = New Decimal(New Integer() {-1486618625, 232830643, 0, 0})
        Me.nudID.Name = "nudID"
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Name = "Label1"
        '
        'chkSlanjePodataka
        '
        resources.ApplyResources(Me.chkSlanjePodataka, "chkSlanjePodataka")
        Me.chkSlanjePodataka.Cursor = System.Windows.Forms.Cursors.Hand
        Me.chkSlanjePodataka.ForeColor = System.Drawing.Color.White
        Me.chkSlanjePodataka.Name = "chkSlanjePodataka"
        Me.chkSlanjePodataka.UseVisualStyleBackColor = True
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
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.ForeColor = System.Drawing.Color.White
        Me.Label2.Name = "Label2"
        '
        'chkCentrala
        '
        resources.ApplyResources(Me.chkCentrala, "chkCentrala")
        Me.chkCentrala.Cursor = System.Windows.Forms.Cursors.Hand
        Me.chkCentrala.ForeColor = System.Drawing.Color.White
        Me.chkCentrala.Name = "chkCentrala"
        Me.chkCentrala.UseVisualStyleBackColor = True
        '
        'txtGoogleDisk
        '
        resources.ApplyResources(Me.txtGoogleDisk, "txtGoogleDisk")
        Me.txtGoogleDisk.Name = "txtGoogleDisk"
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.ForeColor = System.Drawing.Color.White
        Me.Label4.Name = "Label4"
        '
        'btnGoogleDiskPath
        '
        Me.btnGoogleDiskPath.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.btnGoogleDiskPath, "btnGoogleDiskPath")
        Me.btnGoogleDiskPath.Image = My.Resources.Resources.zoom_1
        Me.btnGoogleDiskPath.Name = "btnGoogleDiskPath"
        Me.btnGoogleDiskPath.UseVisualStyleBackColor = True
        '
        'txtIDDB
        '
        Me.txtIDDB.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.txtIDDB.ForeColor = System.Drawing.Color.White
        resources.ApplyResources(Me.txtIDDB, "txtIDDB")
        Me.txtIDDB.Name = "txtIDDB"
        Me.txtIDDB.ReadOnly = True
        '
        'Label5
        '
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.ForeColor = System.Drawing.Color.White
        Me.Label5.Name = "Label5"
        '
        'txtServer2
        '
        resources.ApplyResources(Me.txtServer2, "txtServer2")
        Me.txtServer2.Name = "txtServer2"
        '
        'Label6
        '
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.ForeColor = System.Drawing.Color.White
        Me.Label6.Name = "Label6"
        '
        'nudPort2
        '
        resources.ApplyResources(Me.nudPort2, "nudPort2")
        Me.nudPort2.Maximum = New Decimal(New Integer() {99999999, 0, 0, 0})
        Me.nudPort2.Name = "nudPort2"
        Me.nudPort2.Value = New Decimal(New Integer() {41433, 0, 0, 0})
        '
        'Label7
        '
        resources.ApplyResources(Me.Label7, "Label7")
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.ForeColor = System.Drawing.Color.White
        Me.Label7.Name = "Label7"
        '
        'txtNaziv
        '
        resources.ApplyResources(Me.txtNaziv, "txtNaziv")
        Me.txtNaziv.Name = "txtNaziv"
        '
        'Label8
        '
        resources.ApplyResources(Me.Label8, "Label8")
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.ForeColor = System.Drawing.Color.White
        Me.Label8.Name = "Label8"
        '
        'chkBazaMT
        '
        resources.ApplyResources(Me.chkBazaMT, "chkBazaMT")
        Me.chkBazaMT.Cursor = System.Windows.Forms.Cursors.Hand
        Me.chkBazaMT.ForeColor = System.Drawing.Color.White
        Me.chkBazaMT.Name = "chkBazaMT"
        Me.chkBazaMT.UseVisualStyleBackColor = True
        '
        'chkSmartCommRun
        '
        resources.ApplyResources(Me.chkSmartCommRun, "chkSmartCommRun")
        Me.chkSmartCommRun.Cursor = System.Windows.Forms.Cursors.Hand
        Me.chkSmartCommRun.ForeColor = System.Drawing.Color.White
        Me.chkSmartCommRun.Name = "chkSmartCommRun"
        Me.chkSmartCommRun.UseVisualStyleBackColor = True
        '
        'btnGlavnaDB
        '
        Me.btnGlavnaDB.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnGlavnaDB.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnGlavnaDB.ForeColor = System.Drawing.Color.Navy
        resources.ApplyResources(Me.btnGlavnaDB, "btnGlavnaDB")
        Me.btnGlavnaDB.Name = "btnGlavnaDB"
        Me.btnGlavnaDB.UseVisualStyleBackColor = True
        '
        'txtIDDB_GLAVNA
        '
        Me.txtIDDB_GLAVNA.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.txtIDDB_GLAVNA.ForeColor = System.Drawing.Color.White
        resources.ApplyResources(Me.txtIDDB_GLAVNA, "txtIDDB_GLAVNA")
        Me.txtIDDB_GLAVNA.Name = "txtIDDB_GLAVNA"
        Me.txtIDDB_GLAVNA.ReadOnly = True
        '
        'Label9
        '
        resources.ApplyResources(Me.Label9, "Label9")
        Me.Label9.ForeColor = System.Drawing.Color.White
        Me.Label9.Name = "Label9"
        '
        'frmUdaljeneKonekcije
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightSlateGray
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.txtIDDB_GLAVNA)
        Me.Controls.Add(Me.btnGlavnaDB)
        Me.Controls.Add(Me.chkSmartCommRun)
        Me.Controls.Add(Me.chkBazaMT)
        Me.Controls.Add(Me.txtNaziv)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.nudPort2)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.txtServer2)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.txtIDDB)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.btnGoogleDiskPath)
        Me.Controls.Add(Me.txtGoogleDisk)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.chkCentrala)
        Me.Controls.Add(Me.cboKasa)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.cboMT)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.chkSlanjePodataka)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.nudID)
        Me.Controls.Add(Me.chkCitajZalihu)
        Me.Controls.Add(Me.chkAzurirajMaticnePodatke)
        Me.Controls.Add(Me.nudPort)
        Me.Controls.Add(Me.Label17)
        Me.Controls.Add(Me.txtLozinka)
        Me.Controls.Add(Me.Label16)
        Me.Controls.Add(Me.txtKorisnickoIme)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.txtBaza)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.txtServer)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.Name = "frmUdaljeneKonekcije"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        CType(Me.dgv, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudPort, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudID, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudPort2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents btnBrisi As System.Windows.Forms.Button
    Friend WithEvents btnSpremi As System.Windows.Forms.Button
    Friend WithEvents btnOdustani As System.Windows.Forms.Button
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents dgv As System.Windows.Forms.DataGridView
    Friend WithEvents nudPort As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents txtLozinka As System.Windows.Forms.TextBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents txtKorisnickoIme As System.Windows.Forms.TextBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents txtBaza As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents txtServer As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents chkAzurirajMaticnePodatke As System.Windows.Forms.CheckBox
    Friend WithEvents chkCitajZalihu As System.Windows.Forms.CheckBox
    Friend WithEvents nudID As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents chkSlanjePodataka As System.Windows.Forms.CheckBox
    Friend WithEvents cboKasa As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cboMT As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents chkCentrala As System.Windows.Forms.CheckBox
    Friend WithEvents txtGoogleDisk As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents btnGoogleDiskPath As System.Windows.Forms.Button
    Friend WithEvents txtIDDB As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtServer2 As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents nudPort2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtNaziv As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents btnDozvole As System.Windows.Forms.Button
    Friend WithEvents chkBazaMT As System.Windows.Forms.CheckBox
    Friend WithEvents chkSmartCommRun As System.Windows.Forms.CheckBox
    Friend WithEvents ID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Naziv As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents MT As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents BrBrivovik As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Centrala As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents SmartComm As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents SmartCommRun As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents BazaMT As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Server As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Baza As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents KorisnickoIme As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Lozinka As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Port As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents AzurirajMaticnePodatke As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents CitajZalihu As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents SlanjeDirektnaKomunikacija As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents IDDB As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents GoogleDiskPath As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Server2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Port2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents btnGlavnaDB As System.Windows.Forms.Button
    Friend WithEvents txtIDDB_GLAVNA As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents btnAzurirajIDDB As System.Windows.Forms.Button
End Class
