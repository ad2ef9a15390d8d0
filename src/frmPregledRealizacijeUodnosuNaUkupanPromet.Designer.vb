<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPregledRealizacijeUodnosuNaUkupanPromet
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
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataVisualization_Charting_ChartArea3 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim DataVisualization_Charting_Legend3 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend()
        Dim Series13 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim DataVisualization_Charting_Title3 As System.Windows.Forms.DataVisualization.Charting.Title = New System.Windows.Forms.DataVisualization.Charting.Title()
        Dim DataVisualization_Charting_ChartArea4 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim DataVisualization_Charting_Legend4 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend()
        Dim Series14 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim DataVisualization_Charting_Title4 As System.Windows.Forms.DataVisualization.Charting.Title = New System.Windows.Forms.DataVisualization.Charting.Title()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPregledRealizacijeUodnosuNaUkupanPromet))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.btnIzgledGrafa = New System.Windows.Forms.Button()
        Me.btnPrikazi = New System.Windows.Forms.Button()
        Me.btnIspis = New System.Windows.Forms.Button()
        Me.btnOdustani = New System.Windows.Forms.Button()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.cboVrsta = New System.Windows.Forms.ComboBox()
        Me.dtpDatumOd = New System.Windows.Forms.DateTimePicker()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.dtpDatumDo = New System.Windows.Forms.DateTimePicker()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.cboOdjeli = New System.Windows.Forms.ComboBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.cboMT = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.dgvOstalo = New System.Windows.Forms.DataGridView()
        Me.ID1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Naziv1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Kolicina1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Iznos1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.UdioPKol1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.UdioPKn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.dgvOdjel = New System.Windows.Forms.DataGridView()
        Me.ID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Naziv = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Kolicina = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Iznos = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.UdioPKol = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.UdioPKn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Chart1 = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.Chart2 = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        CType(Me.dgvOstalo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvOdjel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Chart1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Chart2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.btnIzgledGrafa)
        Me.GroupBox1.Controls.Add(Me.btnPrikazi)
        Me.GroupBox1.Controls.Add(Me.btnIspis)
        Me.GroupBox1.Controls.Add(Me.btnOdustani)
        Me.GroupBox1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.GroupBox1.Location = New System.Drawing.Point(0, 496)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(994, 76)
        Me.GroupBox1.TabIndex = 4
        Me.GroupBox1.TabStop = False
        '
        'btnIzgledGrafa
        '
        Me.btnIzgledGrafa.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnIzgledGrafa.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnIzgledGrafa.ForeColor = System.Drawing.Color.MidnightBlue
        Me.btnIzgledGrafa.Image = My.Resources.Resources.chart_32x32
        Me.btnIzgledGrafa.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnIzgledGrafa.Location = New System.Drawing.Point(592, 19)
        Me.btnIzgledGrafa.Name = "btnIzgledGrafa"
        Me.btnIzgledGrafa.Size = New System.Drawing.Size(113, 45)
        Me.btnIzgledGrafa.TabIndex = 1
        Me.btnIzgledGrafa.TabStop = False
        Me.btnIzgledGrafa.Text = "Izgled grafa"
        Me.btnIzgledGrafa.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnIzgledGrafa.UseVisualStyleBackColor = True
        '
        'btnPrikazi
        '
        Me.btnPrikazi.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnPrikazi.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnPrikazi.ForeColor = System.Drawing.Color.MidnightBlue
        Me.btnPrikazi.Image = My.Resources.Resources.window_column_32x32
        Me.btnPrikazi.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnPrikazi.Location = New System.Drawing.Point(6, 19)
        Me.btnPrikazi.Name = "btnPrikazi"
        Me.btnPrikazi.Size = New System.Drawing.Size(113, 45)
        Me.btnPrikazi.TabIndex = 0
        Me.btnPrikazi.Text = "Prikaži"
        Me.btnPrikazi.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnPrikazi.UseVisualStyleBackColor = True
        '
        'btnIspis
        '
        Me.btnIspis.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnIspis.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnIspis.ForeColor = System.Drawing.Color.MidnightBlue
        Me.btnIspis.Image = My.Resources.Resources._print
        Me.btnIspis.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnIspis.Location = New System.Drawing.Point(732, 19)
        Me.btnIspis.Name = "btnIspis"
        Me.btnIspis.Size = New System.Drawing.Size(113, 45)
        Me.btnIspis.TabIndex = 2
        Me.btnIspis.TabStop = False
        Me.btnIspis.Text = "&Ispis"
        Me.btnIspis.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnIspis.UseVisualStyleBackColor = True
        '
        'btnOdustani
        '
        Me.btnOdustani.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnOdustani.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnOdustani.ForeColor = System.Drawing.Color.MidnightBlue
        Me.btnOdustani.Image = My.Resources.Resources.cancel_32
        Me.btnOdustani.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnOdustani.Location = New System.Drawing.Point(872, 19)
        Me.btnOdustani.Name = "btnOdustani"
        Me.btnOdustani.Size = New System.Drawing.Size(113, 45)
        Me.btnOdustani.TabIndex = 3
        Me.btnOdustani.TabStop = False
        Me.btnOdustani.Text = "&Odustani"
        Me.btnOdustani.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnOdustani.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Label6)
        Me.GroupBox2.Controls.Add(Me.cboVrsta)
        Me.GroupBox2.Controls.Add(Me.dtpDatumOd)
        Me.GroupBox2.Controls.Add(Me.Label3)
        Me.GroupBox2.Controls.Add(Me.dtpDatumDo)
        Me.GroupBox2.Controls.Add(Me.Label4)
        Me.GroupBox2.Controls.Add(Me.cboOdjeli)
        Me.GroupBox2.Controls.Add(Me.Label13)
        Me.GroupBox2.Controls.Add(Me.cboMT)
        Me.GroupBox2.Controls.Add(Me.Label1)
        Me.GroupBox2.Dock = System.Windows.Forms.DockStyle.Top
        Me.GroupBox2.Location = New System.Drawing.Point(0, 0)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(994, 82)
        Me.GroupBox2.TabIndex = 0
        Me.GroupBox2.TabStop = False
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.ForeColor = System.Drawing.Color.White
        Me.Label6.Location = New System.Drawing.Point(589, 52)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(34, 13)
        Me.Label6.TabIndex = 55
        Me.Label6.Text = "Vrsta:"
        '
        'cboVrsta
        '
        Me.cboVrsta.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cboVrsta.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboVrsta.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cboVrsta.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboVrsta.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cboVrsta.FormattingEnabled = True
        Me.cboVrsta.Items.AddRange(New Object() {"Realizacija ciljane grupe u odnosu na ukupan promet", "Najčešće prodavane grupe artikala uz ciljanu grupu"})
        Me.cboVrsta.Location = New System.Drawing.Point(650, 48)
        Me.cboVrsta.Name = "cboVrsta"
        Me.cboVrsta.Size = New System.Drawing.Size(332, 21)
        Me.cboVrsta.TabIndex = 4
        '
        'dtpDatumOd
        '
        Me.dtpDatumOd.Cursor = System.Windows.Forms.Cursors.Hand
        Me.dtpDatumOd.CustomFormat = "dd.MM.yyyy"
        Me.dtpDatumOd.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpDatumOd.Location = New System.Drawing.Point(650, 19)
        Me.dtpDatumOd.Name = "dtpDatumOd"
        Me.dtpDatumOd.Size = New System.Drawing.Size(100, 20)
        Me.dtpDatumOd.TabIndex = 2
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.ForeColor = System.Drawing.Color.White
        Me.Label3.Location = New System.Drawing.Point(589, 23)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(55, 13)
        Me.Label3.TabIndex = 51
        Me.Label3.Text = "Period od:"
        '
        'dtpDatumDo
        '
        Me.dtpDatumDo.Cursor = System.Windows.Forms.Cursors.Hand
        Me.dtpDatumDo.CustomFormat = "dd.MM.yyyy"
        Me.dtpDatumDo.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpDatumDo.Location = New System.Drawing.Point(882, 19)
        Me.dtpDatumDo.Name = "dtpDatumDo"
        Me.dtpDatumDo.Size = New System.Drawing.Size(100, 20)
        Me.dtpDatumDo.TabIndex = 3
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.ForeColor = System.Drawing.Color.White
        Me.Label4.Location = New System.Drawing.Point(852, 23)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(24, 13)
        Me.Label4.TabIndex = 48
        Me.Label4.Text = "Do:"
        '
        'cboOdjeli
        '
        Me.cboOdjeli.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cboOdjeli.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboOdjeli.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cboOdjeli.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboOdjeli.Enabled = False
        Me.cboOdjeli.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cboOdjeli.FormattingEnabled = True
        Me.cboOdjeli.Location = New System.Drawing.Point(161, 48)
        Me.cboOdjeli.Name = "cboOdjeli"
        Me.cboOdjeli.Size = New System.Drawing.Size(395, 21)
        Me.cboOdjeli.TabIndex = 1
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.ForeColor = System.Drawing.Color.White
        Me.Label13.Location = New System.Drawing.Point(15, 52)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(120, 13)
        Me.Label13.TabIndex = 53
        Me.Label13.Text = "Ciljana grupa proizvoda:"
        '
        'cboMT
        '
        Me.cboMT.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cboMT.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboMT.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cboMT.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboMT.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cboMT.FormattingEnabled = True
        Me.cboMT.Location = New System.Drawing.Point(161, 19)
        Me.cboMT.Name = "cboMT"
        Me.cboMT.Size = New System.Drawing.Size(395, 21)
        Me.cboMT.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Location = New System.Drawing.Point(15, 23)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(73, 13)
        Me.Label1.TabIndex = 52
        Me.Label1.Text = "Mjesto troška:"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.dgvOstalo)
        Me.GroupBox3.Controls.Add(Me.Label5)
        Me.GroupBox3.Controls.Add(Me.Label2)
        Me.GroupBox3.Controls.Add(Me.dgvOdjel)
        Me.GroupBox3.Dock = System.Windows.Forms.DockStyle.Left
        Me.GroupBox3.Location = New System.Drawing.Point(0, 82)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(586, 414)
        Me.GroupBox3.TabIndex = 1
        Me.GroupBox3.TabStop = False
        '
        'dgvOstalo
        '
        Me.dgvOstalo.AllowUserToAddRows = False
        Me.dgvOstalo.AllowUserToDeleteRows = False
        Me.dgvOstalo.AllowUserToResizeColumns = False
        Me.dgvOstalo.AllowUserToResizeRows = False
        Me.dgvOstalo.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvOstalo.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.dgvOstalo.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvOstalo.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ID1, Me.Naziv1, Me.Kolicina1, Me.Iznos1, Me.UdioPKol1, Me.UdioPKn1})
        Me.dgvOstalo.Cursor = System.Windows.Forms.Cursors.Hand
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle8.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        DataGridViewCellStyle8.ForeColor = System.Drawing.Color.MidnightBlue
        DataGridViewCellStyle8.SelectionBackColor = System.Drawing.Color.MidnightBlue
        DataGridViewCellStyle8.SelectionForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle8.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvOstalo.DefaultCellStyle = DataGridViewCellStyle8
        Me.dgvOstalo.GridColor = System.Drawing.Color.LightSteelBlue
        Me.dgvOstalo.Location = New System.Drawing.Point(6, 183)
        Me.dgvOstalo.MultiSelect = False
        Me.dgvOstalo.Name = "dgvOstalo"
        Me.dgvOstalo.ReadOnly = True
        Me.dgvOstalo.RowHeadersVisible = False
        Me.dgvOstalo.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvOstalo.Size = New System.Drawing.Size(570, 224)
        Me.dgvOstalo.TabIndex = 57
        Me.dgvOstalo.TabStop = False
        '
        'ID1
        '
        Me.ID1.DataPropertyName = "ID1"
        Me.ID1.HeaderText = "ID"
        Me.ID1.Name = "ID1"
        Me.ID1.ReadOnly = True
        Me.ID1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.ID1.Visible = False
        '
        'Naziv1
        '
        Me.Naziv1.DataPropertyName = "Naziv1"
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.Naziv1.DefaultCellStyle = DataGridViewCellStyle7
        Me.Naziv1.HeaderText = "Naziv"
        Me.Naziv1.Name = "Naziv1"
        Me.Naziv1.ReadOnly = True
        Me.Naziv1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Naziv1.Width = 200
        '
        'Kolicina1
        '
        Me.Kolicina1.DataPropertyName = "Kolicina1"
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle9.Format = "N3"
        DataGridViewCellStyle9.NullValue = "0"
        Me.Kolicina1.DefaultCellStyle = DataGridViewCellStyle9
        Me.Kolicina1.HeaderText = "Količina"
        Me.Kolicina1.Name = "Kolicina1"
        Me.Kolicina1.ReadOnly = True
        Me.Kolicina1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Iznos1
        '
        Me.Iznos1.DataPropertyName = "Iznos1"
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle10.Format = "N2"
        DataGridViewCellStyle10.NullValue = "0"
        Me.Iznos1.DefaultCellStyle = DataGridViewCellStyle10
        Me.Iznos1.HeaderText = "Iznos"
        Me.Iznos1.Name = "Iznos1"
        Me.Iznos1.ReadOnly = True
        Me.Iznos1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'UdioPKol1
        '
        Me.UdioPKol1.DataPropertyName = "UdioPKol1"
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle11.Format = "N2"
        DataGridViewCellStyle11.NullValue = "0"
        Me.UdioPKol1.DefaultCellStyle = DataGridViewCellStyle11
        Me.UdioPKol1.HeaderText = "Udio %"
        Me.UdioPKol1.Name = "UdioPKol1"
        Me.UdioPKol1.ReadOnly = True
        Me.UdioPKol1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.UdioPKol1.Width = 75
        '
        'UdioPKn1
        '
        Me.UdioPKn1.DataPropertyName = "UdioPKn1"
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle14.Format = "N2"
        DataGridViewCellStyle14.NullValue = "0"
        Me.UdioPKn1.DefaultCellStyle = DataGridViewCellStyle14
        Me.UdioPKn1.HeaderText = "Udio % kn"
        Me.UdioPKn1.Name = "UdioPKn1"
        Me.UdioPKn1.ReadOnly = True
        Me.UdioPKn1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.UdioPKn1.Width = 75
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.ForeColor = System.Drawing.Color.White
        Me.Label5.Location = New System.Drawing.Point(6, 169)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(170, 13)
        Me.Label5.TabIndex = 56
        Me.Label5.Text = "Realizacija za ostale grupe artikala"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.ForeColor = System.Drawing.Color.White
        Me.Label2.Location = New System.Drawing.Point(6, 16)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(172, 13)
        Me.Label2.TabIndex = 54
        Me.Label2.Text = "Realizacija za ciljanu grupu artikala"
        '
        'dgvOdjel
        '
        Me.dgvOdjel.AllowUserToAddRows = False
        Me.dgvOdjel.AllowUserToDeleteRows = False
        Me.dgvOdjel.AllowUserToResizeColumns = False
        Me.dgvOdjel.AllowUserToResizeRows = False
        Me.dgvOdjel.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle12.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        DataGridViewCellStyle12.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle12.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle12.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle12.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvOdjel.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle12
        Me.dgvOdjel.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvOdjel.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ID, Me.Naziv, Me.Kolicina, Me.Iznos, Me.UdioPKol, Me.UdioPKn})
        Me.dgvOdjel.Cursor = System.Windows.Forms.Cursors.Hand
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle13.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        DataGridViewCellStyle13.ForeColor = System.Drawing.Color.MidnightBlue
        DataGridViewCellStyle13.SelectionBackColor = System.Drawing.Color.MidnightBlue
        DataGridViewCellStyle13.SelectionForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle13.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvOdjel.DefaultCellStyle = DataGridViewCellStyle13
        Me.dgvOdjel.GridColor = System.Drawing.Color.LightSteelBlue
        Me.dgvOdjel.Location = New System.Drawing.Point(6, 32)
        Me.dgvOdjel.MultiSelect = False
        Me.dgvOdjel.Name = "dgvOdjel"
        Me.dgvOdjel.ReadOnly = True
        Me.dgvOdjel.RowHeadersVisible = False
        Me.dgvOdjel.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvOdjel.Size = New System.Drawing.Size(570, 130)
        Me.dgvOdjel.TabIndex = 0
        Me.dgvOdjel.TabStop = False
        '
        'ID
        '
        Me.ID.DataPropertyName = "ID"
        Me.ID.HeaderText = "ID"
        Me.ID.Name = "ID"
        Me.ID.ReadOnly = True
        Me.ID.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.ID.Visible = False
        '
        'Naziv
        '
        Me.Naziv.DataPropertyName = "Naziv"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.Naziv.DefaultCellStyle = DataGridViewCellStyle3
        Me.Naziv.HeaderText = "Naziv"
        Me.Naziv.Name = "Naziv"
        Me.Naziv.ReadOnly = True
        Me.Naziv.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Naziv.Width = 200
        '
        'Kolicina
        '
        Me.Kolicina.DataPropertyName = "Kolicina"
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle1.Format = "N3"
        DataGridViewCellStyle1.NullValue = "0"
        Me.Kolicina.DefaultCellStyle = DataGridViewCellStyle1
        Me.Kolicina.HeaderText = "Količina"
        Me.Kolicina.Name = "Kolicina"
        Me.Kolicina.ReadOnly = True
        Me.Kolicina.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Iznos
        '
        Me.Iznos.DataPropertyName = "Iznos"
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle4.Format = "N2"
        DataGridViewCellStyle4.NullValue = "0"
        Me.Iznos.DefaultCellStyle = DataGridViewCellStyle4
        Me.Iznos.HeaderText = "Iznos"
        Me.Iznos.Name = "Iznos"
        Me.Iznos.ReadOnly = True
        Me.Iznos.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'UdioPKol
        '
        Me.UdioPKol.DataPropertyName = "UdioPKol"
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle5.Format = "N2"
        DataGridViewCellStyle5.NullValue = "0"
        Me.UdioPKol.DefaultCellStyle = DataGridViewCellStyle5
        Me.UdioPKol.HeaderText = "Udio %"
        Me.UdioPKol.Name = "UdioPKol"
        Me.UdioPKol.ReadOnly = True
        Me.UdioPKol.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.UdioPKol.Width = 75
        '
        'UdioPKn
        '
        Me.UdioPKn.DataPropertyName = "UdioPKn"
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle6.Format = "N2"
        DataGridViewCellStyle6.NullValue = "0"
        Me.UdioPKn.DefaultCellStyle = DataGridViewCellStyle6
        Me.UdioPKn.HeaderText = "Udio % kn"
        Me.UdioPKn.Name = "UdioPKn"
        Me.UdioPKn.ReadOnly = True
        Me.UdioPKn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.UdioPKn.Width = 75
        '
        'Chart1
        '
        Me.Chart1.BackColor = System.Drawing.Color.LightSlateGray
        Me.Chart1.BackGradientStyle = System.Windows.Forms.DataVisualization.Charting.GradientStyle.HorizontalCenter
        DataVisualization_Charting_ChartArea3.BackColor = System.Drawing.Color.Gainsboro
        DataVisualization_Charting_ChartArea3.BorderColor = System.Drawing.Color.Empty
        DataVisualization_Charting_ChartArea3.Name = "ChartArea1"
        Me.Chart1.ChartAreas.Add(DataVisualization_Charting_ChartArea3)
        Me.Chart1.Cursor = System.Windows.Forms.Cursors.Hand
        DataVisualization_Charting_Legend3.Name = "Legend1"
        Me.Chart1.Legends.Add(DataVisualization_Charting_Legend3)
        Me.Chart1.Location = New System.Drawing.Point(592, 91)
        Me.Chart1.Name = "Chart1"
        Me.Chart1.Palette = System.Windows.Forms.DataVisualization.Charting.ChartColorPalette.SeaGreen
        Series13.ChartArea = "ChartArea1"
        Series13.CustomProperties = "DrawingStyle=Cylinder, LabelStyle=Top"
        Series13.Font = New System.Drawing.Font("Arial Narrow", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Series13.IsValueShownAsLabel = True
        Series13.LabelBackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Series13.LabelBorderColor = System.Drawing.Color.Gray
        Series13.LabelForeColor = System.Drawing.Color.White
        Series13.LabelFormat = "N2"
        Series13.Legend = "Legend1"
        Series13.Name = "Series1"
        Me.Chart1.Series.Add(Series13)
        Me.Chart1.Size = New System.Drawing.Size(393, 203)
        Me.Chart1.TabIndex = 2
        Me.Chart1.TabStop = False
        DataVisualization_Charting_Title3.ForeColor = System.Drawing.Color.White
        DataVisualization_Charting_Title3.Name = "Title1"
        DataVisualization_Charting_Title3.Text = "Ukupni iznos"
        Me.Chart1.Titles.Add(DataVisualization_Charting_Title3)
        '
        'Chart2
        '
        Me.Chart2.BackColor = System.Drawing.Color.LightSlateGray
        Me.Chart2.BackGradientStyle = System.Windows.Forms.DataVisualization.Charting.GradientStyle.HorizontalCenter
        DataVisualization_Charting_ChartArea4.BackColor = System.Drawing.Color.Gainsboro
        DataVisualization_Charting_ChartArea4.BorderColor = System.Drawing.Color.Empty
        DataVisualization_Charting_ChartArea4.Name = "ChartArea1"
        Me.Chart2.ChartAreas.Add(DataVisualization_Charting_ChartArea4)
        Me.Chart2.Cursor = System.Windows.Forms.Cursors.Hand
        DataVisualization_Charting_Legend4.Name = "Legend1"
        Me.Chart2.Legends.Add(DataVisualization_Charting_Legend4)
        Me.Chart2.Location = New System.Drawing.Point(592, 307)
        Me.Chart2.Name = "Chart2"
        Series14.ChartArea = "ChartArea1"
        Series14.CustomProperties = "DrawingStyle=Cylinder, LabelStyle=Top"
        Series14.Font = New System.Drawing.Font("Arial Narrow", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Series14.IsValueShownAsLabel = True
        Series14.LabelBackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Series14.LabelBorderColor = System.Drawing.Color.Gray
        Series14.LabelForeColor = System.Drawing.Color.White
        Series14.LabelFormat = "N3"
        Series14.Legend = "Legend1"
        Series14.Name = "Series1"
        Me.Chart2.Series.Add(Series14)
        Me.Chart2.Size = New System.Drawing.Size(393, 189)
        Me.Chart2.TabIndex = 3
        Me.Chart2.TabStop = False
        DataVisualization_Charting_Title4.ForeColor = System.Drawing.Color.White
        DataVisualization_Charting_Title4.Name = "Title1"
        DataVisualization_Charting_Title4.Text = "Ukupno količina"
        Me.Chart2.Titles.Add(DataVisualization_Charting_Title4)
        '
        'frmPregledRealizacijeUodnosuNaUkupanPromet
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightSlateGray
        Me.ClientSize = New System.Drawing.Size(994, 572)
        Me.Controls.Add(Me.Chart2)
        Me.Controls.Add(Me.Chart1)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.Name = "frmPregledRealizacijeUodnosuNaUkupanPromet"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Pregled realizacije grupe artikala u odnosu na ukupan promet"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        CType(Me.dgvOstalo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvOdjel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Chart1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Chart2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents dtpDatumOd As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents dtpDatumDo As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cboOdjeli As System.Windows.Forms.ComboBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents cboMT As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents btnPrikazi As System.Windows.Forms.Button
    Friend WithEvents btnIspis As System.Windows.Forms.Button
    Friend WithEvents btnOdustani As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents dgvOdjel As System.Windows.Forms.DataGridView
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents dgvOstalo As System.Windows.Forms.DataGridView
    Friend WithEvents ID1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Naziv1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Kolicina1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Iznos1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents UdioPKol1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents UdioPKn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Naziv As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Kolicina As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Iznos As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents UdioPKol As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents UdioPKn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Chart1 As System.Windows.Forms.DataVisualization.Charting.Chart
    Friend WithEvents btnIzgledGrafa As System.Windows.Forms.Button
    Friend WithEvents Chart2 As System.Windows.Forms.DataVisualization.Charting.Chart
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents cboVrsta As System.Windows.Forms.ComboBox
End Class
