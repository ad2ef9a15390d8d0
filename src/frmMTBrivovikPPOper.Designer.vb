<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMTBrivovikPPOper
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMTBrivovikPPOper))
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
        Dim DataGridViewCellStyle17 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.btnNoviUnos = New System.Windows.Forms.Button()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.dgvMT = New System.Windows.Forms.DataGridView()
        Me.MT = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.NazivMT = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.IDMTVanjski = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Adresa = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PTT = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Grad = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Drzava = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Tel1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Tel2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Fax = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Vrsta = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Centrala = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.KreiranjeDok = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.MSUlazZaliha = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.PorukaRacun = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Aktivan = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.MTBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.RenveRiaDataSet = New SmartOffice.RenveRiaDataSet()
        Me.gbPP = New System.Windows.Forms.GroupBox()
        Me.btnNoviUnosPP = New System.Windows.Forms.Button()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.dgvPP = New System.Windows.Forms.DataGridView()
        Me.OdabirPP = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.PPNaziv = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Stopa = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.MTPP = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PPID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PrerStopa = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.MTNaziv = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.MTPPBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.btnKopiranjeOpcija = New System.Windows.Forms.Button()
        Me.btnNoviUnosOper = New System.Windows.Forms.Button()
        Me.btnIspisOper = New System.Windows.Forms.Button()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.txtPretragaPoImenu = New System.Windows.Forms.TextBox()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.dgvOperateri = New System.Windows.Forms.DataGridView()
        Me.OdabirMT = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.ID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Sifra = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ImeOperatera = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.UserName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Pwd = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.AD = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.KratkaSifra = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.OperateriBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.btnOdustani = New System.Windows.Forms.Button()
        Me.btnSpremi = New System.Windows.Forms.Button()
        Me.gbBrivovik = New System.Windows.Forms.GroupBox()
        Me.btnNoviUnosBrivovik = New System.Windows.Forms.Button()
        Me.pnlBrivovik = New System.Windows.Forms.Panel()
        Me.dgvBrivovik = New System.Windows.Forms.DataGridView()
        Me.NazivBrivovik = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.BrBrivovik = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.POSPrinterID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.MTKasa = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.OdabirKasa = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.BrivovikBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.PoreziPPBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.GroupBox1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.dgvMT, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MTBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RenveRiaDataSet, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbPP.SuspendLayout()
        Me.Panel2.SuspendLayout()
        CType(Me.dgvPP, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MTPPBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox3.SuspendLayout()
        Me.Panel3.SuspendLayout()
        CType(Me.dgvOperateri, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.OperateriBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox4.SuspendLayout()
        Me.gbBrivovik.SuspendLayout()
        Me.pnlBrivovik.SuspendLayout()
        CType(Me.dgvBrivovik, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BrivovikBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PoreziPPBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.GroupBox1, "GroupBox1")
        Me.GroupBox1.Controls.Add(Me.btnNoviUnos)
        Me.GroupBox1.Controls.Add(Me.Panel1)
        Me.GroupBox1.ForeColor = System.Drawing.Color.White
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabStop = False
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
        'Panel1
        '
        resources.ApplyResources(Me.Panel1, "Panel1")
        Me.Panel1.Controls.Add(Me.dgvMT)
        Me.Panel1.Name = "Panel1"
        '
        'dgvMT
        '
        Me.dgvMT.AllowUserToAddRows = False
        Me.dgvMT.AllowUserToDeleteRows = False
        Me.dgvMT.AllowUserToResizeColumns = False
        Me.dgvMT.AllowUserToResizeRows = False
        Me.dgvMT.AutoGenerateColumns = False
        Me.dgvMT.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.dgvMT.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvMT.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.MT, Me.NazivMT, Me.IDMTVanjski, Me.Adresa, Me.PTT, Me.Grad, Me.Drzava, Me.Tel1, Me.Tel2, Me.Fax, Me.Vrsta, Me.Centrala, Me.KreiranjeDok, Me.MSUlazZaliha, Me.PorukaRacun, Me.Aktivan})
        Me.dgvMT.Cursor = System.Windows.Forms.Cursors.Hand
        Me.dgvMT.DataSource = Me.MTBindingSource
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.Color.MidnightBlue
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvMT.DefaultCellStyle = DataGridViewCellStyle1
        resources.ApplyResources(Me.dgvMT, "dgvMT")
        Me.dgvMT.GridColor = System.Drawing.Color.LightSteelBlue
        Me.dgvMT.MultiSelect = False
        Me.dgvMT.Name = "dgvMT"
        Me.dgvMT.ReadOnly = True
        Me.dgvMT.RowHeadersVisible = False
        DataGridViewCellStyle2.ForeColor = System.Drawing.Color.MidnightBlue
        Me.dgvMT.RowsDefaultCellStyle = DataGridViewCellStyle2
        Me.dgvMT.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvMT.TabStop = False
        '
        'MT
        '
        Me.MT.DataPropertyName = "MT"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.MT.DefaultCellStyle = DataGridViewCellStyle3
        resources.ApplyResources(Me.MT, "MT")
        Me.MT.Name = "MT"
        Me.MT.ReadOnly = True
        '
        'NazivMT
        '
        Me.NazivMT.DataPropertyName = "NazivMT"
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.NazivMT.DefaultCellStyle = DataGridViewCellStyle4
        resources.ApplyResources(Me.NazivMT, "NazivMT")
        Me.NazivMT.Name = "NazivMT"
        Me.NazivMT.ReadOnly = True
        '
        'IDMTVanjski
        '
        Me.IDMTVanjski.DataPropertyName = "IDMTVanjski"
        resources.ApplyResources(Me.IDMTVanjski, "IDMTVanjski")
        Me.IDMTVanjski.Name = "IDMTVanjski"
        Me.IDMTVanjski.ReadOnly = True
        '
        'Adresa
        '
        Me.Adresa.DataPropertyName = "Adresa"
        resources.ApplyResources(Me.Adresa, "Adresa")
        Me.Adresa.Name = "Adresa"
        Me.Adresa.ReadOnly = True
        '
        'PTT
        '
        Me.PTT.DataPropertyName = "PTT"
        resources.ApplyResources(Me.PTT, "PTT")
        Me.PTT.Name = "PTT"
        Me.PTT.ReadOnly = True
        '
        'Grad
        '
        Me.Grad.DataPropertyName = "Grad"
        resources.ApplyResources(Me.Grad, "Grad")
        Me.Grad.Name = "Grad"
        Me.Grad.ReadOnly = True
        '
        'Drzava
        '
        Me.Drzava.DataPropertyName = "Drzava"
        resources.ApplyResources(Me.Drzava, "Drzava")
        Me.Drzava.Name = "Drzava"
        Me.Drzava.ReadOnly = True
        '
        'Tel1
        '
        Me.Tel1.DataPropertyName = "Tel1"
        resources.ApplyResources(Me.Tel1, "Tel1")
        Me.Tel1.Name = "Tel1"
        Me.Tel1.ReadOnly = True
        '
        'Tel2
        '
        Me.Tel2.DataPropertyName = "Tel2"
        resources.ApplyResources(Me.Tel2, "Tel2")
        Me.Tel2.Name = "Tel2"
        Me.Tel2.ReadOnly = True
        '
        'Fax
        '
        Me.Fax.DataPropertyName = "Fax"
        resources.ApplyResources(Me.Fax, "Fax")
        Me.Fax.Name = "Fax"
        Me.Fax.ReadOnly = True
        '
        'Vrsta
        '
        Me.Vrsta.DataPropertyName = "Vrsta"
        resources.ApplyResources(Me.Vrsta, "Vrsta")
        Me.Vrsta.Name = "Vrsta"
        Me.Vrsta.ReadOnly = True
        '
        'Centrala
        '
        Me.Centrala.DataPropertyName = "Centrala"
        resources.ApplyResources(Me.Centrala, "Centrala")
        Me.Centrala.Name = "Centrala"
        Me.Centrala.ReadOnly = True
        '
        'KreiranjeDok
        '
        Me.KreiranjeDok.DataPropertyName = "KreiranjeDok"
        resources.ApplyResources(Me.KreiranjeDok, "KreiranjeDok")
        Me.KreiranjeDok.Name = "KreiranjeDok"
        Me.KreiranjeDok.ReadOnly = True
        '
        'MSUlazZaliha
        '
        Me.MSUlazZaliha.DataPropertyName = "MSUlazZaliha"
        resources.ApplyResources(Me.MSUlazZaliha, "MSUlazZaliha")
        Me.MSUlazZaliha.Name = "MSUlazZaliha"
        Me.MSUlazZaliha.ReadOnly = True
        '
        'PorukaRacun
        '
        Me.PorukaRacun.DataPropertyName = "PorukaRacun"
        resources.ApplyResources(Me.PorukaRacun, "PorukaRacun")
        Me.PorukaRacun.Name = "PorukaRacun"
        Me.PorukaRacun.ReadOnly = True
        '
        'Aktivan
        '
        Me.Aktivan.DataPropertyName = "Aktivan"
        resources.ApplyResources(Me.Aktivan, "Aktivan")
        Me.Aktivan.Name = "Aktivan"
        Me.Aktivan.ReadOnly = True
        '
        'MTBindingSource
        '
        Me.MTBindingSource.DataMember = "MT"
        Me.MTBindingSource.DataSource = Me.RenveRiaDataSet
        '
        'RenveRiaDataSet
        '
        Me.RenveRiaDataSet.DataSetName = "RenveRiaDataSet"
        Me.RenveRiaDataSet.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'gbPP
        '
        Me.gbPP.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.gbPP, "gbPP")
        Me.gbPP.Controls.Add(Me.btnNoviUnosPP)
        Me.gbPP.Controls.Add(Me.Panel2)
        Me.gbPP.ForeColor = System.Drawing.Color.White
        Me.gbPP.Name = "gbPP"
        Me.gbPP.TabStop = False
        '
        'btnNoviUnosPP
        '
        Me.btnNoviUnosPP.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnNoviUnosPP.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnNoviUnosPP.ForeColor = System.Drawing.Color.MidnightBlue
        Me.btnNoviUnosPP.Image = My.Resources.Resources.add_database_32x32
        resources.ApplyResources(Me.btnNoviUnosPP, "btnNoviUnosPP")
        Me.btnNoviUnosPP.Name = "btnNoviUnosPP"
        Me.btnNoviUnosPP.UseVisualStyleBackColor = True
        '
        'Panel2
        '
        resources.ApplyResources(Me.Panel2, "Panel2")
        Me.Panel2.Controls.Add(Me.dgvPP)
        Me.Panel2.Name = "Panel2"
        '
        'dgvPP
        '
        Me.dgvPP.AllowUserToAddRows = False
        Me.dgvPP.AllowUserToDeleteRows = False
        Me.dgvPP.AllowUserToResizeColumns = False
        Me.dgvPP.AllowUserToResizeRows = False
        DataGridViewCellStyle5.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.dgvPP.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle5
        Me.dgvPP.AutoGenerateColumns = False
        Me.dgvPP.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.dgvPP.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvPP.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.OdabirPP, Me.PPNaziv, Me.Stopa, Me.MTPP, Me.PPID, Me.PrerStopa, Me.MTNaziv})
        Me.dgvPP.Cursor = System.Windows.Forms.Cursors.Hand
        Me.dgvPP.DataSource = Me.MTPPBindingSource
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle6.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        DataGridViewCellStyle6.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle6.SelectionBackColor = System.Drawing.Color.MidnightBlue
        DataGridViewCellStyle6.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle6.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvPP.DefaultCellStyle = DataGridViewCellStyle6
        resources.ApplyResources(Me.dgvPP, "dgvPP")
        Me.dgvPP.GridColor = System.Drawing.Color.LightSteelBlue
        Me.dgvPP.Name = "dgvPP"
        Me.dgvPP.ReadOnly = True
        Me.dgvPP.RowHeadersVisible = False
        DataGridViewCellStyle7.ForeColor = System.Drawing.Color.MidnightBlue
        Me.dgvPP.RowsDefaultCellStyle = DataGridViewCellStyle7
        Me.dgvPP.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvPP.TabStop = False
        '
        'OdabirPP
        '
        Me.OdabirPP.DataPropertyName = "OdabirPP"
        resources.ApplyResources(Me.OdabirPP, "OdabirPP")
        Me.OdabirPP.Name = "OdabirPP"
        Me.OdabirPP.ReadOnly = True
        '
        'PPNaziv
        '
        Me.PPNaziv.DataPropertyName = "PPNaziv"
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.PPNaziv.DefaultCellStyle = DataGridViewCellStyle8
        resources.ApplyResources(Me.PPNaziv, "PPNaziv")
        Me.PPNaziv.Name = "PPNaziv"
        Me.PPNaziv.ReadOnly = True
        '
        'Stopa
        '
        Me.Stopa.DataPropertyName = "Stopa"
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.Stopa.DefaultCellStyle = DataGridViewCellStyle9
        resources.ApplyResources(Me.Stopa, "Stopa")
        Me.Stopa.Name = "Stopa"
        Me.Stopa.ReadOnly = True
        '
        'MTPP
        '
        Me.MTPP.DataPropertyName = "MT"
        resources.ApplyResources(Me.MTPP, "MTPP")
        Me.MTPP.Name = "MTPP"
        Me.MTPP.ReadOnly = True
        '
        'PPID
        '
        Me.PPID.DataPropertyName = "PPID"
        resources.ApplyResources(Me.PPID, "PPID")
        Me.PPID.Name = "PPID"
        Me.PPID.ReadOnly = True
        '
        'PrerStopa
        '
        Me.PrerStopa.DataPropertyName = "PrerStopa"
        resources.ApplyResources(Me.PrerStopa, "PrerStopa")
        Me.PrerStopa.Name = "PrerStopa"
        Me.PrerStopa.ReadOnly = True
        '
        'MTNaziv
        '
        Me.MTNaziv.DataPropertyName = "MTNaziv"
        resources.ApplyResources(Me.MTNaziv, "MTNaziv")
        Me.MTNaziv.Name = "MTNaziv"
        Me.MTNaziv.ReadOnly = True
        '
        'MTPPBindingSource
        '
        Me.MTPPBindingSource.DataMember = "MTPP"
        Me.MTPPBindingSource.DataSource = Me.RenveRiaDataSet
        '
        'GroupBox3
        '
        Me.GroupBox3.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.GroupBox3, "GroupBox3")
        Me.GroupBox3.Controls.Add(Me.btnKopiranjeOpcija)
        Me.GroupBox3.Controls.Add(Me.btnNoviUnosOper)
        Me.GroupBox3.Controls.Add(Me.btnIspisOper)
        Me.GroupBox3.Controls.Add(Me.Panel3)
        Me.GroupBox3.ForeColor = System.Drawing.Color.White
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.TabStop = False
        '
        'btnKopiranjeOpcija
        '
        Me.btnKopiranjeOpcija.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnKopiranjeOpcija.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnKopiranjeOpcija.ForeColor = System.Drawing.Color.MidnightBlue
        Me.btnKopiranjeOpcija.Image = My.Resources.Resources.copy_32x32
        resources.ApplyResources(Me.btnKopiranjeOpcija, "btnKopiranjeOpcija")
        Me.btnKopiranjeOpcija.Name = "btnKopiranjeOpcija"
        Me.btnKopiranjeOpcija.TabStop = False
        Me.btnKopiranjeOpcija.UseVisualStyleBackColor = True
        '
        'btnNoviUnosOper
        '
        Me.btnNoviUnosOper.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnNoviUnosOper.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnNoviUnosOper.ForeColor = System.Drawing.Color.MidnightBlue
        Me.btnNoviUnosOper.Image = My.Resources.Resources.add_database_32x32
        resources.ApplyResources(Me.btnNoviUnosOper, "btnNoviUnosOper")
        Me.btnNoviUnosOper.Name = "btnNoviUnosOper"
        Me.btnNoviUnosOper.UseVisualStyleBackColor = True
        '
        'btnIspisOper
        '
        Me.btnIspisOper.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnIspisOper.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnIspisOper.ForeColor = System.Drawing.Color.MidnightBlue
        Me.btnIspisOper.Image = My.Resources.Resources._print
        resources.ApplyResources(Me.btnIspisOper, "btnIspisOper")
        Me.btnIspisOper.Name = "btnIspisOper"
        Me.btnIspisOper.TabStop = False
        Me.btnIspisOper.UseVisualStyleBackColor = True
        '
        'Panel3
        '
        resources.ApplyResources(Me.Panel3, "Panel3")
        Me.Panel3.Controls.Add(Me.txtPretragaPoImenu)
        Me.Panel3.Controls.Add(Me.Label28)
        Me.Panel3.Controls.Add(Me.dgvOperateri)
        Me.Panel3.Name = "Panel3"
        '
        'txtPretragaPoImenu
        '
        resources.ApplyResources(Me.txtPretragaPoImenu, "txtPretragaPoImenu")
        Me.txtPretragaPoImenu.Name = "txtPretragaPoImenu"
        Me.txtPretragaPoImenu.TabStop = False
        '
        'Label28
        '
        resources.ApplyResources(Me.Label28, "Label28")
        Me.Label28.ForeColor = System.Drawing.Color.White
        Me.Label28.Name = "Label28"
        '
        'dgvOperateri
        '
        Me.dgvOperateri.AllowUserToAddRows = False
        Me.dgvOperateri.AllowUserToDeleteRows = False
        Me.dgvOperateri.AllowUserToResizeColumns = False
        Me.dgvOperateri.AllowUserToResizeRows = False
        Me.dgvOperateri.AutoGenerateColumns = False
        Me.dgvOperateri.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.dgvOperateri.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvOperateri.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.OdabirMT, Me.ID, Me.Sifra, Me.ImeOperatera, Me.UserName, Me.Pwd, Me.AD, Me.KratkaSifra})
        Me.dgvOperateri.Cursor = System.Windows.Forms.Cursors.Hand
        Me.dgvOperateri.DataSource = Me.OperateriBindingSource
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle10.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        DataGridViewCellStyle10.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle10.SelectionBackColor = System.Drawing.Color.MidnightBlue
        DataGridViewCellStyle10.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle10.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvOperateri.DefaultCellStyle = DataGridViewCellStyle10
        Me.dgvOperateri.GridColor = System.Drawing.Color.LightSteelBlue
        resources.ApplyResources(Me.dgvOperateri, "dgvOperateri")
        Me.dgvOperateri.Name = "dgvOperateri"
        Me.dgvOperateri.ReadOnly = True
        Me.dgvOperateri.RowHeadersVisible = False
        DataGridViewCellStyle11.ForeColor = System.Drawing.Color.MidnightBlue
        Me.dgvOperateri.RowsDefaultCellStyle = DataGridViewCellStyle11
        Me.dgvOperateri.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvOperateri.TabStop = False
        '
        'OdabirMT
        '
        resources.ApplyResources(Me.OdabirMT, "OdabirMT")
        Me.OdabirMT.Name = "OdabirMT"
        Me.OdabirMT.ReadOnly = True
        '
        'ID
        '
        Me.ID.DataPropertyName = "ID"
        resources.ApplyResources(Me.ID, "ID")
        Me.ID.Name = "ID"
        Me.ID.ReadOnly = True
        '
        'Sifra
        '
        Me.Sifra.DataPropertyName = "Sifra"
        resources.ApplyResources(Me.Sifra, "Sifra")
        Me.Sifra.Name = "Sifra"
        Me.Sifra.ReadOnly = True
        '
        'ImeOperatera
        '
        Me.ImeOperatera.DataPropertyName = "ImeOperatera"
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.ImeOperatera.DefaultCellStyle = DataGridViewCellStyle12
        resources.ApplyResources(Me.ImeOperatera, "ImeOperatera")
        Me.ImeOperatera.Name = "ImeOperatera"
        Me.ImeOperatera.ReadOnly = True
        '
        'UserName
        '
        Me.UserName.DataPropertyName = "UserName"
        resources.ApplyResources(Me.UserName, "UserName")
        Me.UserName.Name = "UserName"
        Me.UserName.ReadOnly = True
        '
        'Pwd
        '
        Me.Pwd.DataPropertyName = "Pwd"
        resources.ApplyResources(Me.Pwd, "Pwd")
        Me.Pwd.Name = "Pwd"
        Me.Pwd.ReadOnly = True
        '
        'AD
        '
        Me.AD.DataPropertyName = "AD"
        resources.ApplyResources(Me.AD, "AD")
        Me.AD.Name = "AD"
        Me.AD.ReadOnly = True
        '
        'KratkaSifra
        '
        Me.KratkaSifra.DataPropertyName = "KratkaSifra"
        resources.ApplyResources(Me.KratkaSifra, "KratkaSifra")
        Me.KratkaSifra.Name = "KratkaSifra"
        Me.KratkaSifra.ReadOnly = True
        '
        'OperateriBindingSource
        '
        Me.OperateriBindingSource.DataMember = "Operateri"
        Me.OperateriBindingSource.DataSource = Me.RenveRiaDataSet
        '
        'GroupBox4
        '
        Me.GroupBox4.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.GroupBox4, "GroupBox4")
        Me.GroupBox4.Controls.Add(Me.Button1)
        Me.GroupBox4.Controls.Add(Me.btnOdustani)
        Me.GroupBox4.Controls.Add(Me.btnSpremi)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.TabStop = False
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.Button1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button1.ForeColor = System.Drawing.Color.MidnightBlue
        resources.ApplyResources(Me.Button1, "Button1")
        Me.Button1.Name = "Button1"
        Me.Button1.TabStop = False
        Me.Button1.UseVisualStyleBackColor = True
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
        'gbBrivovik
        '
        Me.gbBrivovik.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.gbBrivovik, "gbBrivovik")
        Me.gbBrivovik.Controls.Add(Me.btnNoviUnosBrivovik)
        Me.gbBrivovik.Controls.Add(Me.pnlBrivovik)
        Me.gbBrivovik.ForeColor = System.Drawing.Color.White
        Me.gbBrivovik.Name = "gbBrivovik"
        Me.gbBrivovik.TabStop = False
        '
        'btnNoviUnosBrivovik
        '
        resources.ApplyResources(Me.btnNoviUnosBrivovik, "btnNoviUnosBrivovik")
        Me.btnNoviUnosBrivovik.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnNoviUnosBrivovik.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnNoviUnosBrivovik.ForeColor = System.Drawing.Color.MidnightBlue
        Me.btnNoviUnosBrivovik.Image = My.Resources.Resources.add_database_32x32
        Me.btnNoviUnosBrivovik.Name = "btnNoviUnosBrivovik"
        Me.btnNoviUnosBrivovik.UseVisualStyleBackColor = True
        '
        'pnlBrivovik
        '
        resources.ApplyResources(Me.pnlBrivovik, "pnlBrivovik")
        Me.pnlBrivovik.Controls.Add(Me.dgvBrivovik)
        Me.pnlBrivovik.Name = "pnlBrivovik"
        '
        'dgvBrivovik
        '
        Me.dgvBrivovik.AllowUserToAddRows = False
        Me.dgvBrivovik.AllowUserToDeleteRows = False
        Me.dgvBrivovik.AllowUserToResizeColumns = False
        Me.dgvBrivovik.AllowUserToResizeRows = False
        Me.dgvBrivovik.AutoGenerateColumns = False
        Me.dgvBrivovik.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.dgvBrivovik.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvBrivovik.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.NazivBrivovik, Me.BrBrivovik, Me.POSPrinterID, Me.MTKasa, Me.OdabirKasa})
        Me.dgvBrivovik.Cursor = System.Windows.Forms.Cursors.Hand
        Me.dgvBrivovik.DataSource = Me.BrivovikBindingSource
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle13.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        DataGridViewCellStyle13.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle13.SelectionBackColor = System.Drawing.Color.MidnightBlue
        DataGridViewCellStyle13.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle13.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvBrivovik.DefaultCellStyle = DataGridViewCellStyle13
        resources.ApplyResources(Me.dgvBrivovik, "dgvBrivovik")
        Me.dgvBrivovik.GridColor = System.Drawing.Color.LightSteelBlue
        Me.dgvBrivovik.Name = "dgvBrivovik"
        Me.dgvBrivovik.ReadOnly = True
        Me.dgvBrivovik.RowHeadersVisible = False
        DataGridViewCellStyle14.ForeColor = System.Drawing.Color.MidnightBlue
        Me.dgvBrivovik.RowsDefaultCellStyle = DataGridViewCellStyle14
        Me.dgvBrivovik.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvBrivovik.TabStop = False
        '
        'NazivBrivovik
        '
        Me.NazivBrivovik.DataPropertyName = "NazivBrivovik"
        DataGridViewCellStyle15.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.NazivBrivovik.DefaultCellStyle = DataGridViewCellStyle15
        resources.ApplyResources(Me.NazivBrivovik, "NazivBrivovik")
        Me.NazivBrivovik.Name = "NazivBrivovik"
        Me.NazivBrivovik.ReadOnly = True
        '
        'BrBrivovik
        '
        Me.BrBrivovik.DataPropertyName = "BrBrivovik"
        DataGridViewCellStyle16.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.BrBrivovik.DefaultCellStyle = DataGridViewCellStyle16
        resources.ApplyResources(Me.BrBrivovik, "BrBrivovik")
        Me.BrBrivovik.Name = "BrBrivovik"
        Me.BrBrivovik.ReadOnly = True
        '
        'POSPrinterID
        '
        Me.POSPrinterID.DataPropertyName = "POSPrinterID"
        DataGridViewCellStyle17.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.POSPrinterID.DefaultCellStyle = DataGridViewCellStyle17
        resources.ApplyResources(Me.POSPrinterID, "POSPrinterID")
        Me.POSPrinterID.Name = "POSPrinterID"
        Me.POSPrinterID.ReadOnly = True
        '
        'MTKasa
        '
        Me.MTKasa.DataPropertyName = "MT"
        resources.ApplyResources(Me.MTKasa, "MTKasa")
        Me.MTKasa.Name = "MTKasa"
        Me.MTKasa.ReadOnly = True
        '
        'OdabirKasa
        '
        Me.OdabirKasa.DataPropertyName = "OdabirKasa"
        resources.ApplyResources(Me.OdabirKasa, "OdabirKasa")
        Me.OdabirKasa.Name = "OdabirKasa"
        Me.OdabirKasa.ReadOnly = True
        '
        'BrivovikBindingSource
        '
        Me.BrivovikBindingSource.DataMember = "Brivovik"
        Me.BrivovikBindingSource.DataSource = Me.RenveRiaDataSet
        '
        'PoreziPPBindingSource
        '
        Me.PoreziPPBindingSource.DataMember = "PoreziPP"
        Me.PoreziPPBindingSource.DataSource = Me.RenveRiaDataSet
        '
        'frmMTBrivovikPPOper
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightSlateGray
        Me.Controls.Add(Me.gbBrivovik)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.gbPP)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.Name = "frmMTBrivovikPPOper"
        Me.GroupBox1.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        CType(Me.dgvMT, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MTBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RenveRiaDataSet, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbPP.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        CType(Me.dgvPP, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MTPPBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox3.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        CType(Me.dgvOperateri, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.OperateriBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox4.ResumeLayout(False)
        Me.gbBrivovik.ResumeLayout(False)
        Me.pnlBrivovik.ResumeLayout(False)
        CType(Me.dgvBrivovik, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BrivovikBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PoreziPPBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents dgvMT As System.Windows.Forms.DataGridView
    Friend WithEvents MTBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents RenveRiaDataSet As SmartOffice.RenveRiaDataSet
    Friend WithEvents btnNoviUnos As System.Windows.Forms.Button
    Friend WithEvents gbPP As System.Windows.Forms.GroupBox
    Friend WithEvents btnNoviUnosPP As System.Windows.Forms.Button
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents btnNoviUnosOper As System.Windows.Forms.Button
    Friend WithEvents btnIspisOper As System.Windows.Forms.Button
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents dgvPP As System.Windows.Forms.DataGridView
    Friend WithEvents PoreziPPBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents btnOdustani As System.Windows.Forms.Button
    Friend WithEvents btnSpremi As System.Windows.Forms.Button
    Friend WithEvents gbBrivovik As System.Windows.Forms.GroupBox
    Friend WithEvents btnNoviUnosBrivovik As System.Windows.Forms.Button
    Friend WithEvents pnlBrivovik As System.Windows.Forms.Panel
    Friend WithEvents dgvBrivovik As System.Windows.Forms.DataGridView
    Friend WithEvents BrivovikBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents DataGridViewTextBoxColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents MTPPBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents dgvOperateri As System.Windows.Forms.DataGridView
    Friend WithEvents OperateriBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents SamoKasa As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents MTOper As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents IDGrupeOpcijaOper As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Razina As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents NazivGrupe As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents OdabirMT As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents ID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Sifra As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ImeOperatera As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents UserName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Pwd As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents AD As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents KratkaSifra As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents btnKopiranjeOpcija As System.Windows.Forms.Button
    Friend WithEvents OdabirPP As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents PPNaziv As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Stopa As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents MTPP As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PPID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PrerStopa As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents MTNaziv As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents MT As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents NazivMT As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents IDMTVanjski As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Adresa As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PTT As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Grad As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Drzava As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Tel1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Tel2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Fax As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Vrsta As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Centrala As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents KreiranjeDok As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents MSUlazZaliha As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents PorukaRacun As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Aktivan As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents txtPretragaPoImenu As System.Windows.Forms.TextBox
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents OdabirKasa As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents NazivBrivovik As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents BrBrivovik As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents POSPrinterID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents MTKasa As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
