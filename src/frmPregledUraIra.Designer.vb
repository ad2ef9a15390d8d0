<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPregledUraIra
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPregledUraIra))
        Dim DataGridViewCellStyle29 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle30 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle31 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle34 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle38 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle39 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle40 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle41 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle42 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle43 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle44 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle32 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle33 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle35 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle36 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle37 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle45 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle46 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle47 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle48 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle49 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle50 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.nudIDPartner = New System.Windows.Forms.NumericUpDown()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.dtpDo = New System.Windows.Forms.DateTimePicker()
        Me.dtpOd = New System.Windows.Forms.DateTimePicker()
        Me.lblPartner = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.rbIzlazni = New System.Windows.Forms.RadioButton()
        Me.rbUlazni = New System.Windows.Forms.RadioButton()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.rbZatvRacuni = New System.Windows.Forms.RadioButton()
        Me.rbOtvRacuni = New System.Windows.Forms.RadioButton()
        Me.rbSviRacuni = New System.Windows.Forms.RadioButton()
        Me.cboMT = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.dgvFrmMain = New System.Windows.Forms.DataGridView()
        Me.Godina = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Broj = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Dokument = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.BrRacuna = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Naziv = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Datum = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Dospijece = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Iznos = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Placeno = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Otvoreno = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ZiroRn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PNB1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PNB2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Opis = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DatumKnjizenja = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.IDVanjski = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.VrstaDok = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DatumZakljRacuna = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.dgvPlacanja = New System.Windows.Forms.DataGridView()
        Me.Placanje_RB = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Placanje_Datum = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Placanje_Iznos = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Placanje_MT = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Placanje_Ura = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Placanje_Napomena = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Placanje_Godina = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Placanje_Broj = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.grpPlacanja_Detalji = New System.Windows.Forms.GroupBox()
        Me.btnBrisiPlacanje = New System.Windows.Forms.Button()
        Me.btnSpremiPlacanje = New System.Windows.Forms.Button()
        Me.btnNovoPlacanje = New System.Windows.Forms.Button()
        Me.nudRBPlacanja = New System.Windows.Forms.NumericUpDown()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtNapomenaPlacanja = New System.Windows.Forms.TextBox()
        Me.nudIznosPlacanja = New System.Windows.Forms.NumericUpDown()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.dtpDatumPlacanja = New System.Windows.Forms.DateTimePicker()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lblBrojSel = New System.Windows.Forms.Label()
        Me.lblGodinaSel = New System.Windows.Forms.Label()
        Me.txtNapomenaUraIra = New System.Windows.Forms.TextBox()
        Me.nudUkRacuni = New System.Windows.Forms.NumericUpDown()
        Me.nudUkOtvoreno = New System.Windows.Forms.NumericUpDown()
        Me.nudUkPlaceno = New System.Windows.Forms.NumericUpDown()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.btnPNB2 = New System.Windows.Forms.Button()
        Me.btnIznos = New System.Windows.Forms.Button()
        Me.btnZiro = New System.Windows.Forms.Button()
        Me.btnPNB1 = New System.Windows.Forms.Button()
        Me.cMenuStrip = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.tsZatvoriPlacanje = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsIspisRacuna = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnZatvori = New System.Windows.Forms.Button()
        Me.btnPrikaz = New System.Windows.Forms.Button()
        Me.lblVrstaDok = New System.Windows.Forms.Label()
        Me.btnIspis = New System.Windows.Forms.Button()
        Me.GroupBox1.SuspendLayout()
        CType(Me.nudIDPartner, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        CType(Me.dgvFrmMain, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox5.SuspendLayout()
        CType(Me.dgvPlacanja, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpPlacanja_Detalji.SuspendLayout()
        CType(Me.nudRBPlacanja, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudIznosPlacanja, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudUkRacuni, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudUkOtvoreno, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudUkPlaceno, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.cMenuStrip.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox1.Controls.Add(Me.nudIDPartner)
        Me.GroupBox1.Controls.Add(Me.GroupBox4)
        Me.GroupBox1.Controls.Add(Me.lblPartner)
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Controls.Add(Me.GroupBox6)
        Me.GroupBox1.Controls.Add(Me.GroupBox2)
        Me.GroupBox1.Controls.Add(Me.cboMT)
        Me.GroupBox1.Controls.Add(Me.Label1)
        resources.ApplyResources(Me.GroupBox1, "GroupBox1")
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabStop = False
        '
        'nudIDPartner
        '
        Me.nudIDPartner.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.nudIDPartner, "nudIDPartner")
        Me.nudIDPartner.Maximum = New Decimal(New Integer() {-1486618625, 232830643, 0, 0})
        Me.nudIDPartner.Name = "nudIDPartner"
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.dtpDo)
        Me.GroupBox4.Controls.Add(Me.dtpOd)
        Me.GroupBox4.ForeColor = System.Drawing.Color.White
        resources.ApplyResources(Me.GroupBox4, "GroupBox4")
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.TabStop = False
        '
        'dtpDo
        '
        Me.dtpDo.Cursor = System.Windows.Forms.Cursors.Hand
        Me.dtpDo.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        resources.ApplyResources(Me.dtpDo, "dtpDo")
        Me.dtpDo.Name = "dtpDo"
        '
        'dtpOd
        '
        Me.dtpOd.Cursor = System.Windows.Forms.Cursors.Hand
        Me.dtpOd.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        resources.ApplyResources(Me.dtpOd, "dtpOd")
        Me.dtpOd.Name = "dtpOd"
        '
        'lblPartner
        '
        Me.lblPartner.BackColor = System.Drawing.Color.LightSteelBlue
        Me.lblPartner.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.lblPartner, "lblPartner")
        Me.lblPartner.ForeColor = System.Drawing.Color.MidnightBlue
        Me.lblPartner.Name = "lblPartner"
        '
        'Label8
        '
        resources.ApplyResources(Me.Label8, "Label8")
        Me.Label8.ForeColor = System.Drawing.Color.White
        Me.Label8.Name = "Label8"
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.rbIzlazni)
        Me.GroupBox6.Controls.Add(Me.rbUlazni)
        Me.GroupBox6.ForeColor = System.Drawing.Color.White
        resources.ApplyResources(Me.GroupBox6, "GroupBox6")
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.TabStop = False
        '
        'rbIzlazni
        '
        resources.ApplyResources(Me.rbIzlazni, "rbIzlazni")
        Me.rbIzlazni.Checked = True
        Me.rbIzlazni.Cursor = System.Windows.Forms.Cursors.Hand
        Me.rbIzlazni.ForeColor = System.Drawing.Color.White
        Me.rbIzlazni.Name = "rbIzlazni"
        Me.rbIzlazni.TabStop = True
        Me.rbIzlazni.UseVisualStyleBackColor = True
        '
        'rbUlazni
        '
        resources.ApplyResources(Me.rbUlazni, "rbUlazni")
        Me.rbUlazni.Cursor = System.Windows.Forms.Cursors.Hand
        Me.rbUlazni.ForeColor = System.Drawing.Color.White
        Me.rbUlazni.Name = "rbUlazni"
        Me.rbUlazni.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.rbZatvRacuni)
        Me.GroupBox2.Controls.Add(Me.rbOtvRacuni)
        Me.GroupBox2.Controls.Add(Me.rbSviRacuni)
        resources.ApplyResources(Me.GroupBox2, "GroupBox2")
        Me.GroupBox2.ForeColor = System.Drawing.Color.White
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.TabStop = False
        '
        'rbZatvRacuni
        '
        resources.ApplyResources(Me.rbZatvRacuni, "rbZatvRacuni")
        Me.rbZatvRacuni.Cursor = System.Windows.Forms.Cursors.Hand
        Me.rbZatvRacuni.ForeColor = System.Drawing.Color.White
        Me.rbZatvRacuni.Name = "rbZatvRacuni"
        Me.rbZatvRacuni.UseVisualStyleBackColor = True
        '
        'rbOtvRacuni
        '
        resources.ApplyResources(Me.rbOtvRacuni, "rbOtvRacuni")
        Me.rbOtvRacuni.Checked = True
        Me.rbOtvRacuni.Cursor = System.Windows.Forms.Cursors.Hand
        Me.rbOtvRacuni.ForeColor = System.Drawing.Color.White
        Me.rbOtvRacuni.Name = "rbOtvRacuni"
        Me.rbOtvRacuni.TabStop = True
        Me.rbOtvRacuni.UseVisualStyleBackColor = True
        '
        'rbSviRacuni
        '
        resources.ApplyResources(Me.rbSviRacuni, "rbSviRacuni")
        Me.rbSviRacuni.Cursor = System.Windows.Forms.Cursors.Hand
        Me.rbSviRacuni.ForeColor = System.Drawing.Color.White
        Me.rbSviRacuni.Name = "rbSviRacuni"
        Me.rbSviRacuni.UseVisualStyleBackColor = True
        '
        'cboMT
        '
        Me.cboMT.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cboMT.DisplayMember = "Naziv"
        Me.cboMT.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cboMT, "cboMT")
        Me.cboMT.FormattingEnabled = True
        Me.cboMT.Name = "cboMT"
        Me.cboMT.ValueMember = "ID"
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Name = "Label1"
        '
        'GroupBox3
        '
        Me.GroupBox3.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox3.Controls.Add(Me.dgvFrmMain)
        resources.ApplyResources(Me.GroupBox3, "GroupBox3")
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.TabStop = False
        '
        'dgvFrmMain
        '
        Me.dgvFrmMain.AllowUserToAddRows = False
        Me.dgvFrmMain.AllowUserToDeleteRows = False
        Me.dgvFrmMain.AllowUserToResizeColumns = False
        Me.dgvFrmMain.AllowUserToResizeRows = False
        Me.dgvFrmMain.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.dgvFrmMain.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.Sunken
        DataGridViewCellStyle29.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle29.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle29.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        DataGridViewCellStyle29.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle29.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle29.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle29.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvFrmMain.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle29
        Me.dgvFrmMain.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvFrmMain.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Godina, Me.Broj, Me.Dokument, Me.BrRacuna, Me.Naziv, Me.Datum, Me.Dospijece, Me.Iznos, Me.Placeno, Me.Otvoreno, Me.ZiroRn, Me.PNB1, Me.PNB2, Me.Opis, Me.DatumKnjizenja, Me.IDVanjski, Me.VrstaDok, Me.DatumZakljRacuna})
        Me.dgvFrmMain.Cursor = System.Windows.Forms.Cursors.Hand
        DataGridViewCellStyle30.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle30.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle30.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        DataGridViewCellStyle30.ForeColor = System.Drawing.Color.MidnightBlue
        DataGridViewCellStyle30.SelectionBackColor = System.Drawing.Color.MidnightBlue
        DataGridViewCellStyle30.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle30.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvFrmMain.DefaultCellStyle = DataGridViewCellStyle30
        resources.ApplyResources(Me.dgvFrmMain, "dgvFrmMain")
        Me.dgvFrmMain.MultiSelect = False
        Me.dgvFrmMain.Name = "dgvFrmMain"
        Me.dgvFrmMain.ReadOnly = True
        Me.dgvFrmMain.RowHeadersVisible = False
        DataGridViewCellStyle31.ForeColor = System.Drawing.Color.MidnightBlue
        Me.dgvFrmMain.RowsDefaultCellStyle = DataGridViewCellStyle31
        Me.dgvFrmMain.RowTemplate.Height = 18
        Me.dgvFrmMain.RowTemplate.ReadOnly = True
        Me.dgvFrmMain.RowTemplate.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvFrmMain.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvFrmMain.TabStop = False
        '
        'Godina
        '
        Me.Godina.DataPropertyName = "Godina"
        DataGridViewCellStyle34.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle34.NullValue = "0"
        Me.Godina.DefaultCellStyle = DataGridViewCellStyle34
        resources.ApplyResources(Me.Godina, "Godina")
        Me.Godina.Name = "Godina"
        Me.Godina.ReadOnly = True
        '
        'Broj
        '
        Me.Broj.DataPropertyName = "Broj"
        DataGridViewCellStyle38.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle38.Format = "N0"
        DataGridViewCellStyle38.NullValue = "0"
        Me.Broj.DefaultCellStyle = DataGridViewCellStyle38
        resources.ApplyResources(Me.Broj, "Broj")
        Me.Broj.Name = "Broj"
        Me.Broj.ReadOnly = True
        '
        'Dokument
        '
        Me.Dokument.DataPropertyName = "Dokument"
        DataGridViewCellStyle39.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Dokument.DefaultCellStyle = DataGridViewCellStyle39
        resources.ApplyResources(Me.Dokument, "Dokument")
        Me.Dokument.Name = "Dokument"
        Me.Dokument.ReadOnly = True
        '
        'BrRacuna
        '
        Me.BrRacuna.DataPropertyName = "BrRacuna"
        DataGridViewCellStyle40.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.BrRacuna.DefaultCellStyle = DataGridViewCellStyle40
        resources.ApplyResources(Me.BrRacuna, "BrRacuna")
        Me.BrRacuna.Name = "BrRacuna"
        Me.BrRacuna.ReadOnly = True
        '
        'Naziv
        '
        Me.Naziv.DataPropertyName = "NazivTvrtke"
        DataGridViewCellStyle41.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle41.NullValue = "''"
        Me.Naziv.DefaultCellStyle = DataGridViewCellStyle41
        resources.ApplyResources(Me.Naziv, "Naziv")
        Me.Naziv.Name = "Naziv"
        Me.Naziv.ReadOnly = True
        '
        'Datum
        '
        Me.Datum.DataPropertyName = "Datum"
        DataGridViewCellStyle42.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle42.Format = "d"
        DataGridViewCellStyle42.NullValue = Nothing
        Me.Datum.DefaultCellStyle = DataGridViewCellStyle42
        resources.ApplyResources(Me.Datum, "Datum")
        Me.Datum.Name = "Datum"
        Me.Datum.ReadOnly = True
        '
        'Dospijece
        '
        Me.Dospijece.DataPropertyName = "Dospijece"
        DataGridViewCellStyle43.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle43.Format = "d"
        DataGridViewCellStyle43.NullValue = Nothing
        Me.Dospijece.DefaultCellStyle = DataGridViewCellStyle43
        resources.ApplyResources(Me.Dospijece, "Dospijece")
        Me.Dospijece.Name = "Dospijece"
        Me.Dospijece.ReadOnly = True
        '
        'Iznos
        '
        Me.Iznos.DataPropertyName = "Iznos"
        DataGridViewCellStyle44.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle44.Format = "N2"
        DataGridViewCellStyle44.NullValue = "0"
        Me.Iznos.DefaultCellStyle = DataGridViewCellStyle44
        resources.ApplyResources(Me.Iznos, "Iznos")
        Me.Iznos.Name = "Iznos"
        Me.Iznos.ReadOnly = True
        '
        'Placeno
        '
        Me.Placeno.DataPropertyName = "Placeno"
        DataGridViewCellStyle32.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle32.Format = "N2"
        DataGridViewCellStyle32.NullValue = "0"
        Me.Placeno.DefaultCellStyle = DataGridViewCellStyle32
        resources.ApplyResources(Me.Placeno, "Placeno")
        Me.Placeno.Name = "Placeno"
        Me.Placeno.ReadOnly = True
        '
        'Otvoreno
        '
        Me.Otvoreno.DataPropertyName = "Otvoreno"
        DataGridViewCellStyle33.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle33.Format = "N2"
        DataGridViewCellStyle33.NullValue = "0"
        Me.Otvoreno.DefaultCellStyle = DataGridViewCellStyle33
        resources.ApplyResources(Me.Otvoreno, "Otvoreno")
        Me.Otvoreno.Name = "Otvoreno"
        Me.Otvoreno.ReadOnly = True
        '
        'ZiroRn
        '
        Me.ZiroRn.DataPropertyName = "ZiroRn"
        resources.ApplyResources(Me.ZiroRn, "ZiroRn")
        Me.ZiroRn.Name = "ZiroRn"
        Me.ZiroRn.ReadOnly = True
        '
        'PNB1
        '
        Me.PNB1.DataPropertyName = "PNB1"
        resources.ApplyResources(Me.PNB1, "PNB1")
        Me.PNB1.Name = "PNB1"
        Me.PNB1.ReadOnly = True
        '
        'PNB2
        '
        Me.PNB2.DataPropertyName = "PNB2"
        resources.ApplyResources(Me.PNB2, "PNB2")
        Me.PNB2.Name = "PNB2"
        Me.PNB2.ReadOnly = True
        '
        'Opis
        '
        Me.Opis.DataPropertyName = "Opis"
        resources.ApplyResources(Me.Opis, "Opis")
        Me.Opis.Name = "Opis"
        Me.Opis.ReadOnly = True
        '
        'DatumKnjizenja
        '
        Me.DatumKnjizenja.DataPropertyName = "DatumKnjizenja"
        DataGridViewCellStyle35.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle35.Format = "MM - yyyy"
        DataGridViewCellStyle35.NullValue = Nothing
        Me.DatumKnjizenja.DefaultCellStyle = DataGridViewCellStyle35
        resources.ApplyResources(Me.DatumKnjizenja, "DatumKnjizenja")
        Me.DatumKnjizenja.Name = "DatumKnjizenja"
        Me.DatumKnjizenja.ReadOnly = True
        '
        'IDVanjski
        '
        Me.IDVanjski.DataPropertyName = "IDVanjski"
        DataGridViewCellStyle36.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.IDVanjski.DefaultCellStyle = DataGridViewCellStyle36
        resources.ApplyResources(Me.IDVanjski, "IDVanjski")
        Me.IDVanjski.Name = "IDVanjski"
        Me.IDVanjski.ReadOnly = True
        '
        'VrstaDok
        '
        Me.VrstaDok.DataPropertyName = "VrstaDok"
        DataGridViewCellStyle37.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.VrstaDok.DefaultCellStyle = DataGridViewCellStyle37
        resources.ApplyResources(Me.VrstaDok, "VrstaDok")
        Me.VrstaDok.Name = "VrstaDok"
        Me.VrstaDok.ReadOnly = True
        '
        'DatumZakljRacuna
        '
        Me.DatumZakljRacuna.DataPropertyName = "DatumZakljRacuna"
        DataGridViewCellStyle45.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle45.Format = "d"
        DataGridViewCellStyle45.NullValue = Nothing
        Me.DatumZakljRacuna.DefaultCellStyle = DataGridViewCellStyle45
        resources.ApplyResources(Me.DatumZakljRacuna, "DatumZakljRacuna")
        Me.DatumZakljRacuna.Name = "DatumZakljRacuna"
        Me.DatumZakljRacuna.ReadOnly = True
        '
        'GroupBox5
        '
        Me.GroupBox5.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox5.Controls.Add(Me.dgvPlacanja)
        resources.ApplyResources(Me.GroupBox5, "GroupBox5")
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.TabStop = False
        '
        'dgvPlacanja
        '
        Me.dgvPlacanja.AllowUserToAddRows = False
        Me.dgvPlacanja.AllowUserToDeleteRows = False
        Me.dgvPlacanja.AllowUserToResizeColumns = False
        Me.dgvPlacanja.AllowUserToResizeRows = False
        Me.dgvPlacanja.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.dgvPlacanja.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvPlacanja.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Placanje_RB, Me.Placanje_Datum, Me.Placanje_Iznos, Me.Placanje_MT, Me.Placanje_Ura, Me.Placanje_Napomena, Me.Placanje_Godina, Me.Placanje_Broj})
        Me.dgvPlacanja.Cursor = System.Windows.Forms.Cursors.Hand
        DataGridViewCellStyle46.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle46.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle46.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        DataGridViewCellStyle46.ForeColor = System.Drawing.Color.MidnightBlue
        DataGridViewCellStyle46.SelectionBackColor = System.Drawing.Color.MidnightBlue
        DataGridViewCellStyle46.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle46.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvPlacanja.DefaultCellStyle = DataGridViewCellStyle46
        resources.ApplyResources(Me.dgvPlacanja, "dgvPlacanja")
        Me.dgvPlacanja.Name = "dgvPlacanja"
        Me.dgvPlacanja.ReadOnly = True
        Me.dgvPlacanja.RowHeadersVisible = False
        DataGridViewCellStyle47.ForeColor = System.Drawing.Color.MidnightBlue
        Me.dgvPlacanja.RowsDefaultCellStyle = DataGridViewCellStyle47
        Me.dgvPlacanja.RowTemplate.Height = 18
        Me.dgvPlacanja.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvPlacanja.TabStop = False
        '
        'Placanje_RB
        '
        Me.Placanje_RB.DataPropertyName = "rb"
        DataGridViewCellStyle48.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Placanje_RB.DefaultCellStyle = DataGridViewCellStyle48
        resources.ApplyResources(Me.Placanje_RB, "Placanje_RB")
        Me.Placanje_RB.Name = "Placanje_RB"
        Me.Placanje_RB.ReadOnly = True
        '
        'Placanje_Datum
        '
        Me.Placanje_Datum.DataPropertyName = "datum"
        DataGridViewCellStyle49.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.Placanje_Datum.DefaultCellStyle = DataGridViewCellStyle49
        resources.ApplyResources(Me.Placanje_Datum, "Placanje_Datum")
        Me.Placanje_Datum.Name = "Placanje_Datum"
        Me.Placanje_Datum.ReadOnly = True
        '
        'Placanje_Iznos
        '
        Me.Placanje_Iznos.DataPropertyName = "Iznos"
        DataGridViewCellStyle50.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle50.Format = "N2"
        DataGridViewCellStyle50.NullValue = "0"
        Me.Placanje_Iznos.DefaultCellStyle = DataGridViewCellStyle50
        resources.ApplyResources(Me.Placanje_Iznos, "Placanje_Iznos")
        Me.Placanje_Iznos.Name = "Placanje_Iznos"
        Me.Placanje_Iznos.ReadOnly = True
        '
        'Placanje_MT
        '
        Me.Placanje_MT.DataPropertyName = "MT"
        resources.ApplyResources(Me.Placanje_MT, "Placanje_MT")
        Me.Placanje_MT.Name = "Placanje_MT"
        Me.Placanje_MT.ReadOnly = True
        '
        'Placanje_Ura
        '
        Me.Placanje_Ura.DataPropertyName = "Ura"
        resources.ApplyResources(Me.Placanje_Ura, "Placanje_Ura")
        Me.Placanje_Ura.Name = "Placanje_Ura"
        Me.Placanje_Ura.ReadOnly = True
        '
        'Placanje_Napomena
        '
        Me.Placanje_Napomena.DataPropertyName = "Napomena"
        resources.ApplyResources(Me.Placanje_Napomena, "Placanje_Napomena")
        Me.Placanje_Napomena.Name = "Placanje_Napomena"
        Me.Placanje_Napomena.ReadOnly = True
        '
        'Placanje_Godina
        '
        Me.Placanje_Godina.DataPropertyName = "Godina"
        resources.ApplyResources(Me.Placanje_Godina, "Placanje_Godina")
        Me.Placanje_Godina.Name = "Placanje_Godina"
        Me.Placanje_Godina.ReadOnly = True
        '
        'Placanje_Broj
        '
        Me.Placanje_Broj.DataPropertyName = "Broj"
        resources.ApplyResources(Me.Placanje_Broj, "Placanje_Broj")
        Me.Placanje_Broj.Name = "Placanje_Broj"
        Me.Placanje_Broj.ReadOnly = True
        '
        'grpPlacanja_Detalji
        '
        Me.grpPlacanja_Detalji.BackColor = System.Drawing.Color.Transparent
        Me.grpPlacanja_Detalji.Controls.Add(Me.btnBrisiPlacanje)
        Me.grpPlacanja_Detalji.Controls.Add(Me.btnSpremiPlacanje)
        Me.grpPlacanja_Detalji.Controls.Add(Me.btnNovoPlacanje)
        Me.grpPlacanja_Detalji.Controls.Add(Me.nudRBPlacanja)
        Me.grpPlacanja_Detalji.Controls.Add(Me.Label4)
        Me.grpPlacanja_Detalji.Controls.Add(Me.txtNapomenaPlacanja)
        Me.grpPlacanja_Detalji.Controls.Add(Me.nudIznosPlacanja)
        Me.grpPlacanja_Detalji.Controls.Add(Me.Label3)
        Me.grpPlacanja_Detalji.Controls.Add(Me.dtpDatumPlacanja)
        Me.grpPlacanja_Detalji.Controls.Add(Me.Label2)
        Me.grpPlacanja_Detalji.ForeColor = System.Drawing.Color.White
        resources.ApplyResources(Me.grpPlacanja_Detalji, "grpPlacanja_Detalji")
        Me.grpPlacanja_Detalji.Name = "grpPlacanja_Detalji"
        Me.grpPlacanja_Detalji.TabStop = False
        '
        'btnBrisiPlacanje
        '
        Me.btnBrisiPlacanje.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnBrisiPlacanje.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.btnBrisiPlacanje, "btnBrisiPlacanje")
        Me.btnBrisiPlacanje.ForeColor = System.Drawing.Color.MidnightBlue
        Me.btnBrisiPlacanje.Image = My.Resources.Resources.obrisi
        Me.btnBrisiPlacanje.Name = "btnBrisiPlacanje"
        Me.btnBrisiPlacanje.TabStop = False
        Me.btnBrisiPlacanje.UseVisualStyleBackColor = True
        '
        'btnSpremiPlacanje
        '
        Me.btnSpremiPlacanje.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnSpremiPlacanje.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.btnSpremiPlacanje, "btnSpremiPlacanje")
        Me.btnSpremiPlacanje.ForeColor = System.Drawing.Color.MidnightBlue
        Me.btnSpremiPlacanje.Image = My.Resources.Resources.Actions_save_all_icon
        Me.btnSpremiPlacanje.Name = "btnSpremiPlacanje"
        Me.btnSpremiPlacanje.TabStop = False
        Me.btnSpremiPlacanje.UseVisualStyleBackColor = True
        '
        'btnNovoPlacanje
        '
        Me.btnNovoPlacanje.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnNovoPlacanje.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnNovoPlacanje.ForeColor = System.Drawing.Color.MidnightBlue
        Me.btnNovoPlacanje.Image = My.Resources.Resources.add_database_32x32
        resources.ApplyResources(Me.btnNovoPlacanje, "btnNovoPlacanje")
        Me.btnNovoPlacanje.Name = "btnNovoPlacanje"
        Me.btnNovoPlacanje.TabStop = False
        Me.btnNovoPlacanje.UseVisualStyleBackColor = True
        '
        'nudRBPlacanja
        '
        resources.ApplyResources(Me.nudRBPlacanja, "nudRBPlacanja")
        Me.nudRBPlacanja.Name = "nudRBPlacanja"
        Me.nudRBPlacanja.TabStop = False
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.ForeColor = System.Drawing.Color.White
        Me.Label4.Name = "Label4"
        '
        'txtNapomenaPlacanja
        '
        Me.txtNapomenaPlacanja.ForeColor = System.Drawing.Color.MidnightBlue
        resources.ApplyResources(Me.txtNapomenaPlacanja, "txtNapomenaPlacanja")
        Me.txtNapomenaPlacanja.Name = "txtNapomenaPlacanja"
        Me.txtNapomenaPlacanja.TabStop = False
        '
        'nudIznosPlacanja
        '
        Me.nudIznosPlacanja.DecimalPlaces = 2
        resources.ApplyResources(Me.nudIznosPlacanja, "nudIznosPlacanja")
        Me.nudIznosPlacanja.Maximum = New Decimal(New Integer() {999999999, 0, 0, 0})
        Me.nudIznosPlacanja.Minimum = New Decimal(New Integer() {999999999, 0, 0, -2147483648})
        Me.nudIznosPlacanja.Name = "nudIznosPlacanja"
        Me.nudIznosPlacanja.TabStop = False
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.ForeColor = System.Drawing.Color.White
        Me.Label3.Name = "Label3"
        '
        'dtpDatumPlacanja
        '
        Me.dtpDatumPlacanja.Cursor = System.Windows.Forms.Cursors.Hand
        Me.dtpDatumPlacanja.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        resources.ApplyResources(Me.dtpDatumPlacanja, "dtpDatumPlacanja")
        Me.dtpDatumPlacanja.Name = "dtpDatumPlacanja"
        Me.dtpDatumPlacanja.TabStop = False
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.ForeColor = System.Drawing.Color.White
        Me.Label2.Name = "Label2"
        '
        'lblBrojSel
        '
        resources.ApplyResources(Me.lblBrojSel, "lblBrojSel")
        Me.lblBrojSel.Name = "lblBrojSel"
        '
        'lblGodinaSel
        '
        resources.ApplyResources(Me.lblGodinaSel, "lblGodinaSel")
        Me.lblGodinaSel.Name = "lblGodinaSel"
        '
        'txtNapomenaUraIra
        '
        Me.txtNapomenaUraIra.ForeColor = System.Drawing.Color.MidnightBlue
        resources.ApplyResources(Me.txtNapomenaUraIra, "txtNapomenaUraIra")
        Me.txtNapomenaUraIra.Name = "txtNapomenaUraIra"
        Me.txtNapomenaUraIra.ReadOnly = True
        Me.txtNapomenaUraIra.TabStop = False
        '
        'nudUkRacuni
        '
        Me.nudUkRacuni.DecimalPlaces = 2
        resources.ApplyResources(Me.nudUkRacuni, "nudUkRacuni")
        Me.nudUkRacuni.Maximum = New Decimal(New Integer() {99999999, 0, 0, 0})
        Me.nudUkRacuni.Minimum = New Decimal(New Integer() {1410065407, 2, 0, -2147483648})
        Me.nudUkRacuni.Name = "nudUkRacuni"
        Me.nudUkRacuni.TabStop = False
        '
        'nudUkOtvoreno
        '
        Me.nudUkOtvoreno.DecimalPlaces = 2
        resources.ApplyResources(Me.nudUkOtvoreno, "nudUkOtvoreno")
        Me.nudUkOtvoreno.Maximum = New Decimal(New Integer() {99999999, 0, 0, 0})
        Me.nudUkOtvoreno.Minimum = New Decimal(New Integer() {999999999, 0, 0, -2147483648})
        Me.nudUkOtvoreno.Name = "nudUkOtvoreno"
        Me.nudUkOtvoreno.TabStop = False
        '
        'nudUkPlaceno
        '
        Me.nudUkPlaceno.DecimalPlaces = 2
        resources.ApplyResources(Me.nudUkPlaceno, "nudUkPlaceno")
        Me.nudUkPlaceno.Maximum = New Decimal(New Integer() {99999999, 0, 0, 0})
        Me.nudUkPlaceno.Minimum = New Decimal(New Integer() {999999999, 0, 0, -2147483648})
        Me.nudUkPlaceno.Name = "nudUkPlaceno"
        Me.nudUkPlaceno.TabStop = False
        '
        'Label7
        '
        resources.ApplyResources(Me.Label7, "Label7")
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.ForeColor = System.Drawing.Color.White
        Me.Label7.Name = "Label7"
        '
        'Label6
        '
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.ForeColor = System.Drawing.Color.White
        Me.Label6.Name = "Label6"
        '
        'Label5
        '
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.ForeColor = System.Drawing.Color.White
        Me.Label5.Name = "Label5"
        '
        'btnPNB2
        '
        Me.btnPNB2.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.btnPNB2, "btnPNB2")
        Me.btnPNB2.Name = "btnPNB2"
        Me.btnPNB2.TabStop = False
        Me.btnPNB2.UseVisualStyleBackColor = True
        '
        'btnIznos
        '
        Me.btnIznos.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.btnIznos, "btnIznos")
        Me.btnIznos.Name = "btnIznos"
        Me.btnIznos.TabStop = False
        Me.btnIznos.UseVisualStyleBackColor = True
        '
        'btnZiro
        '
        Me.btnZiro.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.btnZiro, "btnZiro")
        Me.btnZiro.Name = "btnZiro"
        Me.btnZiro.TabStop = False
        Me.btnZiro.UseVisualStyleBackColor = True
        '
        'btnPNB1
        '
        Me.btnPNB1.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.btnPNB1, "btnPNB1")
        Me.btnPNB1.Name = "btnPNB1"
        Me.btnPNB1.TabStop = False
        Me.btnPNB1.UseVisualStyleBackColor = True
        '
        'cMenuStrip
        '
        Me.cMenuStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsZatvoriPlacanje, Me.tsIspisRacuna})
        Me.cMenuStrip.Name = "cMenuStrip"
        resources.ApplyResources(Me.cMenuStrip, "cMenuStrip")
        '
        'tsZatvoriPlacanje
        '
        Me.tsZatvoriPlacanje.Name = "tsZatvoriPlacanje"
        resources.ApplyResources(Me.tsZatvoriPlacanje, "tsZatvoriPlacanje")
        '
        'tsIspisRacuna
        '
        Me.tsIspisRacuna.Name = "tsIspisRacuna"
        resources.ApplyResources(Me.tsIspisRacuna, "tsIspisRacuna")
        '
        'btnZatvori
        '
        Me.btnZatvori.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnZatvori.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.btnZatvori, "btnZatvori")
        Me.btnZatvori.ForeColor = System.Drawing.Color.MidnightBlue
        Me.btnZatvori.Image = My.Resources.Resources.cancel_32
        Me.btnZatvori.Name = "btnZatvori"
        Me.btnZatvori.TabStop = False
        Me.btnZatvori.UseVisualStyleBackColor = True
        '
        'btnPrikaz
        '
        Me.btnPrikaz.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnPrikaz.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.btnPrikaz, "btnPrikaz")
        Me.btnPrikaz.ForeColor = System.Drawing.Color.MidnightBlue
        Me.btnPrikaz.Image = My.Resources.Resources.window_column_32x32
        Me.btnPrikaz.Name = "btnPrikaz"
        Me.btnPrikaz.UseVisualStyleBackColor = True
        '
        'lblVrstaDok
        '
        resources.ApplyResources(Me.lblVrstaDok, "lblVrstaDok")
        Me.lblVrstaDok.Name = "lblVrstaDok"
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
        'frmPregledUraIra
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightSlateGray
        Me.Controls.Add(Me.btnIspis)
        Me.Controls.Add(Me.lblVrstaDok)
        Me.Controls.Add(Me.grpPlacanja_Detalji)
        Me.Controls.Add(Me.btnZiro)
        Me.Controls.Add(Me.btnZatvori)
        Me.Controls.Add(Me.nudUkRacuni)
        Me.Controls.Add(Me.nudUkOtvoreno)
        Me.Controls.Add(Me.btnPrikaz)
        Me.Controls.Add(Me.nudUkPlaceno)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.btnPNB2)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.btnIznos)
        Me.Controls.Add(Me.lblBrojSel)
        Me.Controls.Add(Me.btnPNB1)
        Me.Controls.Add(Me.GroupBox5)
        Me.Controls.Add(Me.lblGodinaSel)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.txtNapomenaUraIra)
        Me.Controls.Add(Me.GroupBox1)
        Me.DoubleBuffered = True
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.Name = "frmPregledUraIra"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.nudIDPartner, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        CType(Me.dgvFrmMain, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox5.ResumeLayout(False)
        CType(Me.dgvPlacanja, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpPlacanja_Detalji.ResumeLayout(False)
        Me.grpPlacanja_Detalji.PerformLayout()
        CType(Me.nudRBPlacanja, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudIznosPlacanja, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudUkRacuni, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudUkOtvoreno, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudUkPlaceno, System.ComponentModel.ISupportInitialize).EndInit()
        Me.cMenuStrip.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents dtpDo As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpOd As System.Windows.Forms.DateTimePicker
    Friend WithEvents lblPartner As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents rbIzlazni As System.Windows.Forms.RadioButton
    Friend WithEvents rbUlazni As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents rbZatvRacuni As System.Windows.Forms.RadioButton
    Friend WithEvents rbOtvRacuni As System.Windows.Forms.RadioButton
    Friend WithEvents rbSviRacuni As System.Windows.Forms.RadioButton
    Friend WithEvents cboMT As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents dgvFrmMain As System.Windows.Forms.DataGridView
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents dgvPlacanja As System.Windows.Forms.DataGridView
    Friend WithEvents grpPlacanja_Detalji As System.Windows.Forms.GroupBox
    Friend WithEvents btnBrisiPlacanje As System.Windows.Forms.Button
    Friend WithEvents btnSpremiPlacanje As System.Windows.Forms.Button
    Friend WithEvents btnNovoPlacanje As System.Windows.Forms.Button
    Friend WithEvents nudRBPlacanja As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtNapomenaPlacanja As System.Windows.Forms.TextBox
    Friend WithEvents nudIznosPlacanja As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents dtpDatumPlacanja As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lblBrojSel As System.Windows.Forms.Label
    Friend WithEvents lblGodinaSel As System.Windows.Forms.Label
    Friend WithEvents txtNapomenaUraIra As System.Windows.Forms.TextBox
    Friend WithEvents nudUkRacuni As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudUkOtvoreno As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudUkPlaceno As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents btnPNB2 As System.Windows.Forms.Button
    Friend WithEvents btnIznos As System.Windows.Forms.Button
    Friend WithEvents btnZiro As System.Windows.Forms.Button
    Friend WithEvents btnPNB1 As System.Windows.Forms.Button
    Friend WithEvents btnPrikaz As System.Windows.Forms.Button
    Friend WithEvents btnZatvori As System.Windows.Forms.Button
    Friend WithEvents cMenuStrip As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents tsZatvoriPlacanje As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsIspisRacuna As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Placanje_RB As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Placanje_Datum As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Placanje_Iznos As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Placanje_MT As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Placanje_Ura As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Placanje_Napomena As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Placanje_Godina As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Placanje_Broj As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents nudIDPartner As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblVrstaDok As System.Windows.Forms.Label
    Friend WithEvents btnIspis As System.Windows.Forms.Button
    Friend WithEvents Godina As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Broj As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Dokument As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents BrRacuna As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Naziv As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Datum As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Dospijece As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Iznos As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Placeno As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Otvoreno As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ZiroRn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PNB1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PNB2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Opis As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DatumKnjizenja As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents IDVanjski As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents VrstaDok As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DatumZakljRacuna As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
