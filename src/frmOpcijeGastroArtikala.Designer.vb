<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmOpcijeGastroArtikala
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmOpcijeGastroArtikala))
        Dim DataGridViewCellStyle17 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle21 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle22 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle18 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle19 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle20 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle25 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle26 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle24 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle23 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle27 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.chkVrstaOpcije = New System.Windows.Forms.CheckBox()
        Me.rbZaSve = New System.Windows.Forms.RadioButton()
        Me.rbZaPice = New System.Windows.Forms.RadioButton()
        Me.rbZaHranu = New System.Windows.Forms.RadioButton()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtNazivGrupe = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.btnBrisiGrupe = New System.Windows.Forms.Button()
        Me.btnNoviUnosGrupe = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.btnSpremiGrupe = New System.Windows.Forms.Button()
        Me.nudBrGrupe = New System.Windows.Forms.NumericUpDown()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.dgvGrupeOpcija = New System.Windows.Forms.DataGridView()
        Me.IDGrupe = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.NazivGrupe = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.VrstaArtikala = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.VrstaOpcije = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.btnOdabir = New System.Windows.Forms.Button()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.chkPrikaziSveOpcije = New System.Windows.Forms.CheckBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.lblNazivGrupe = New System.Windows.Forms.Label()
        Me.btnBrisiOpcije = New System.Windows.Forms.Button()
        Me.btnNoviUnosOpcije = New System.Windows.Forms.Button()
        Me.btnSpremiOpcije = New System.Windows.Forms.Button()
        Me.btnOdustani = New System.Windows.Forms.Button()
        Me.chkAktivno = New System.Windows.Forms.CheckBox()
        Me.txtNazivOpcije = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.nudBrOpcije = New System.Windows.Forms.NumericUpDown()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.dgvOpcijeArtikala = New System.Windows.Forms.DataGridView()
        Me.BrojGrupe = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.BrojOpcije = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.NazivOpcije = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Aktivno = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.GroupBox1.SuspendLayout()
        CType(Me.nudBrGrupe, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        CType(Me.dgvGrupeOpcija, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        CType(Me.nudBrOpcije, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel2.SuspendLayout()
        CType(Me.dgvOpcijeArtikala, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox1.Controls.Add(Me.chkVrstaOpcije)
        Me.GroupBox1.Controls.Add(Me.rbZaSve)
        Me.GroupBox1.Controls.Add(Me.rbZaPice)
        Me.GroupBox1.Controls.Add(Me.rbZaHranu)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.txtNazivGrupe)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.btnBrisiGrupe)
        Me.GroupBox1.Controls.Add(Me.btnNoviUnosGrupe)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.btnSpremiGrupe)
        Me.GroupBox1.Controls.Add(Me.nudBrGrupe)
        Me.GroupBox1.Controls.Add(Me.Panel1)
        resources.ApplyResources(Me.GroupBox1, "GroupBox1")
        Me.GroupBox1.ForeColor = System.Drawing.Color.White
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabStop = False
        '
        'chkVrstaOpcije
        '
        resources.ApplyResources(Me.chkVrstaOpcije, "chkVrstaOpcije")
        Me.chkVrstaOpcije.Cursor = System.Windows.Forms.Cursors.Hand
        Me.chkVrstaOpcije.ForeColor = System.Drawing.Color.White
        Me.chkVrstaOpcije.Name = "chkVrstaOpcije"
        Me.chkVrstaOpcije.UseVisualStyleBackColor = True
        '
        'rbZaSve
        '
        resources.ApplyResources(Me.rbZaSve, "rbZaSve")
        Me.rbZaSve.Checked = True
        Me.rbZaSve.Name = "rbZaSve"
        Me.rbZaSve.TabStop = True
        Me.rbZaSve.UseVisualStyleBackColor = True
        '
        'rbZaPice
        '
        resources.ApplyResources(Me.rbZaPice, "rbZaPice")
        Me.rbZaPice.Name = "rbZaPice"
        Me.rbZaPice.UseVisualStyleBackColor = True
        '
        'rbZaHranu
        '
        resources.ApplyResources(Me.rbZaHranu, "rbZaHranu")
        Me.rbZaHranu.Name = "rbZaHranu"
        Me.rbZaHranu.UseVisualStyleBackColor = True
        '
        'Label5
        '
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.Name = "Label5"
        '
        'txtNazivGrupe
        '
        resources.ApplyResources(Me.txtNazivGrupe, "txtNazivGrupe")
        Me.txtNazivGrupe.Name = "txtNazivGrupe"
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.ForeColor = System.Drawing.Color.White
        Me.Label2.Name = "Label2"
        '
        'btnBrisiGrupe
        '
        Me.btnBrisiGrupe.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnBrisiGrupe.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.btnBrisiGrupe, "btnBrisiGrupe")
        Me.btnBrisiGrupe.ForeColor = System.Drawing.Color.MidnightBlue
        Me.btnBrisiGrupe.Name = "btnBrisiGrupe"
        Me.btnBrisiGrupe.TabStop = False
        Me.btnBrisiGrupe.UseVisualStyleBackColor = True
        '
        'btnNoviUnosGrupe
        '
        Me.btnNoviUnosGrupe.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnNoviUnosGrupe.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnNoviUnosGrupe.ForeColor = System.Drawing.Color.MidnightBlue
        Me.btnNoviUnosGrupe.Image = My.Resources.Resources.add_database_32x32
        resources.ApplyResources(Me.btnNoviUnosGrupe, "btnNoviUnosGrupe")
        Me.btnNoviUnosGrupe.Name = "btnNoviUnosGrupe"
        Me.btnNoviUnosGrupe.UseVisualStyleBackColor = True
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Name = "Label1"
        '
        'btnSpremiGrupe
        '
        Me.btnSpremiGrupe.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnSpremiGrupe.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnSpremiGrupe.ForeColor = System.Drawing.Color.MidnightBlue
        Me.btnSpremiGrupe.Image = My.Resources.Resources.Actions_save_all_icon
        resources.ApplyResources(Me.btnSpremiGrupe, "btnSpremiGrupe")
        Me.btnSpremiGrupe.Name = "btnSpremiGrupe"
        Me.btnSpremiGrupe.UseVisualStyleBackColor = True
        '
        'nudBrGrupe
        '
        resources.ApplyResources(Me.nudBrGrupe, "nudBrGrupe")
        Me.nudBrGrupe.Maximum = New Decimal(New Integer() {1410065407, 2, 0, 0})
        Me.nudBrGrupe.Name = "nudBrGrupe"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.dgvGrupeOpcija)
        resources.ApplyResources(Me.Panel1, "Panel1")
        Me.Panel1.Name = "Panel1"
        '
        'dgvGrupeOpcija
        '
        Me.dgvGrupeOpcija.AllowUserToAddRows = False
        Me.dgvGrupeOpcija.AllowUserToDeleteRows = False
        Me.dgvGrupeOpcija.AllowUserToResizeColumns = False
        Me.dgvGrupeOpcija.AllowUserToResizeRows = False
        Me.dgvGrupeOpcija.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle17.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle17.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle17.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        DataGridViewCellStyle17.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle17.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle17.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle17.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvGrupeOpcija.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle17
        Me.dgvGrupeOpcija.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvGrupeOpcija.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.IDGrupe, Me.NazivGrupe, Me.VrstaArtikala, Me.VrstaOpcije})
        Me.dgvGrupeOpcija.Cursor = System.Windows.Forms.Cursors.Hand
        DataGridViewCellStyle21.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle21.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle21.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        DataGridViewCellStyle21.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle21.SelectionBackColor = System.Drawing.Color.MidnightBlue
        DataGridViewCellStyle21.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle21.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvGrupeOpcija.DefaultCellStyle = DataGridViewCellStyle21
        resources.ApplyResources(Me.dgvGrupeOpcija, "dgvGrupeOpcija")
        Me.dgvGrupeOpcija.GridColor = System.Drawing.Color.LightSteelBlue
        Me.dgvGrupeOpcija.MultiSelect = False
        Me.dgvGrupeOpcija.Name = "dgvGrupeOpcija"
        Me.dgvGrupeOpcija.ReadOnly = True
        Me.dgvGrupeOpcija.RowHeadersVisible = False
        DataGridViewCellStyle22.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle22.ForeColor = System.Drawing.Color.MidnightBlue
        Me.dgvGrupeOpcija.RowsDefaultCellStyle = DataGridViewCellStyle22
        Me.dgvGrupeOpcija.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvGrupeOpcija.TabStop = False
        '
        'IDGrupe
        '
        Me.IDGrupe.DataPropertyName = "IDGrupe"
        DataGridViewCellStyle18.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.IDGrupe.DefaultCellStyle = DataGridViewCellStyle18
        resources.ApplyResources(Me.IDGrupe, "IDGrupe")
        Me.IDGrupe.Name = "IDGrupe"
        Me.IDGrupe.ReadOnly = True
        Me.IDGrupe.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'NazivGrupe
        '
        Me.NazivGrupe.DataPropertyName = "NazivGrupe"
        DataGridViewCellStyle19.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.NazivGrupe.DefaultCellStyle = DataGridViewCellStyle19
        resources.ApplyResources(Me.NazivGrupe, "NazivGrupe")
        Me.NazivGrupe.Name = "NazivGrupe"
        Me.NazivGrupe.ReadOnly = True
        Me.NazivGrupe.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'VrstaArtikala
        '
        Me.VrstaArtikala.DataPropertyName = "VrstaArtikala"
        resources.ApplyResources(Me.VrstaArtikala, "VrstaArtikala")
        Me.VrstaArtikala.Name = "VrstaArtikala"
        Me.VrstaArtikala.ReadOnly = True
        Me.VrstaArtikala.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'VrstaOpcije
        '
        Me.VrstaOpcije.DataPropertyName = "VrstaOpcije"
        resources.ApplyResources(Me.VrstaOpcije, "VrstaOpcije")
        Me.VrstaOpcije.Name = "VrstaOpcije"
        Me.VrstaOpcije.ReadOnly = True
        Me.VrstaOpcije.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox2.Controls.Add(Me.btnOdabir)
        Me.GroupBox2.Controls.Add(Me.Label7)
        Me.GroupBox2.Controls.Add(Me.chkPrikaziSveOpcije)
        Me.GroupBox2.Controls.Add(Me.Label6)
        Me.GroupBox2.Controls.Add(Me.lblNazivGrupe)
        Me.GroupBox2.Controls.Add(Me.btnBrisiOpcije)
        Me.GroupBox2.Controls.Add(Me.btnNoviUnosOpcije)
        Me.GroupBox2.Controls.Add(Me.btnSpremiOpcije)
        Me.GroupBox2.Controls.Add(Me.btnOdustani)
        Me.GroupBox2.Controls.Add(Me.chkAktivno)
        Me.GroupBox2.Controls.Add(Me.txtNazivOpcije)
        Me.GroupBox2.Controls.Add(Me.Label3)
        Me.GroupBox2.Controls.Add(Me.Label4)
        Me.GroupBox2.Controls.Add(Me.nudBrOpcije)
        Me.GroupBox2.Controls.Add(Me.Panel2)
        resources.ApplyResources(Me.GroupBox2, "GroupBox2")
        Me.GroupBox2.ForeColor = System.Drawing.Color.White
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.TabStop = False
        '
        'btnOdabir
        '
        Me.btnOdabir.ForeColor = System.Drawing.Color.Black
        Me.btnOdabir.Image = My.Resources.Resources.ok
        resources.ApplyResources(Me.btnOdabir, "btnOdabir")
        Me.btnOdabir.Name = "btnOdabir"
        Me.btnOdabir.UseVisualStyleBackColor = True
        '
        'Label7
        '
        resources.ApplyResources(Me.Label7, "Label7")
        Me.Label7.Name = "Label7"
        '
        'chkPrikaziSveOpcije
        '
        resources.ApplyResources(Me.chkPrikaziSveOpcije, "chkPrikaziSveOpcije")
        Me.chkPrikaziSveOpcije.Cursor = System.Windows.Forms.Cursors.Hand
        Me.chkPrikaziSveOpcije.ForeColor = System.Drawing.Color.White
        Me.chkPrikaziSveOpcije.Name = "chkPrikaziSveOpcije"
        Me.chkPrikaziSveOpcije.UseVisualStyleBackColor = True
        '
        'Label6
        '
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.ForeColor = System.Drawing.Color.White
        Me.Label6.Name = "Label6"
        '
        'lblNazivGrupe
        '
        resources.ApplyResources(Me.lblNazivGrupe, "lblNazivGrupe")
        Me.lblNazivGrupe.ForeColor = System.Drawing.Color.White
        Me.lblNazivGrupe.Name = "lblNazivGrupe"
        '
        'btnBrisiOpcije
        '
        Me.btnBrisiOpcije.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnBrisiOpcije.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.btnBrisiOpcije, "btnBrisiOpcije")
        Me.btnBrisiOpcije.ForeColor = System.Drawing.Color.MidnightBlue
        Me.btnBrisiOpcije.Name = "btnBrisiOpcije"
        Me.btnBrisiOpcije.TabStop = False
        Me.btnBrisiOpcije.UseVisualStyleBackColor = True
        '
        'btnNoviUnosOpcije
        '
        Me.btnNoviUnosOpcije.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnNoviUnosOpcije.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnNoviUnosOpcije.ForeColor = System.Drawing.Color.MidnightBlue
        Me.btnNoviUnosOpcije.Image = My.Resources.Resources.add_database_32x32
        resources.ApplyResources(Me.btnNoviUnosOpcije, "btnNoviUnosOpcije")
        Me.btnNoviUnosOpcije.Name = "btnNoviUnosOpcije"
        Me.btnNoviUnosOpcije.UseVisualStyleBackColor = True
        '
        'btnSpremiOpcije
        '
        Me.btnSpremiOpcije.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnSpremiOpcije.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnSpremiOpcije.ForeColor = System.Drawing.Color.MidnightBlue
        Me.btnSpremiOpcije.Image = My.Resources.Resources.Actions_save_all_icon
        resources.ApplyResources(Me.btnSpremiOpcije, "btnSpremiOpcije")
        Me.btnSpremiOpcije.Name = "btnSpremiOpcije"
        Me.btnSpremiOpcije.UseVisualStyleBackColor = True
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
        'chkAktivno
        '
        resources.ApplyResources(Me.chkAktivno, "chkAktivno")
        Me.chkAktivno.Checked = True
        Me.chkAktivno.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkAktivno.Cursor = System.Windows.Forms.Cursors.Hand
        Me.chkAktivno.ForeColor = System.Drawing.Color.White
        Me.chkAktivno.Name = "chkAktivno"
        Me.chkAktivno.UseVisualStyleBackColor = True
        '
        'txtNazivOpcije
        '
        resources.ApplyResources(Me.txtNazivOpcije, "txtNazivOpcije")
        Me.txtNazivOpcije.Name = "txtNazivOpcije"
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.ForeColor = System.Drawing.Color.White
        Me.Label3.Name = "Label3"
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.ForeColor = System.Drawing.Color.White
        Me.Label4.Name = "Label4"
        '
        'nudBrOpcije
        '
        resources.ApplyResources(Me.nudBrOpcije, "nudBrOpcije")
        Me.nudBrOpcije.Maximum = New Decimal(New Integer() {1410065407, 2, 0, 0})
        Me.nudBrOpcije.Name = "nudBrOpcije"
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.dgvOpcijeArtikala)
        resources.ApplyResources(Me.Panel2, "Panel2")
        Me.Panel2.Name = "Panel2"
        '
        'dgvOpcijeArtikala
        '
        Me.dgvOpcijeArtikala.AllowUserToAddRows = False
        Me.dgvOpcijeArtikala.AllowUserToDeleteRows = False
        Me.dgvOpcijeArtikala.AllowUserToResizeColumns = False
        Me.dgvOpcijeArtikala.AllowUserToResizeRows = False
        Me.dgvOpcijeArtikala.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle20.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle20.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle20.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        DataGridViewCellStyle20.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle20.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle20.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle20.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvOpcijeArtikala.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle20
        Me.dgvOpcijeArtikala.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvOpcijeArtikala.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.BrojGrupe, Me.BrojOpcije, Me.NazivOpcije, Me.Aktivno})
        Me.dgvOpcijeArtikala.Cursor = System.Windows.Forms.Cursors.Hand
        DataGridViewCellStyle25.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle25.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle25.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        DataGridViewCellStyle25.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle25.SelectionBackColor = System.Drawing.Color.MidnightBlue
        DataGridViewCellStyle25.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle25.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvOpcijeArtikala.DefaultCellStyle = DataGridViewCellStyle25
        resources.ApplyResources(Me.dgvOpcijeArtikala, "dgvOpcijeArtikala")
        Me.dgvOpcijeArtikala.GridColor = System.Drawing.Color.LightSteelBlue
        Me.dgvOpcijeArtikala.MultiSelect = False
        Me.dgvOpcijeArtikala.Name = "dgvOpcijeArtikala"
        Me.dgvOpcijeArtikala.ReadOnly = True
        Me.dgvOpcijeArtikala.RowHeadersVisible = False
        DataGridViewCellStyle26.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle26.ForeColor = System.Drawing.Color.MidnightBlue
        Me.dgvOpcijeArtikala.RowsDefaultCellStyle = DataGridViewCellStyle26
        Me.dgvOpcijeArtikala.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvOpcijeArtikala.TabStop = False
        '
        'BrojGrupe
        '
        Me.BrojGrupe.DataPropertyName = "IDGrupe"
        DataGridViewCellStyle24.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.BrojGrupe.DefaultCellStyle = DataGridViewCellStyle24
        resources.ApplyResources(Me.BrojGrupe, "BrojGrupe")
        Me.BrojGrupe.Name = "BrojGrupe"
        Me.BrojGrupe.ReadOnly = True
        Me.BrojGrupe.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'BrojOpcije
        '
        Me.BrojOpcije.DataPropertyName = "IDOpcije"
        DataGridViewCellStyle23.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.BrojOpcije.DefaultCellStyle = DataGridViewCellStyle23
        resources.ApplyResources(Me.BrojOpcije, "BrojOpcije")
        Me.BrojOpcije.Name = "BrojOpcije"
        Me.BrojOpcije.ReadOnly = True
        Me.BrojOpcije.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'NazivOpcije
        '
        Me.NazivOpcije.DataPropertyName = "NazivOpcije"
        DataGridViewCellStyle27.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.NazivOpcije.DefaultCellStyle = DataGridViewCellStyle27
        resources.ApplyResources(Me.NazivOpcije, "NazivOpcije")
        Me.NazivOpcije.Name = "NazivOpcije"
        Me.NazivOpcije.ReadOnly = True
        Me.NazivOpcije.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Aktivno
        '
        Me.Aktivno.DataPropertyName = "Aktivno"
        resources.ApplyResources(Me.Aktivno, "Aktivno")
        Me.Aktivno.Name = "Aktivno"
        Me.Aktivno.ReadOnly = True
        '
        'frmOpcijeGastroArtikala
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightSlateGray
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.Name = "frmOpcijeGastroArtikala"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.nudBrGrupe, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        CType(Me.dgvGrupeOpcija, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.nudBrOpcije, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        CType(Me.dgvOpcijeArtikala, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents nudBrGrupe As System.Windows.Forms.NumericUpDown
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents txtNazivGrupe As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtNazivOpcije As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents nudBrOpcije As System.Windows.Forms.NumericUpDown
    Friend WithEvents chkAktivno As System.Windows.Forms.CheckBox
    Friend WithEvents btnBrisiGrupe As System.Windows.Forms.Button
    Friend WithEvents btnNoviUnosGrupe As System.Windows.Forms.Button
    Friend WithEvents btnSpremiGrupe As System.Windows.Forms.Button
    Friend WithEvents btnBrisiOpcije As System.Windows.Forms.Button
    Friend WithEvents btnNoviUnosOpcije As System.Windows.Forms.Button
    Friend WithEvents btnSpremiOpcije As System.Windows.Forms.Button
    Friend WithEvents btnOdustani As System.Windows.Forms.Button
    Friend WithEvents dgvGrupeOpcija As System.Windows.Forms.DataGridView
    Friend WithEvents dgvOpcijeArtikala As System.Windows.Forms.DataGridView
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents lblNazivGrupe As System.Windows.Forms.Label
    Friend WithEvents chkPrikaziSveOpcije As System.Windows.Forms.CheckBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents rbZaSve As System.Windows.Forms.RadioButton
    Friend WithEvents rbZaPice As System.Windows.Forms.RadioButton
    Friend WithEvents rbZaHranu As System.Windows.Forms.RadioButton
    Friend WithEvents chkVrstaOpcije As System.Windows.Forms.CheckBox
    Friend WithEvents BrojGrupe As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents BrojOpcije As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents NazivOpcije As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Aktivno As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents IDGrupe As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents NazivGrupe As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents VrstaArtikala As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents VrstaOpcije As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents btnOdabir As System.Windows.Forms.Button
End Class
