<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmUnosUlaznogRacuna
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmUnosUlaznogRacuna))
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.nudGodina = New System.Windows.Forms.NumericUpDown()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cboMT = New System.Windows.Forms.ComboBox()
        Me.nudUlBroj = New System.Windows.Forms.NumericUpDown()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.btnNoviUnos = New System.Windows.Forms.Button()
        Me.btnSpremi = New System.Windows.Forms.Button()
        Me.btnOdustani = New System.Windows.Forms.Button()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.dtpDatumKnjzenja = New System.Windows.Forms.DateTimePicker()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.nudBruttoIznos = New System.Windows.Forms.NumericUpDown()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.nudIznosPoreza = New System.Windows.Forms.NumericUpDown()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtNapomena = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtBrojRacuna = New System.Windows.Forms.TextBox()
        Me.dtpDatumDospijeca = New System.Windows.Forms.DateTimePicker()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.dtpDatumRacuna = New System.Windows.Forms.DateTimePicker()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.cboDobavljac = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.txtIDVanjski = New System.Windows.Forms.TextBox()
        Me.txtPNB2 = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.txtPNB1 = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.txtZiroRacun = New System.Windows.Forms.TextBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.btnRacuniPoPartneru = New System.Windows.Forms.Button()
        Me.btnPrikaziSveRacune = New System.Windows.Forms.Button()
        Me.dgvRacuni = New System.Windows.Forms.DataGridView()
        Me.Broj = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Partner = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Datum = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DatumKnjizenja = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Iznos = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.MT = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Godina = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GroupBox1.SuspendLayout()
        CType(Me.nudGodina, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudUlBroj, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        CType(Me.nudBruttoIznos, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudIznosPoreza, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox4.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.dgvRacuni, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.nudGodina)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.cboMT)
        resources.ApplyResources(Me.GroupBox1, "GroupBox1")
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabStop = False
        '
        'nudGodina
        '
        resources.ApplyResources(Me.nudGodina, "nudGodina")
        Me.nudGodina.Maximum = New Decimal(New Integer() {9999, 0, 0, 0})
        Me.nudGodina.Minimum = New Decimal(New Integer() {2000, 0, 0, 0})
        Me.nudGodina.Name = "nudGodina"
        Me.nudGodina.Value = New Decimal(New Integer() {2010, 0, 0, 0})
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
        'nudUlBroj
        '
        resources.ApplyResources(Me.nudUlBroj, "nudUlBroj")
        Me.nudUlBroj.Maximum = New Decimal(New Integer() {99999999, 0, 0, 0})
        Me.nudUlBroj.Name = "nudUlBroj"
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.ForeColor = System.Drawing.Color.White
        Me.Label2.Name = "Label2"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.btnNoviUnos)
        Me.GroupBox2.Controls.Add(Me.btnSpremi)
        Me.GroupBox2.Controls.Add(Me.btnOdustani)
        resources.ApplyResources(Me.GroupBox2, "GroupBox2")
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.TabStop = False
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
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.dtpDatumKnjzenja)
        Me.GroupBox3.Controls.Add(Me.Label14)
        Me.GroupBox3.Controls.Add(Me.Label10)
        Me.GroupBox3.Controls.Add(Me.nudBruttoIznos)
        Me.GroupBox3.Controls.Add(Me.Label9)
        Me.GroupBox3.Controls.Add(Me.nudIznosPoreza)
        Me.GroupBox3.Controls.Add(Me.Label8)
        Me.GroupBox3.Controls.Add(Me.txtNapomena)
        Me.GroupBox3.Controls.Add(Me.Label7)
        Me.GroupBox3.Controls.Add(Me.txtBrojRacuna)
        Me.GroupBox3.Controls.Add(Me.dtpDatumDospijeca)
        Me.GroupBox3.Controls.Add(Me.Label6)
        Me.GroupBox3.Controls.Add(Me.dtpDatumRacuna)
        Me.GroupBox3.Controls.Add(Me.Label4)
        Me.GroupBox3.Controls.Add(Me.cboDobavljac)
        Me.GroupBox3.Controls.Add(Me.Label5)
        Me.GroupBox3.Controls.Add(Me.nudUlBroj)
        Me.GroupBox3.Controls.Add(Me.Label2)
        resources.ApplyResources(Me.GroupBox3, "GroupBox3")
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.TabStop = False
        '
        'dtpDatumKnjzenja
        '
        Me.dtpDatumKnjzenja.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.dtpDatumKnjzenja, "dtpDatumKnjzenja")
        Me.dtpDatumKnjzenja.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpDatumKnjzenja.Name = "dtpDatumKnjzenja"
        Me.dtpDatumKnjzenja.ShowUpDown = True
        '
        'Label14
        '
        resources.ApplyResources(Me.Label14, "Label14")
        Me.Label14.ForeColor = System.Drawing.Color.White
        Me.Label14.Name = "Label14"
        '
        'Label10
        '
        resources.ApplyResources(Me.Label10, "Label10")
        Me.Label10.ForeColor = System.Drawing.Color.White
        Me.Label10.Name = "Label10"
        '
        'nudBruttoIznos
        '
        Me.nudBruttoIznos.DecimalPlaces = 2
        resources.ApplyResources(Me.nudBruttoIznos, "nudBruttoIznos")
        Me.nudBruttoIznos.Maximum = New Decimal(New Integer() {1410065407, 2, 0, 0})
        Me.nudBruttoIznos.Minimum = New Decimal(New Integer() {1410065407, 2, 0, -2147483648})
        Me.nudBruttoIznos.Name = "nudBruttoIznos"
        '
        'Label9
        '
        resources.ApplyResources(Me.Label9, "Label9")
        Me.Label9.ForeColor = System.Drawing.Color.White
        Me.Label9.Name = "Label9"
        '
        'nudIznosPoreza
        '
        Me.nudIznosPoreza.DecimalPlaces = 2
        resources.ApplyResources(Me.nudIznosPoreza, "nudIznosPoreza")
        Me.nudIznosPoreza.Maximum = New Decimal(New Integer() {1410065407, 2, 0, 0})
        Me.nudIznosPoreza.Minimum = New Decimal(New Integer() {1410065407, 2, 0, -2147483648})
        Me.nudIznosPoreza.Name = "nudIznosPoreza"
        '
        'Label8
        '
        resources.ApplyResources(Me.Label8, "Label8")
        Me.Label8.ForeColor = System.Drawing.Color.White
        Me.Label8.Name = "Label8"
        '
        'txtNapomena
        '
        resources.ApplyResources(Me.txtNapomena, "txtNapomena")
        Me.txtNapomena.Name = "txtNapomena"
        '
        'Label7
        '
        resources.ApplyResources(Me.Label7, "Label7")
        Me.Label7.ForeColor = System.Drawing.Color.White
        Me.Label7.Name = "Label7"
        '
        'txtBrojRacuna
        '
        resources.ApplyResources(Me.txtBrojRacuna, "txtBrojRacuna")
        Me.txtBrojRacuna.Name = "txtBrojRacuna"
        '
        'dtpDatumDospijeca
        '
        Me.dtpDatumDospijeca.Cursor = System.Windows.Forms.Cursors.Hand
        Me.dtpDatumDospijeca.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        resources.ApplyResources(Me.dtpDatumDospijeca, "dtpDatumDospijeca")
        Me.dtpDatumDospijeca.Name = "dtpDatumDospijeca"
        '
        'Label6
        '
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.ForeColor = System.Drawing.Color.White
        Me.Label6.Name = "Label6"
        '
        'dtpDatumRacuna
        '
        Me.dtpDatumRacuna.Cursor = System.Windows.Forms.Cursors.Hand
        Me.dtpDatumRacuna.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        resources.ApplyResources(Me.dtpDatumRacuna, "dtpDatumRacuna")
        Me.dtpDatumRacuna.Name = "dtpDatumRacuna"
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.ForeColor = System.Drawing.Color.White
        Me.Label4.Name = "Label4"
        '
        'cboDobavljac
        '
        Me.cboDobavljac.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cboDobavljac.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboDobavljac.BackColor = System.Drawing.Color.White
        Me.cboDobavljac.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cboDobavljac.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cboDobavljac, "cboDobavljac")
        Me.cboDobavljac.FormattingEnabled = True
        Me.cboDobavljac.Name = "cboDobavljac"
        '
        'Label5
        '
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.ForeColor = System.Drawing.Color.White
        Me.Label5.Name = "Label5"
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.Label13)
        Me.GroupBox4.Controls.Add(Me.txtIDVanjski)
        Me.GroupBox4.Controls.Add(Me.txtPNB2)
        Me.GroupBox4.Controls.Add(Me.Label12)
        Me.GroupBox4.Controls.Add(Me.txtPNB1)
        Me.GroupBox4.Controls.Add(Me.Label11)
        Me.GroupBox4.Controls.Add(Me.txtZiroRacun)
        resources.ApplyResources(Me.GroupBox4, "GroupBox4")
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.TabStop = False
        '
        'Label13
        '
        resources.ApplyResources(Me.Label13, "Label13")
        Me.Label13.ForeColor = System.Drawing.Color.White
        Me.Label13.Name = "Label13"
        '
        'txtIDVanjski
        '
        resources.ApplyResources(Me.txtIDVanjski, "txtIDVanjski")
        Me.txtIDVanjski.Name = "txtIDVanjski"
        '
        'txtPNB2
        '
        resources.ApplyResources(Me.txtPNB2, "txtPNB2")
        Me.txtPNB2.Name = "txtPNB2"
        '
        'Label12
        '
        resources.ApplyResources(Me.Label12, "Label12")
        Me.Label12.ForeColor = System.Drawing.Color.White
        Me.Label12.Name = "Label12"
        '
        'txtPNB1
        '
        resources.ApplyResources(Me.txtPNB1, "txtPNB1")
        Me.txtPNB1.Name = "txtPNB1"
        '
        'Label11
        '
        resources.ApplyResources(Me.Label11, "Label11")
        Me.Label11.ForeColor = System.Drawing.Color.White
        Me.Label11.Name = "Label11"
        '
        'txtZiroRacun
        '
        resources.ApplyResources(Me.txtZiroRacun, "txtZiroRacun")
        Me.txtZiroRacun.Name = "txtZiroRacun"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.btnRacuniPoPartneru)
        Me.Panel1.Controls.Add(Me.btnPrikaziSveRacune)
        Me.Panel1.Controls.Add(Me.dgvRacuni)
        resources.ApplyResources(Me.Panel1, "Panel1")
        Me.Panel1.Name = "Panel1"
        '
        'btnRacuniPoPartneru
        '
        Me.btnRacuniPoPartneru.ForeColor = System.Drawing.Color.MidnightBlue
        Me.btnRacuniPoPartneru.Image = My.Resources.Resources.businessman_view
        resources.ApplyResources(Me.btnRacuniPoPartneru, "btnRacuniPoPartneru")
        Me.btnRacuniPoPartneru.Name = "btnRacuniPoPartneru"
        Me.btnRacuniPoPartneru.TabStop = False
        Me.btnRacuniPoPartneru.UseVisualStyleBackColor = True
        '
        'btnPrikaziSveRacune
        '
        Me.btnPrikaziSveRacune.ForeColor = System.Drawing.Color.MidnightBlue
        Me.btnPrikaziSveRacune.Image = My.Resources.Resources.data_table
        resources.ApplyResources(Me.btnPrikaziSveRacune, "btnPrikaziSveRacune")
        Me.btnPrikaziSveRacune.Name = "btnPrikaziSveRacune"
        Me.btnPrikaziSveRacune.TabStop = False
        Me.btnPrikaziSveRacune.UseVisualStyleBackColor = True
        '
        'dgvRacuni
        '
        Me.dgvRacuni.AllowUserToAddRows = False
        Me.dgvRacuni.AllowUserToDeleteRows = False
        Me.dgvRacuni.AllowUserToResizeColumns = False
        Me.dgvRacuni.AllowUserToResizeRows = False
        Me.dgvRacuni.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvRacuni.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.dgvRacuni.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvRacuni.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Broj, Me.Partner, Me.Datum, Me.DatumKnjizenja, Me.Iznos, Me.MT, Me.Godina})
        Me.dgvRacuni.Cursor = System.Windows.Forms.Cursors.Hand
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle10.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        DataGridViewCellStyle10.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle10.SelectionBackColor = System.Drawing.Color.MidnightBlue
        DataGridViewCellStyle10.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle10.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvRacuni.DefaultCellStyle = DataGridViewCellStyle10
        Me.dgvRacuni.GridColor = System.Drawing.Color.LightSteelBlue
        resources.ApplyResources(Me.dgvRacuni, "dgvRacuni")
        Me.dgvRacuni.MultiSelect = False
        Me.dgvRacuni.Name = "dgvRacuni"
        Me.dgvRacuni.ReadOnly = True
        Me.dgvRacuni.RowHeadersVisible = False
        DataGridViewCellStyle11.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle11.ForeColor = System.Drawing.Color.MidnightBlue
        DataGridViewCellStyle11.SelectionBackColor = System.Drawing.Color.MidnightBlue
        Me.dgvRacuni.RowsDefaultCellStyle = DataGridViewCellStyle11
        Me.dgvRacuni.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvRacuni.TabStop = False
        '
        'Broj
        '
        Me.Broj.DataPropertyName = "Broj"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle3.Format = "N0"
        DataGridViewCellStyle3.NullValue = "0"
        Me.Broj.DefaultCellStyle = DataGridViewCellStyle3
        resources.ApplyResources(Me.Broj, "Broj")
        Me.Broj.Name = "Broj"
        Me.Broj.ReadOnly = True
        Me.Broj.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Partner
        '
        Me.Partner.DataPropertyName = "Partner"
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Partner.DefaultCellStyle = DataGridViewCellStyle4
        resources.ApplyResources(Me.Partner, "Partner")
        Me.Partner.Name = "Partner"
        Me.Partner.ReadOnly = True
        Me.Partner.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Datum
        '
        Me.Datum.DataPropertyName = "Datum"
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle5.Format = "dd.MM.yyyy"
        DataGridViewCellStyle5.NullValue = Nothing
        Me.Datum.DefaultCellStyle = DataGridViewCellStyle5
        resources.ApplyResources(Me.Datum, "Datum")
        Me.Datum.Name = "Datum"
        Me.Datum.ReadOnly = True
        Me.Datum.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'DatumKnjizenja
        '
        Me.DatumKnjizenja.DataPropertyName = "DatumKnjizenja"
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle6.Format = "MM - yyyy"
        DataGridViewCellStyle6.NullValue = Nothing
        Me.DatumKnjizenja.DefaultCellStyle = DataGridViewCellStyle6
        resources.ApplyResources(Me.DatumKnjizenja, "DatumKnjizenja")
        Me.DatumKnjizenja.Name = "DatumKnjizenja"
        Me.DatumKnjizenja.ReadOnly = True
        Me.DatumKnjizenja.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Iznos
        '
        Me.Iznos.DataPropertyName = "Iznos"
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle7.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle7.Format = "N2"
        DataGridViewCellStyle7.NullValue = "0"
        Me.Iznos.DefaultCellStyle = DataGridViewCellStyle7
        resources.ApplyResources(Me.Iznos, "Iznos")
        Me.Iznos.Name = "Iznos"
        Me.Iznos.ReadOnly = True
        Me.Iznos.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'MT
        '
        Me.MT.DataPropertyName = "MT"
        resources.ApplyResources(Me.MT, "MT")
        Me.MT.Name = "MT"
        Me.MT.ReadOnly = True
        Me.MT.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Godina
        '
        Me.Godina.DataPropertyName = "Godina"
        resources.ApplyResources(Me.Godina, "Godina")
        Me.Godina.Name = "Godina"
        Me.Godina.ReadOnly = True
        Me.Godina.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'frmUnosUlaznogRacuna
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightSlateGray
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.ForeColor = System.Drawing.Color.White
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.Name = "frmUnosUlaznogRacuna"
        Me.ShowInTaskbar = False
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.nudGodina, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudUlBroj, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        CType(Me.nudBruttoIznos, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudIznosPoreza, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        CType(Me.dgvRacuni, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents nudGodina As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cboMT As System.Windows.Forms.ComboBox
    Friend WithEvents nudUlBroj As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents cboDobavljac As System.Windows.Forms.ComboBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents dtpDatumRacuna As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents dtpDatumDospijeca As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtNapomena As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtBrojRacuna As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents nudBruttoIznos As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents nudIznosPoreza As System.Windows.Forms.NumericUpDown
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents txtPNB2 As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents txtPNB1 As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents txtZiroRacun As System.Windows.Forms.TextBox
    Friend WithEvents btnSpremi As System.Windows.Forms.Button
    Friend WithEvents btnOdustani As System.Windows.Forms.Button
    Friend WithEvents btnNoviUnos As System.Windows.Forms.Button
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents dgvRacuni As System.Windows.Forms.DataGridView
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents txtIDVanjski As System.Windows.Forms.TextBox
    Friend WithEvents btnPrikaziSveRacune As System.Windows.Forms.Button
    Friend WithEvents dtpDatumKnjzenja As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Broj As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Partner As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Datum As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DatumKnjizenja As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Iznos As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents MT As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Godina As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents btnRacuniPoPartneru As System.Windows.Forms.Button

End Class
