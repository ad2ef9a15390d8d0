<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmKontrolaNormativa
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmKontrolaNormativa))
        Dim DataGridViewCellStyle32 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle29 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle30 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle31 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.dtpOd = New System.Windows.Forms.DateTimePicker()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.lblUserLast = New System.Windows.Forms.Label()
        Me.lblDatumLast = New System.Windows.Forms.Label()
        Me.nudIDSastojka = New System.Windows.Forms.NumericUpDown()
        Me.lblUserOrg = New System.Windows.Forms.Label()
        Me.lblDatumOrg = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.lblSastojak = New System.Windows.Forms.Label()
        Me.txtSastojak = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.dtpDo = New System.Windows.Forms.DateTimePicker()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cboMT = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.IDArtikla = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.NazivArtikla = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Normativ = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.btnSpremi = New System.Windows.Forms.Button()
        Me.chkIspravakNormativa = New System.Windows.Forms.CheckBox()
        Me.btnOdustani = New System.Windows.Forms.Button()
        Me.btnPrikazi = New System.Windows.Forms.Button()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.lblUkUlaz = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.lblTrenutnoStanje = New System.Windows.Forms.Label()
        Me.lblStanjeNaDanasnjiDatumtxt = New System.Windows.Forms.Label()
        Me.DataGridView2 = New System.Windows.Forms.DataGridView()
        Me.Ispravi = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.IDArtiklaOK = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.NazivArtiklaOK = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ProdNormativ = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ProdanaKol = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PostoProdaje = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.NormativOK = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.StvarnaKolicina = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.nudStvarnoStanje = New System.Windows.Forms.NumericUpDown()
        Me.lblKorekcija = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.lblPotrosnjaStvarna = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.lblPotrosnjaNormativi = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.lblStanje = New System.Windows.Forms.Label()
        Me.lblStanjeDatumDotxt = New System.Windows.Forms.Label()
        Me.GroupBox1.SuspendLayout()
        CType(Me.nudIDSastojka, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        CType(Me.DataGridView2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudStvarnoStanje, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox1.Controls.Add(Me.dtpOd)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.lblUserLast)
        Me.GroupBox1.Controls.Add(Me.lblDatumLast)
        Me.GroupBox1.Controls.Add(Me.nudIDSastojka)
        Me.GroupBox1.Controls.Add(Me.lblUserOrg)
        Me.GroupBox1.Controls.Add(Me.lblDatumOrg)
        Me.GroupBox1.Controls.Add(Me.Label10)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.lblSastojak)
        Me.GroupBox1.Controls.Add(Me.txtSastojak)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.dtpDo)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.cboMT)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.DataGridView1)
        resources.ApplyResources(Me.GroupBox1, "GroupBox1")
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabStop = False
        '
        'dtpOd
        '
        Me.dtpOd.Cursor = System.Windows.Forms.Cursors.Hand
        Me.dtpOd.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        resources.ApplyResources(Me.dtpOd, "dtpOd")
        Me.dtpOd.Name = "dtpOd"
        Me.dtpOd.Value = New Date(2008, 12, 19, 0, 0, 0, 0)
        '
        'Label6
        '
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Name = "Label6"
        '
        'lblUserLast
        '
        Me.lblUserLast.ForeColor = System.Drawing.Color.White
        resources.ApplyResources(Me.lblUserLast, "lblUserLast")
        Me.lblUserLast.Name = "lblUserLast"
        '
        'lblDatumLast
        '
        Me.lblDatumLast.ForeColor = System.Drawing.Color.White
        resources.ApplyResources(Me.lblDatumLast, "lblDatumLast")
        Me.lblDatumLast.Name = "lblDatumLast"
        '
        'nudIDSastojka
        '
        resources.ApplyResources(Me.nudIDSastojka, "nudIDSastojka")
        Me.nudIDSastojka.Maximum = New Decimal(New Integer() {-1486618625, 232830643, 0, 0})
        Me.nudIDSastojka.Name = "nudIDSastojka"
        '
        'lblUserOrg
        '
        Me.lblUserOrg.ForeColor = System.Drawing.Color.White
        resources.ApplyResources(Me.lblUserOrg, "lblUserOrg")
        Me.lblUserOrg.Name = "lblUserOrg"
        '
        'lblDatumOrg
        '
        Me.lblDatumOrg.ForeColor = System.Drawing.Color.White
        resources.ApplyResources(Me.lblDatumOrg, "lblDatumOrg")
        Me.lblDatumOrg.Name = "lblDatumOrg"
        '
        'Label10
        '
        resources.ApplyResources(Me.Label10, "Label10")
        Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label10.Name = "Label10"
        '
        'Label5
        '
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Name = "Label5"
        '
        'lblSastojak
        '
        Me.lblSastojak.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblSastojak.ForeColor = System.Drawing.Color.MidnightBlue
        resources.ApplyResources(Me.lblSastojak, "lblSastojak")
        Me.lblSastojak.Name = "lblSastojak"
        '
        'txtSastojak
        '
        resources.ApplyResources(Me.txtSastojak, "txtSastojak")
        Me.txtSastojak.Name = "txtSastojak"
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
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
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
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
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Name = "Label1"
        '
        'DataGridView1
        '
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.AllowUserToDeleteRows = False
        Me.DataGridView1.AllowUserToResizeColumns = False
        Me.DataGridView1.AllowUserToResizeRows = False
        Me.DataGridView1.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.IDArtikla, Me.NazivArtikla, Me.Normativ})
        Me.DataGridView1.Cursor = System.Windows.Forms.Cursors.Hand
        DataGridViewCellStyle32.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle32.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        DataGridViewCellStyle32.Font = New System.Drawing.Font("Tahoma", 8.25!)
        DataGridViewCellStyle32.ForeColor = System.Drawing.Color.FromArgb(CType(CType(32, Byte), Integer), CType(CType(31, Byte), Integer), CType(CType(53, Byte), Integer))
        DataGridViewCellStyle32.SelectionBackColor = System.Drawing.Color.Black
        DataGridViewCellStyle32.SelectionForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        DataGridViewCellStyle32.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridView1.DefaultCellStyle = DataGridViewCellStyle32
        resources.ApplyResources(Me.DataGridView1, "DataGridView1")
        Me.DataGridView1.MultiSelect = False
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.ReadOnly = True
        Me.DataGridView1.RowHeadersVisible = False
        Me.DataGridView1.RowTemplate.Height = 18
        Me.DataGridView1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        '
        'IDArtikla
        '
        Me.IDArtikla.DataPropertyName = "ID"
        resources.ApplyResources(Me.IDArtikla, "IDArtikla")
        Me.IDArtikla.Name = "IDArtikla"
        Me.IDArtikla.ReadOnly = True
        '
        'NazivArtikla
        '
        Me.NazivArtikla.DataPropertyName = "Naziv"
        DataGridViewCellStyle29.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.NazivArtikla.DefaultCellStyle = DataGridViewCellStyle29
        resources.ApplyResources(Me.NazivArtikla, "NazivArtikla")
        Me.NazivArtikla.Name = "NazivArtikla"
        Me.NazivArtikla.ReadOnly = True
        '
        'Normativ
        '
        Me.Normativ.DataPropertyName = "Normativ"
        DataGridViewCellStyle30.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle30.Format = "N5"
        DataGridViewCellStyle30.NullValue = "0"
        Me.Normativ.DefaultCellStyle = DataGridViewCellStyle30
        resources.ApplyResources(Me.Normativ, "Normativ")
        Me.Normativ.Name = "Normativ"
        Me.Normativ.ReadOnly = True
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox2.Controls.Add(Me.btnSpremi)
        Me.GroupBox2.Controls.Add(Me.chkIspravakNormativa)
        Me.GroupBox2.Controls.Add(Me.btnOdustani)
        resources.ApplyResources(Me.GroupBox2, "GroupBox2")
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.TabStop = False
        '
        'btnSpremi
        '
        Me.btnSpremi.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnSpremi.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnSpremi.ForeColor = System.Drawing.Color.MidnightBlue
        Me.btnSpremi.Image = My.Resources.Resources.reload_32x32
        resources.ApplyResources(Me.btnSpremi, "btnSpremi")
        Me.btnSpremi.Name = "btnSpremi"
        Me.btnSpremi.UseVisualStyleBackColor = True
        '
        'chkIspravakNormativa
        '
        resources.ApplyResources(Me.chkIspravakNormativa, "chkIspravakNormativa")
        Me.chkIspravakNormativa.ForeColor = System.Drawing.Color.White
        Me.chkIspravakNormativa.Name = "chkIspravakNormativa"
        Me.chkIspravakNormativa.UseVisualStyleBackColor = True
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
        'GroupBox3
        '
        Me.GroupBox3.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox3.Controls.Add(Me.lblUkUlaz)
        Me.GroupBox3.Controls.Add(Me.Label4)
        Me.GroupBox3.Controls.Add(Me.lblTrenutnoStanje)
        Me.GroupBox3.Controls.Add(Me.lblStanjeNaDanasnjiDatumtxt)
        Me.GroupBox3.Controls.Add(Me.DataGridView2)
        Me.GroupBox3.Controls.Add(Me.btnPrikazi)
        Me.GroupBox3.Controls.Add(Me.nudStvarnoStanje)
        Me.GroupBox3.Controls.Add(Me.lblKorekcija)
        Me.GroupBox3.Controls.Add(Me.Label13)
        Me.GroupBox3.Controls.Add(Me.lblPotrosnjaStvarna)
        Me.GroupBox3.Controls.Add(Me.Label11)
        Me.GroupBox3.Controls.Add(Me.lblPotrosnjaNormativi)
        Me.GroupBox3.Controls.Add(Me.Label8)
        Me.GroupBox3.Controls.Add(Me.Label7)
        Me.GroupBox3.Controls.Add(Me.lblStanje)
        Me.GroupBox3.Controls.Add(Me.lblStanjeDatumDotxt)
        resources.ApplyResources(Me.GroupBox3, "GroupBox3")
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.TabStop = False
        '
        'lblUkUlaz
        '
        Me.lblUkUlaz.ForeColor = System.Drawing.SystemColors.ControlText
        resources.ApplyResources(Me.lblUkUlaz, "lblUkUlaz")
        Me.lblUkUlaz.Name = "lblUkUlaz"
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Name = "Label4"
        '
        'lblTrenutnoStanje
        '
        Me.lblTrenutnoStanje.ForeColor = System.Drawing.SystemColors.ControlText
        resources.ApplyResources(Me.lblTrenutnoStanje, "lblTrenutnoStanje")
        Me.lblTrenutnoStanje.Name = "lblTrenutnoStanje"
        '
        'lblStanjeNaDanasnjiDatumtxt
        '
        resources.ApplyResources(Me.lblStanjeNaDanasnjiDatumtxt, "lblStanjeNaDanasnjiDatumtxt")
        Me.lblStanjeNaDanasnjiDatumtxt.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblStanjeNaDanasnjiDatumtxt.Name = "lblStanjeNaDanasnjiDatumtxt"
        '
        'DataGridView2
        '
        Me.DataGridView2.AllowUserToAddRows = False
        Me.DataGridView2.AllowUserToDeleteRows = False
        Me.DataGridView2.AllowUserToResizeColumns = False
        Me.DataGridView2.AllowUserToResizeRows = False
        Me.DataGridView2.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle8.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle8.Font = New System.Drawing.Font("Tahoma", 8.25!)
        DataGridViewCellStyle8.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle8.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle8.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle8.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView2.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle8
        Me.DataGridView2.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView2.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Ispravi, Me.IDArtiklaOK, Me.NazivArtiklaOK, Me.ProdNormativ, Me.ProdanaKol, Me.PostoProdaje, Me.NormativOK, Me.StvarnaKolicina})
        Me.DataGridView2.Cursor = System.Windows.Forms.Cursors.Hand
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle9.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        DataGridViewCellStyle9.Font = New System.Drawing.Font("Tahoma", 8.25!)
        DataGridViewCellStyle9.ForeColor = System.Drawing.Color.FromArgb(CType(CType(32, Byte), Integer), CType(CType(31, Byte), Integer), CType(CType(53, Byte), Integer))
        DataGridViewCellStyle9.SelectionBackColor = System.Drawing.Color.Black
        DataGridViewCellStyle9.SelectionForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        DataGridViewCellStyle9.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridView2.DefaultCellStyle = DataGridViewCellStyle9
        resources.ApplyResources(Me.DataGridView2, "DataGridView2")
        Me.DataGridView2.MultiSelect = False
        Me.DataGridView2.Name = "DataGridView2"
        Me.DataGridView2.ReadOnly = True
        Me.DataGridView2.RowHeadersVisible = False
        Me.DataGridView2.RowTemplate.Height = 18
        Me.DataGridView2.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        '
        'Ispravi
        '
        resources.ApplyResources(Me.Ispravi, "Ispravi")
        Me.Ispravi.Name = "Ispravi"
        Me.Ispravi.ReadOnly = True
        '
        'IDArtiklaOK
        '
        Me.IDArtiklaOK.DataPropertyName = "ID"
        resources.ApplyResources(Me.IDArtiklaOK, "IDArtiklaOK")
        Me.IDArtiklaOK.Name = "IDArtiklaOK"
        Me.IDArtiklaOK.ReadOnly = True
        '
        'NazivArtiklaOK
        '
        Me.NazivArtiklaOK.DataPropertyName = "Naziv"
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.NazivArtiklaOK.DefaultCellStyle = DataGridViewCellStyle10
        resources.ApplyResources(Me.NazivArtiklaOK, "NazivArtiklaOK")
        Me.NazivArtiklaOK.Name = "NazivArtiklaOK"
        Me.NazivArtiklaOK.ReadOnly = True
        '
        'ProdNormativ
        '
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle11.Format = "N5"
        DataGridViewCellStyle11.NullValue = "0"
        Me.ProdNormativ.DefaultCellStyle = DataGridViewCellStyle11
        resources.ApplyResources(Me.ProdNormativ, "ProdNormativ")
        Me.ProdNormativ.Name = "ProdNormativ"
        Me.ProdNormativ.ReadOnly = True
        '
        'ProdanaKol
        '
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle12.Format = "N5"
        DataGridViewCellStyle12.NullValue = "0"
        Me.ProdanaKol.DefaultCellStyle = DataGridViewCellStyle12
        resources.ApplyResources(Me.ProdanaKol, "ProdanaKol")
        Me.ProdanaKol.Name = "ProdanaKol"
        Me.ProdanaKol.ReadOnly = True
        '
        'PostoProdaje
        '
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle5.Format = "N3"
        DataGridViewCellStyle5.NullValue = "0"
        Me.PostoProdaje.DefaultCellStyle = DataGridViewCellStyle5
        resources.ApplyResources(Me.PostoProdaje, "PostoProdaje")
        Me.PostoProdaje.Name = "PostoProdaje"
        Me.PostoProdaje.ReadOnly = True
        '
        'NormativOK
        '
        Me.NormativOK.DataPropertyName = "NormativOK"
        DataGridViewCellStyle31.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle31.Format = "N5"
        DataGridViewCellStyle31.NullValue = "0"
        Me.NormativOK.DefaultCellStyle = DataGridViewCellStyle31
        resources.ApplyResources(Me.NormativOK, "NormativOK")
        Me.NormativOK.Name = "NormativOK"
        Me.NormativOK.ReadOnly = True
        '
        'StvarnaKolicina
        '
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle2.Format = "N5"
        DataGridViewCellStyle2.NullValue = "0"
        Me.StvarnaKolicina.DefaultCellStyle = DataGridViewCellStyle2
        resources.ApplyResources(Me.StvarnaKolicina, "StvarnaKolicina")
        Me.StvarnaKolicina.Name = "StvarnaKolicina"
        Me.StvarnaKolicina.ReadOnly = True
        '
        'nudStvarnoStanje
        '
        Me.nudStvarnoStanje.DecimalPlaces = 3
        resources.ApplyResources(Me.nudStvarnoStanje, "nudStvarnoStanje")
        Me.nudStvarnoStanje.Maximum = New Decimal(New Integer() {99999999, 0, 0, 0})
        Me.nudStvarnoStanje.Name = "nudStvarnoStanje"
        '
        'lblKorekcija
        '
        Me.lblKorekcija.ForeColor = System.Drawing.SystemColors.ControlText
        resources.ApplyResources(Me.lblKorekcija, "lblKorekcija")
        Me.lblKorekcija.Name = "lblKorekcija"
        '
        'Label13
        '
        resources.ApplyResources(Me.Label13, "Label13")
        Me.Label13.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label13.Name = "Label13"
        '
        'lblPotrosnjaStvarna
        '
        Me.lblPotrosnjaStvarna.ForeColor = System.Drawing.SystemColors.ControlText
        resources.ApplyResources(Me.lblPotrosnjaStvarna, "lblPotrosnjaStvarna")
        Me.lblPotrosnjaStvarna.Name = "lblPotrosnjaStvarna"
        '
        'Label11
        '
        resources.ApplyResources(Me.Label11, "Label11")
        Me.Label11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label11.Name = "Label11"
        '
        'lblPotrosnjaNormativi
        '
        Me.lblPotrosnjaNormativi.ForeColor = System.Drawing.SystemColors.ControlText
        resources.ApplyResources(Me.lblPotrosnjaNormativi, "lblPotrosnjaNormativi")
        Me.lblPotrosnjaNormativi.Name = "lblPotrosnjaNormativi"
        '
        'Label8
        '
        resources.ApplyResources(Me.Label8, "Label8")
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Name = "Label8"
        '
        'Label7
        '
        resources.ApplyResources(Me.Label7, "Label7")
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Name = "Label7"
        '
        'lblStanje
        '
        Me.lblStanje.ForeColor = System.Drawing.SystemColors.ControlText
        resources.ApplyResources(Me.lblStanje, "lblStanje")
        Me.lblStanje.Name = "lblStanje"
        '
        'lblStanjeDatumDotxt
        '
        resources.ApplyResources(Me.lblStanjeDatumDotxt, "lblStanjeDatumDotxt")
        Me.lblStanjeDatumDotxt.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblStanjeDatumDotxt.Name = "lblStanjeDatumDotxt"
        '
        'frmKontrolaNormativa
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.Name = "frmKontrolaNormativa"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.nudIDSastojka, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        CType(Me.DataGridView2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudStvarnoStanje, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents dtpDo As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cboMT As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblSastojak As System.Windows.Forms.Label
    Friend WithEvents txtSastojak As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents btnSpremi As System.Windows.Forms.Button
    Friend WithEvents btnOdustani As System.Windows.Forms.Button
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents lblStanjeDatumDotxt As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents lblStanje As System.Windows.Forms.Label
    Friend WithEvents lblPotrosnjaNormativi As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents btnPrikazi As System.Windows.Forms.Button
    Friend WithEvents lblPotrosnjaStvarna As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents lblKorekcija As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents chkIspravakNormativa As System.Windows.Forms.CheckBox
    Friend WithEvents nudIDSastojka As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudStvarnoStanje As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblUserLast As System.Windows.Forms.Label
    Friend WithEvents lblDatumLast As System.Windows.Forms.Label
    Friend WithEvents lblUserOrg As System.Windows.Forms.Label
    Friend WithEvents lblDatumOrg As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents DataGridView2 As System.Windows.Forms.DataGridView
    Friend WithEvents Ispravi As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents IDArtiklaOK As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents NazivArtiklaOK As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ProdNormativ As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ProdanaKol As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PostoProdaje As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents NormativOK As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents StvarnaKolicina As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents IDArtikla As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents NazivArtikla As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Normativ As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dtpOd As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents lblTrenutnoStanje As System.Windows.Forms.Label
    Friend WithEvents lblStanjeNaDanasnjiDatumtxt As System.Windows.Forms.Label
    Friend WithEvents lblUkUlaz As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
End Class
