<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPregledObracunaBlagajne_anal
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPregledObracunaBlagajne_anal))
        Dim DataGridViewCellStyle40 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle41 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle42 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle43 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle44 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle45 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle46 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle47 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle48 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle49 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle50 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle51 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle52 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle53 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle54 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle55 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.btnPrikazi = New System.Windows.Forms.Button()
        Me.btnIspis = New System.Windows.Forms.Button()
        Me.btnOdustani = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.rb_kasa = New System.Windows.Forms.RadioButton()
        Me.rb_mt = New System.Windows.Forms.RadioButton()
        Me.rb_skupno = New System.Windows.Forms.RadioButton()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.rb_period = New System.Windows.Forms.RadioButton()
        Me.rb_tjedno = New System.Windows.Forms.RadioButton()
        Me.rb_mjesec = New System.Windows.Forms.RadioButton()
        Me.rb_dnevno = New System.Windows.Forms.RadioButton()
        Me.rbBezRepke = New System.Windows.Forms.RadioButton()
        Me.rbSrepkom = New System.Windows.Forms.RadioButton()
        Me.cboKasa = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.dtpDatumOd = New System.Windows.Forms.DateTimePicker()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.dtpDatumDo = New System.Windows.Forms.DateTimePicker()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.cboMT = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.dgvPregledObracunaBlagajne = New System.Windows.Forms.DataGridView()
        Me.MT = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.MTNaziv = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.mjesec = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.tjedan = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ukupno = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.OsnPDV10 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PDV10 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.OsnPDV23 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PDV23 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.OsnPDV25 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PDV25 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.OsnPDV5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PDV5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.OsnPDV13 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PDV13 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.BezPoreza = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Virman = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        CType(Me.dgvPregledObracunaBlagajne, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox2.Controls.Add(Me.btnPrikazi)
        Me.GroupBox2.Controls.Add(Me.btnIspis)
        Me.GroupBox2.Controls.Add(Me.btnOdustani)
        resources.ApplyResources(Me.GroupBox2, "GroupBox2")
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.TabStop = False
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
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox1.Controls.Add(Me.GroupBox4)
        Me.GroupBox1.Controls.Add(Me.GroupBox6)
        Me.GroupBox1.Controls.Add(Me.rbBezRepke)
        Me.GroupBox1.Controls.Add(Me.rbSrepkom)
        Me.GroupBox1.Controls.Add(Me.cboKasa)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.dtpDatumOd)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.dtpDatumDo)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.cboMT)
        Me.GroupBox1.Controls.Add(Me.Label1)
        resources.ApplyResources(Me.GroupBox1, "GroupBox1")
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabStop = False
        '
        'GroupBox4
        '
        Me.GroupBox4.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox4.Controls.Add(Me.rb_kasa)
        Me.GroupBox4.Controls.Add(Me.rb_mt)
        Me.GroupBox4.Controls.Add(Me.rb_skupno)
        Me.GroupBox4.ForeColor = System.Drawing.Color.Black
        resources.ApplyResources(Me.GroupBox4, "GroupBox4")
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.TabStop = False
        '
        'rb_kasa
        '
        resources.ApplyResources(Me.rb_kasa, "rb_kasa")
        Me.rb_kasa.Cursor = System.Windows.Forms.Cursors.Hand
        Me.rb_kasa.ForeColor = System.Drawing.Color.Black
        Me.rb_kasa.Name = "rb_kasa"
        Me.rb_kasa.UseVisualStyleBackColor = True
        '
        'rb_mt
        '
        resources.ApplyResources(Me.rb_mt, "rb_mt")
        Me.rb_mt.Cursor = System.Windows.Forms.Cursors.Hand
        Me.rb_mt.ForeColor = System.Drawing.Color.Black
        Me.rb_mt.Name = "rb_mt"
        Me.rb_mt.UseVisualStyleBackColor = True
        '
        'rb_skupno
        '
        resources.ApplyResources(Me.rb_skupno, "rb_skupno")
        Me.rb_skupno.Checked = True
        Me.rb_skupno.Cursor = System.Windows.Forms.Cursors.Hand
        Me.rb_skupno.ForeColor = System.Drawing.Color.Black
        Me.rb_skupno.Name = "rb_skupno"
        Me.rb_skupno.TabStop = True
        Me.rb_skupno.UseVisualStyleBackColor = True
        '
        'GroupBox6
        '
        Me.GroupBox6.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox6.Controls.Add(Me.rb_period)
        Me.GroupBox6.Controls.Add(Me.rb_tjedno)
        Me.GroupBox6.Controls.Add(Me.rb_mjesec)
        Me.GroupBox6.Controls.Add(Me.rb_dnevno)
        Me.GroupBox6.ForeColor = System.Drawing.Color.Black
        resources.ApplyResources(Me.GroupBox6, "GroupBox6")
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.TabStop = False
        '
        'rb_period
        '
        resources.ApplyResources(Me.rb_period, "rb_period")
        Me.rb_period.Cursor = System.Windows.Forms.Cursors.Hand
        Me.rb_period.ForeColor = System.Drawing.Color.Black
        Me.rb_period.Name = "rb_period"
        Me.rb_period.UseVisualStyleBackColor = True
        '
        'rb_tjedno
        '
        resources.ApplyResources(Me.rb_tjedno, "rb_tjedno")
        Me.rb_tjedno.Cursor = System.Windows.Forms.Cursors.Hand
        Me.rb_tjedno.ForeColor = System.Drawing.Color.Black
        Me.rb_tjedno.Name = "rb_tjedno"
        Me.rb_tjedno.UseVisualStyleBackColor = True
        '
        'rb_mjesec
        '
        resources.ApplyResources(Me.rb_mjesec, "rb_mjesec")
        Me.rb_mjesec.Cursor = System.Windows.Forms.Cursors.Hand
        Me.rb_mjesec.ForeColor = System.Drawing.Color.Black
        Me.rb_mjesec.Name = "rb_mjesec"
        Me.rb_mjesec.UseVisualStyleBackColor = True
        '
        'rb_dnevno
        '
        resources.ApplyResources(Me.rb_dnevno, "rb_dnevno")
        Me.rb_dnevno.Checked = True
        Me.rb_dnevno.Cursor = System.Windows.Forms.Cursors.Hand
        Me.rb_dnevno.ForeColor = System.Drawing.Color.Black
        Me.rb_dnevno.Name = "rb_dnevno"
        Me.rb_dnevno.TabStop = True
        Me.rb_dnevno.UseVisualStyleBackColor = True
        '
        'rbBezRepke
        '
        resources.ApplyResources(Me.rbBezRepke, "rbBezRepke")
        Me.rbBezRepke.Cursor = System.Windows.Forms.Cursors.Hand
        Me.rbBezRepke.ForeColor = System.Drawing.Color.Black
        Me.rbBezRepke.Name = "rbBezRepke"
        Me.rbBezRepke.UseVisualStyleBackColor = True
        '
        'rbSrepkom
        '
        resources.ApplyResources(Me.rbSrepkom, "rbSrepkom")
        Me.rbSrepkom.Checked = True
        Me.rbSrepkom.Cursor = System.Windows.Forms.Cursors.Hand
        Me.rbSrepkom.ForeColor = System.Drawing.Color.Black
        Me.rbSrepkom.Name = "rbSrepkom"
        Me.rbSrepkom.TabStop = True
        Me.rbSrepkom.UseVisualStyleBackColor = True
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
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.Name = "Label3"
        '
        'dtpDatumOd
        '
        Me.dtpDatumOd.Cursor = System.Windows.Forms.Cursors.Hand
        Me.dtpDatumOd.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        resources.ApplyResources(Me.dtpDatumOd, "dtpDatumOd")
        Me.dtpDatumOd.Name = "dtpDatumOd"
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Name = "Label2"
        '
        'dtpDatumDo
        '
        Me.dtpDatumDo.Cursor = System.Windows.Forms.Cursors.Hand
        Me.dtpDatumDo.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        resources.ApplyResources(Me.dtpDatumDo, "dtpDatumDo")
        Me.dtpDatumDo.Name = "dtpDatumDo"
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.ForeColor = System.Drawing.Color.Black
        Me.Label4.Name = "Label4"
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
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Name = "Label1"
        '
        'GroupBox3
        '
        Me.GroupBox3.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox3.Controls.Add(Me.dgvPregledObracunaBlagajne)
        resources.ApplyResources(Me.GroupBox3, "GroupBox3")
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.TabStop = False
        '
        'dgvPregledObracunaBlagajne
        '
        Me.dgvPregledObracunaBlagajne.AllowUserToAddRows = False
        Me.dgvPregledObracunaBlagajne.AllowUserToDeleteRows = False
        Me.dgvPregledObracunaBlagajne.AllowUserToResizeColumns = False
        Me.dgvPregledObracunaBlagajne.AllowUserToResizeRows = False
        Me.dgvPregledObracunaBlagajne.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle40.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle40.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle40.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        DataGridViewCellStyle40.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle40.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle40.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle40.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvPregledObracunaBlagajne.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle40
        Me.dgvPregledObracunaBlagajne.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvPregledObracunaBlagajne.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.MT, Me.MTNaziv, Me.mjesec, Me.tjedan, Me.Ukupno, Me.OsnPDV10, Me.PDV10, Me.OsnPDV23, Me.PDV23, Me.OsnPDV25, Me.PDV25, Me.OsnPDV5, Me.PDV5, Me.OsnPDV13, Me.PDV13, Me.BezPoreza, Me.Virman})
        Me.dgvPregledObracunaBlagajne.Cursor = System.Windows.Forms.Cursors.Hand
        DataGridViewCellStyle41.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle41.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle41.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        DataGridViewCellStyle41.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle41.SelectionBackColor = System.Drawing.Color.MidnightBlue
        DataGridViewCellStyle41.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle41.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvPregledObracunaBlagajne.DefaultCellStyle = DataGridViewCellStyle41
        resources.ApplyResources(Me.dgvPregledObracunaBlagajne, "dgvPregledObracunaBlagajne")
        Me.dgvPregledObracunaBlagajne.GridColor = System.Drawing.Color.LightSteelBlue
        Me.dgvPregledObracunaBlagajne.MultiSelect = False
        Me.dgvPregledObracunaBlagajne.Name = "dgvPregledObracunaBlagajne"
        Me.dgvPregledObracunaBlagajne.ReadOnly = True
        Me.dgvPregledObracunaBlagajne.RowHeadersVisible = False
        DataGridViewCellStyle42.ForeColor = System.Drawing.Color.MidnightBlue
        Me.dgvPregledObracunaBlagajne.RowsDefaultCellStyle = DataGridViewCellStyle42
        Me.dgvPregledObracunaBlagajne.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvPregledObracunaBlagajne.TabStop = False
        '
        'MT
        '
        Me.MT.DataPropertyName = "MT"
        resources.ApplyResources(Me.MT, "MT")
        Me.MT.Name = "MT"
        Me.MT.ReadOnly = True
        '
        'MTNaziv
        '
        Me.MTNaziv.DataPropertyName = "NazivMT"
        resources.ApplyResources(Me.MTNaziv, "MTNaziv")
        Me.MTNaziv.Name = "MTNaziv"
        Me.MTNaziv.ReadOnly = True
        '
        'mjesec
        '
        Me.mjesec.DataPropertyName = "mjesec"
        resources.ApplyResources(Me.mjesec, "mjesec")
        Me.mjesec.Name = "mjesec"
        Me.mjesec.ReadOnly = True
        '
        'tjedan
        '
        Me.tjedan.DataPropertyName = "tjedan"
        resources.ApplyResources(Me.tjedan, "tjedan")
        Me.tjedan.Name = "tjedan"
        Me.tjedan.ReadOnly = True
        '
        'Ukupno
        '
        Me.Ukupno.DataPropertyName = "Ukupno"
        DataGridViewCellStyle43.Format = "N2"
        DataGridViewCellStyle43.NullValue = "0"
        Me.Ukupno.DefaultCellStyle = DataGridViewCellStyle43
        resources.ApplyResources(Me.Ukupno, "Ukupno")
        Me.Ukupno.Name = "Ukupno"
        Me.Ukupno.ReadOnly = True
        '
        'OsnPDV10
        '
        Me.OsnPDV10.DataPropertyName = "OsnPDV10"
        DataGridViewCellStyle44.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle44.NullValue = "0"
        Me.OsnPDV10.DefaultCellStyle = DataGridViewCellStyle44
        resources.ApplyResources(Me.OsnPDV10, "OsnPDV10")
        Me.OsnPDV10.Name = "OsnPDV10"
        Me.OsnPDV10.ReadOnly = True
        '
        'PDV10
        '
        Me.PDV10.DataPropertyName = "PDV10"
        DataGridViewCellStyle45.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle45.NullValue = "0"
        Me.PDV10.DefaultCellStyle = DataGridViewCellStyle45
        resources.ApplyResources(Me.PDV10, "PDV10")
        Me.PDV10.Name = "PDV10"
        Me.PDV10.ReadOnly = True
        '
        'OsnPDV23
        '
        Me.OsnPDV23.DataPropertyName = "OsnPDV23"
        DataGridViewCellStyle46.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.OsnPDV23.DefaultCellStyle = DataGridViewCellStyle46
        resources.ApplyResources(Me.OsnPDV23, "OsnPDV23")
        Me.OsnPDV23.Name = "OsnPDV23"
        Me.OsnPDV23.ReadOnly = True
        '
        'PDV23
        '
        Me.PDV23.DataPropertyName = "PDV23"
        DataGridViewCellStyle47.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle47.NullValue = "0"
        Me.PDV23.DefaultCellStyle = DataGridViewCellStyle47
        resources.ApplyResources(Me.PDV23, "PDV23")
        Me.PDV23.Name = "PDV23"
        Me.PDV23.ReadOnly = True
        '
        'OsnPDV25
        '
        Me.OsnPDV25.DataPropertyName = "OsnPDV25"
        DataGridViewCellStyle48.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle48.NullValue = "0"
        Me.OsnPDV25.DefaultCellStyle = DataGridViewCellStyle48
        resources.ApplyResources(Me.OsnPDV25, "OsnPDV25")
        Me.OsnPDV25.Name = "OsnPDV25"
        Me.OsnPDV25.ReadOnly = True
        '
        'PDV25
        '
        Me.PDV25.DataPropertyName = "PDV25"
        DataGridViewCellStyle49.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle49.NullValue = "0"
        Me.PDV25.DefaultCellStyle = DataGridViewCellStyle49
        resources.ApplyResources(Me.PDV25, "PDV25")
        Me.PDV25.Name = "PDV25"
        Me.PDV25.ReadOnly = True
        '
        'OsnPDV5
        '
        Me.OsnPDV5.DataPropertyName = "OsnPDV5"
        DataGridViewCellStyle50.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.OsnPDV5.DefaultCellStyle = DataGridViewCellStyle50
        resources.ApplyResources(Me.OsnPDV5, "OsnPDV5")
        Me.OsnPDV5.Name = "OsnPDV5"
        Me.OsnPDV5.ReadOnly = True
        '
        'PDV5
        '
        Me.PDV5.DataPropertyName = "PDV5"
        DataGridViewCellStyle51.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.PDV5.DefaultCellStyle = DataGridViewCellStyle51
        resources.ApplyResources(Me.PDV5, "PDV5")
        Me.PDV5.Name = "PDV5"
        Me.PDV5.ReadOnly = True
        '
        'OsnPDV13
        '
        Me.OsnPDV13.DataPropertyName = "OsnPDV13"
        DataGridViewCellStyle52.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle52.NullValue = "0"
        Me.OsnPDV13.DefaultCellStyle = DataGridViewCellStyle52
        resources.ApplyResources(Me.OsnPDV13, "OsnPDV13")
        Me.OsnPDV13.Name = "OsnPDV13"
        Me.OsnPDV13.ReadOnly = True
        '
        'PDV13
        '
        Me.PDV13.DataPropertyName = "PDV13"
        DataGridViewCellStyle53.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle53.NullValue = "0"
        Me.PDV13.DefaultCellStyle = DataGridViewCellStyle53
        resources.ApplyResources(Me.PDV13, "PDV13")
        Me.PDV13.Name = "PDV13"
        Me.PDV13.ReadOnly = True
        '
        'BezPoreza
        '
        Me.BezPoreza.DataPropertyName = "BezPoreza"
        DataGridViewCellStyle54.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle54.Format = "N2"
        DataGridViewCellStyle54.NullValue = "0"
        Me.BezPoreza.DefaultCellStyle = DataGridViewCellStyle54
        resources.ApplyResources(Me.BezPoreza, "BezPoreza")
        Me.BezPoreza.Name = "BezPoreza"
        Me.BezPoreza.ReadOnly = True
        '
        'Virman
        '
        Me.Virman.DataPropertyName = "Virman"
        DataGridViewCellStyle55.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle55.Format = "N2"
        DataGridViewCellStyle55.NullValue = "0"
        Me.Virman.DefaultCellStyle = DataGridViewCellStyle55
        resources.ApplyResources(Me.Virman, "Virman")
        Me.Virman.Name = "Virman"
        Me.Virman.ReadOnly = True
        '
        'frmPregledObracunaBlagajne_anal
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.GroupBox2)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.Name = "frmPregledObracunaBlagajne_anal"
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        CType(Me.dgvPregledObracunaBlagajne, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents btnPrikazi As System.Windows.Forms.Button
    Friend WithEvents btnIspis As System.Windows.Forms.Button
    Friend WithEvents btnOdustani As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents dtpDatumOd As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents dtpDatumDo As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cboMT As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents cboKasa As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents dgvPregledObracunaBlagajne As System.Windows.Forms.DataGridView
    Friend WithEvents rbBezRepke As System.Windows.Forms.RadioButton
    Friend WithEvents rbSrepkom As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents MT As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents MTNaziv As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents mjesec As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents tjedan As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ukupno As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents OsnPDV10 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PDV10 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents OsnPDV23 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PDV23 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents OsnPDV25 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PDV25 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents OsnPDV5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PDV5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents OsnPDV13 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PDV13 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents BezPoreza As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Virman As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents rb_kasa As System.Windows.Forms.RadioButton
    Friend WithEvents rb_mt As System.Windows.Forms.RadioButton
    Friend WithEvents rb_skupno As System.Windows.Forms.RadioButton
    Friend WithEvents rb_period As System.Windows.Forms.RadioButton
    Friend WithEvents rb_tjedno As System.Windows.Forms.RadioButton
    Friend WithEvents rb_mjesec As System.Windows.Forms.RadioButton
    Friend WithEvents rb_dnevno As System.Windows.Forms.RadioButton
End Class
