Imports DevExpress.Utils.Localization
Imports DevExpress.XtraEditors.Controls
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmHH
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmHH))
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle21 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle22 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.nudID = New System.Windows.Forms.NumericUpDown()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.nudPostotak = New System.Windows.Forms.NumericUpDown()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cboCijena = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.btnNoviUnos = New System.Windows.Forms.Button()
        Me.btnPrikazi = New System.Windows.Forms.Button()
        Me.btnSpremi = New System.Windows.Forms.Button()
        Me.btnIspis = New System.Windows.Forms.Button()
        Me.btnOdustani = New System.Windows.Forms.Button()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.lblZadnjaPromjena = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.lblKreirao = New System.Windows.Forms.Label()
        Me.txtNaziv = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.cboVrsta = New System.Windows.Forms.ComboBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.dgvHHGlave = New System.Windows.Forms.DataGridView()
        Me.ID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Naziv = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Vrsta = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Postotak = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.VrstaCijene = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.btnSviArtikli = New System.Windows.Forms.Button()
        Me.btnSamoOdabrani = New System.Windows.Forms.Button()
        Me.nudGridIndex = New System.Windows.Forms.NumericUpDown()
        Me.btnMakniSve = New System.Windows.Forms.Button()
        Me.btnDodajSve = New System.Windows.Forms.Button()
        Me.lblOdjeli = New System.Windows.Forms.Label()
        Me.btnHrana = New System.Windows.Forms.Button()
        Me.btnPice = New System.Windows.Forms.Button()
        Me.btnOdjel = New System.Windows.Forms.Button()
        Me.lblUkupnoHH = New System.Windows.Forms.Label()
        Me.dgvArtikli = New System.Windows.Forms.DataGridView()
        Me.IDArtikla = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.BrStavke = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.NazivArtikla = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.HH = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        CType(Me.nudID, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudPostotak, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        CType(Me.dgvHHGlave, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox4.SuspendLayout()
        CType(Me.nudGridIndex, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvArtikli, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'nudID
        '
        resources.ApplyResources(Me.nudID, "nudID")
        Me.nudID.Maximum = New Decimal(New Integer() {-1486618625, 232830643, 0, 0})
        Me.nudID.Name = "nudID"
        Me.nudID.TabStop = False
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Name = "Label1"
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.ForeColor = System.Drawing.Color.White
        Me.Label2.Name = "Label2"
        '
        'nudPostotak
        '
        Me.nudPostotak.DecimalPlaces = 2
        resources.ApplyResources(Me.nudPostotak, "nudPostotak")
        Me.nudPostotak.Name = "nudPostotak"
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.ForeColor = System.Drawing.Color.White
        Me.Label3.Name = "Label3"
        '
        'cboCijena
        '
        Me.cboCijena.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cboCijena.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cboCijena, "cboCijena")
        Me.cboCijena.FormattingEnabled = True
        Me.cboCijena.Items.AddRange(New Object() {resources.GetString("cboCijena.Items"), resources.GetString("cboCijena.Items1"), resources.GetString("cboCijena.Items2")})
        Me.cboCijena.Name = "cboCijena"
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.ForeColor = System.Drawing.Color.White
        Me.Label4.Name = "Label4"
        '
        'btnNoviUnos
        '
        Me.btnNoviUnos.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnNoviUnos.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnNoviUnos.ForeColor = System.Drawing.Color.MidnightBlue
        Me.btnNoviUnos.Image = Global.SmartOffice.My.Resources.Resources.add_database_32x32
        resources.ApplyResources(Me.btnNoviUnos, "btnNoviUnos")
        Me.btnNoviUnos.Name = "btnNoviUnos"
        Me.btnNoviUnos.UseVisualStyleBackColor = True
        '
        'btnPrikazi
        '
        Me.btnPrikazi.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnPrikazi.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnPrikazi.ForeColor = System.Drawing.Color.MidnightBlue
        Me.btnPrikazi.Image = Global.SmartOffice.My.Resources.Resources.window_column_32x32
        resources.ApplyResources(Me.btnPrikazi, "btnPrikazi")
        Me.btnPrikazi.Name = "btnPrikazi"
        Me.btnPrikazi.TabStop = False
        Me.btnPrikazi.UseVisualStyleBackColor = True
        '
        'btnSpremi
        '
        Me.btnSpremi.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnSpremi.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnSpremi.ForeColor = System.Drawing.Color.MidnightBlue
        Me.btnSpremi.Image = Global.SmartOffice.My.Resources.Resources.Actions_save_all_icon
        resources.ApplyResources(Me.btnSpremi, "btnSpremi")
        Me.btnSpremi.Name = "btnSpremi"
        Me.btnSpremi.UseVisualStyleBackColor = True
        '
        'btnIspis
        '
        Me.btnIspis.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnIspis.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnIspis.ForeColor = System.Drawing.Color.MidnightBlue
        Me.btnIspis.Image = Global.SmartOffice.My.Resources.Resources._print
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
        Me.btnOdustani.Image = Global.SmartOffice.My.Resources.Resources.cancel_32
        resources.ApplyResources(Me.btnOdustani, "btnOdustani")
        Me.btnOdustani.Name = "btnOdustani"
        Me.btnOdustani.TabStop = False
        Me.btnOdustani.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.btnOdustani)
        Me.GroupBox2.Controls.Add(Me.btnIspis)
        Me.GroupBox2.Controls.Add(Me.btnNoviUnos)
        Me.GroupBox2.Controls.Add(Me.lblZadnjaPromjena)
        Me.GroupBox2.Controls.Add(Me.btnSpremi)
        Me.GroupBox2.Controls.Add(Me.btnPrikazi)
        Me.GroupBox2.Controls.Add(Me.Label9)
        Me.GroupBox2.Controls.Add(Me.lblKreirao)
        Me.GroupBox2.Controls.Add(Me.txtNaziv)
        Me.GroupBox2.Controls.Add(Me.Label1)
        Me.GroupBox2.Controls.Add(Me.Label8)
        Me.GroupBox2.Controls.Add(Me.nudID)
        Me.GroupBox2.Controls.Add(Me.Label4)
        Me.GroupBox2.Controls.Add(Me.cboVrsta)
        Me.GroupBox2.Controls.Add(Me.nudPostotak)
        Me.GroupBox2.Controls.Add(Me.Label3)
        Me.GroupBox2.Controls.Add(Me.Label2)
        Me.GroupBox2.Controls.Add(Me.cboCijena)
        resources.ApplyResources(Me.GroupBox2, "GroupBox2")
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.TabStop = False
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
        'txtNaziv
        '
        resources.ApplyResources(Me.txtNaziv, "txtNaziv")
        Me.txtNaziv.Name = "txtNaziv"
        '
        'Label8
        '
        resources.ApplyResources(Me.Label8, "Label8")
        Me.Label8.ForeColor = System.Drawing.Color.White
        Me.Label8.Name = "Label8"
        '
        'cboVrsta
        '
        Me.cboVrsta.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cboVrsta.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cboVrsta, "cboVrsta")
        Me.cboVrsta.FormattingEnabled = True
        Me.cboVrsta.Items.AddRange(New Object() {resources.GetString("cboVrsta.Items"), resources.GetString("cboVrsta.Items1")})
        Me.cboVrsta.Name = "cboVrsta"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.dgvHHGlave)
        resources.ApplyResources(Me.GroupBox3, "GroupBox3")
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
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle8.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        DataGridViewCellStyle8.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle8.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle8.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle8.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvHHGlave.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle8
        Me.dgvHHGlave.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvHHGlave.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ID, Me.Naziv, Me.Vrsta, Me.Postotak, Me.VrstaCijene})
        Me.dgvHHGlave.Cursor = System.Windows.Forms.Cursors.Hand
        DataGridViewCellStyle15.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle15.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        DataGridViewCellStyle15.ForeColor = System.Drawing.Color.MidnightBlue
        DataGridViewCellStyle15.SelectionBackColor = System.Drawing.Color.MidnightBlue
        DataGridViewCellStyle15.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle15.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvHHGlave.DefaultCellStyle = DataGridViewCellStyle15
        resources.ApplyResources(Me.dgvHHGlave, "dgvHHGlave")
        Me.dgvHHGlave.GridColor = System.Drawing.Color.LightSteelBlue
        Me.dgvHHGlave.MultiSelect = False
        Me.dgvHHGlave.Name = "dgvHHGlave"
        Me.dgvHHGlave.ReadOnly = True
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle9.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        DataGridViewCellStyle9.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle9.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle9.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle9.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvHHGlave.RowHeadersDefaultCellStyle = DataGridViewCellStyle9
        Me.dgvHHGlave.RowHeadersVisible = False
        Me.dgvHHGlave.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvHHGlave.TabStop = False
        '
        'ID
        '
        Me.ID.DataPropertyName = "ID"
        resources.ApplyResources(Me.ID, "ID")
        Me.ID.Name = "ID"
        Me.ID.ReadOnly = True
        '
        'Naziv
        '
        Me.Naziv.DataPropertyName = "Naziv"
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.Naziv.DefaultCellStyle = DataGridViewCellStyle10
        resources.ApplyResources(Me.Naziv, "Naziv")
        Me.Naziv.Name = "Naziv"
        Me.Naziv.ReadOnly = True
        Me.Naziv.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Vrsta
        '
        Me.Vrsta.DataPropertyName = "Vrsta"
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Vrsta.DefaultCellStyle = DataGridViewCellStyle11
        resources.ApplyResources(Me.Vrsta, "Vrsta")
        Me.Vrsta.Name = "Vrsta"
        Me.Vrsta.ReadOnly = True
        Me.Vrsta.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Postotak
        '
        Me.Postotak.DataPropertyName = "Postotak"
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle12.Format = "N2"
        DataGridViewCellStyle12.NullValue = "0"
        Me.Postotak.DefaultCellStyle = DataGridViewCellStyle12
        resources.ApplyResources(Me.Postotak, "Postotak")
        Me.Postotak.Name = "Postotak"
        Me.Postotak.ReadOnly = True
        Me.Postotak.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'VrstaCijene
        '
        Me.VrstaCijene.DataPropertyName = "VrstaCijene"
        DataGridViewCellStyle21.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.VrstaCijene.DefaultCellStyle = DataGridViewCellStyle21
        resources.ApplyResources(Me.VrstaCijene, "VrstaCijene")
        Me.VrstaCijene.Name = "VrstaCijene"
        Me.VrstaCijene.ReadOnly = True
        Me.VrstaCijene.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'GroupBox4
        '
        Me.GroupBox4.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox4.Controls.Add(Me.btnSviArtikli)
        Me.GroupBox4.Controls.Add(Me.btnSamoOdabrani)
        Me.GroupBox4.Controls.Add(Me.nudGridIndex)
        Me.GroupBox4.Controls.Add(Me.btnMakniSve)
        Me.GroupBox4.Controls.Add(Me.btnDodajSve)
        Me.GroupBox4.Controls.Add(Me.lblOdjeli)
        Me.GroupBox4.Controls.Add(Me.btnHrana)
        Me.GroupBox4.Controls.Add(Me.btnPice)
        Me.GroupBox4.Controls.Add(Me.btnOdjel)
        Me.GroupBox4.Controls.Add(Me.lblUkupnoHH)
        Me.GroupBox4.Controls.Add(Me.dgvArtikli)
        resources.ApplyResources(Me.GroupBox4, "GroupBox4")
        Me.GroupBox4.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.TabStop = False
        '
        'btnSviArtikli
        '
        Me.btnSviArtikli.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnSviArtikli.ForeColor = System.Drawing.Color.MidnightBlue
        resources.ApplyResources(Me.btnSviArtikli, "btnSviArtikli")
        Me.btnSviArtikli.Name = "btnSviArtikli"
        Me.btnSviArtikli.UseVisualStyleBackColor = True
        '
        'btnSamoOdabrani
        '
        Me.btnSamoOdabrani.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnSamoOdabrani.ForeColor = System.Drawing.Color.MidnightBlue
        resources.ApplyResources(Me.btnSamoOdabrani, "btnSamoOdabrani")
        Me.btnSamoOdabrani.Name = "btnSamoOdabrani"
        Me.btnSamoOdabrani.UseVisualStyleBackColor = True
        '
        'nudGridIndex
        '
        resources.ApplyResources(Me.nudGridIndex, "nudGridIndex")
        Me.nudGridIndex.Maximum = New Decimal(New Integer() {-1486618625, 232830643, 0, 0})
        Me.nudGridIndex.Minimum = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.nudGridIndex.Name = "nudGridIndex"
        Me.nudGridIndex.Value = New Decimal(New Integer() {1, 0, 0, -2147483648})
        '
        'btnMakniSve
        '
        Me.btnMakniSve.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnMakniSve.ForeColor = System.Drawing.Color.MidnightBlue
        resources.ApplyResources(Me.btnMakniSve, "btnMakniSve")
        Me.btnMakniSve.Name = "btnMakniSve"
        Me.btnMakniSve.UseVisualStyleBackColor = True
        '
        'btnDodajSve
        '
        Me.btnDodajSve.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnDodajSve.ForeColor = System.Drawing.Color.MidnightBlue
        resources.ApplyResources(Me.btnDodajSve, "btnDodajSve")
        Me.btnDodajSve.Name = "btnDodajSve"
        Me.btnDodajSve.UseVisualStyleBackColor = True
        '
        'lblOdjeli
        '
        resources.ApplyResources(Me.lblOdjeli, "lblOdjeli")
        Me.lblOdjeli.ForeColor = System.Drawing.Color.White
        Me.lblOdjeli.Name = "lblOdjeli"
        '
        'btnHrana
        '
        Me.btnHrana.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnHrana.ForeColor = System.Drawing.Color.MidnightBlue
        resources.ApplyResources(Me.btnHrana, "btnHrana")
        Me.btnHrana.Name = "btnHrana"
        Me.btnHrana.UseVisualStyleBackColor = True
        '
        'btnPice
        '
        Me.btnPice.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnPice.ForeColor = System.Drawing.Color.MidnightBlue
        resources.ApplyResources(Me.btnPice, "btnPice")
        Me.btnPice.Name = "btnPice"
        Me.btnPice.UseVisualStyleBackColor = True
        '
        'btnOdjel
        '
        Me.btnOdjel.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnOdjel.ForeColor = System.Drawing.Color.MidnightBlue
        resources.ApplyResources(Me.btnOdjel, "btnOdjel")
        Me.btnOdjel.Name = "btnOdjel"
        Me.btnOdjel.UseVisualStyleBackColor = True
        '
        'lblUkupnoHH
        '
        Me.lblUkupnoHH.ForeColor = System.Drawing.Color.White
        resources.ApplyResources(Me.lblUkupnoHH, "lblUkupnoHH")
        Me.lblUkupnoHH.Name = "lblUkupnoHH"
        '
        'dgvArtikli
        '
        Me.dgvArtikli.AllowUserToAddRows = False
        Me.dgvArtikli.AllowUserToDeleteRows = False
        Me.dgvArtikli.AllowUserToResizeColumns = False
        Me.dgvArtikli.AllowUserToResizeRows = False
        Me.dgvArtikli.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle22.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle22.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle22.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        DataGridViewCellStyle22.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle22.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle22.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle22.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvArtikli.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle22
        Me.dgvArtikli.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvArtikli.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.IDArtikla, Me.BrStavke, Me.NazivArtikla, Me.HH})
        Me.dgvArtikli.Cursor = System.Windows.Forms.Cursors.Hand
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.Color.WhiteSmoke
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.Color.MidnightBlue
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvArtikli.DefaultCellStyle = DataGridViewCellStyle1
        Me.dgvArtikli.GridColor = System.Drawing.Color.LightSteelBlue
        resources.ApplyResources(Me.dgvArtikli, "dgvArtikli")
        Me.dgvArtikli.MultiSelect = False
        Me.dgvArtikli.Name = "dgvArtikli"
        Me.dgvArtikli.ReadOnly = True
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvArtikli.RowHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.dgvArtikli.RowHeadersVisible = False
        DataGridViewCellStyle3.ForeColor = System.Drawing.Color.MidnightBlue
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.Color.MidnightBlue
        Me.dgvArtikli.RowsDefaultCellStyle = DataGridViewCellStyle3
        Me.dgvArtikli.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvArtikli.TabStop = False
        '
        'IDArtikla
        '
        Me.IDArtikla.DataPropertyName = "IDArtikla"
        resources.ApplyResources(Me.IDArtikla, "IDArtikla")
        Me.IDArtikla.Name = "IDArtikla"
        Me.IDArtikla.ReadOnly = True
        Me.IDArtikla.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'BrStavke
        '
        Me.BrStavke.DataPropertyName = "BrStavke"
        resources.ApplyResources(Me.BrStavke, "BrStavke")
        Me.BrStavke.Name = "BrStavke"
        Me.BrStavke.ReadOnly = True
        Me.BrStavke.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'NazivArtikla
        '
        Me.NazivArtikla.DataPropertyName = "NazivArtikla"
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.NazivArtikla.DefaultCellStyle = DataGridViewCellStyle4
        resources.ApplyResources(Me.NazivArtikla, "NazivArtikla")
        Me.NazivArtikla.Name = "NazivArtikla"
        Me.NazivArtikla.ReadOnly = True
        Me.NazivArtikla.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'HH
        '
        Me.HH.DataPropertyName = "HH"
        resources.ApplyResources(Me.HH, "HH")
        Me.HH.Name = "HH"
        Me.HH.ReadOnly = True
        '
        'frmHH
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightSlateGray
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.Name = "frmHH"
        CType(Me.nudID, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudPostotak, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        CType(Me.dgvHHGlave, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        CType(Me.nudGridIndex, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvArtikli, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents nudID As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents nudPostotak As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cboCijena As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents txtNaziv As System.Windows.Forms.TextBox
    Friend WithEvents cboVrsta As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents dgvHHGlave As System.Windows.Forms.DataGridView
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents dgvArtikli As System.Windows.Forms.DataGridView
    Friend WithEvents btnIspis As System.Windows.Forms.Button
    Friend WithEvents btnOdustani As System.Windows.Forms.Button
    Friend WithEvents btnSpremi As System.Windows.Forms.Button
    Friend WithEvents lblZadnjaPromjena As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents lblKreirao As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents btnPrikazi As System.Windows.Forms.Button
    Friend WithEvents btnNoviUnos As System.Windows.Forms.Button
    Friend WithEvents ID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Naziv As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Vrsta As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Postotak As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents VrstaCijene As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents lblUkupnoHH As System.Windows.Forms.Label
    Friend WithEvents IDArtikla As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents BrStavke As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents NazivArtikla As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents HH As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents btnHrana As System.Windows.Forms.Button
    Friend WithEvents btnPice As System.Windows.Forms.Button
    Friend WithEvents btnOdjel As System.Windows.Forms.Button
    Friend WithEvents lblOdjeli As System.Windows.Forms.Label
    Friend WithEvents btnMakniSve As System.Windows.Forms.Button
    Friend WithEvents btnDodajSve As System.Windows.Forms.Button
    Friend WithEvents nudGridIndex As System.Windows.Forms.NumericUpDown
    Friend WithEvents btnSviArtikli As System.Windows.Forms.Button
    Friend WithEvents btnSamoOdabrani As System.Windows.Forms.Button
End Class
