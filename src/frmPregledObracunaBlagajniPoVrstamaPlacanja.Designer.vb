<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPregledObracunaBlagajniPoVrstamaPlacanja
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

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPregledObracunaBlagajniPoVrstamaPlacanja))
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
        Dim DataGridViewCellStyle18 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle19 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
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
        Dim DataGridViewCellStyle31 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle32 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle33 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle34 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle35 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.btnPrikazi = New System.Windows.Forms.Button()
        Me.btnIspis = New System.Windows.Forms.Button()
        Me.btnOdustani = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.cboKasa = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.dtpDatumOd = New System.Windows.Forms.DateTimePicker()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.dtpDatumDo = New System.Windows.Forms.DateTimePicker()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.cboMT = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.dgv = New System.Windows.Forms.DataGridView()
        Me.NazivMT = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.NazivBrivovik = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.MT = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Kasa = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Z = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Datum = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.P0 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.P1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.P2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.P3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.P4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.P5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.P6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.P7 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.P8 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.P9 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.P10 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.P11 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.P12 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.P13 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.P14 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.P15 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.P16 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.P17 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.P18 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.P19 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.P20 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.P21 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.P22 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.P23 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.P24 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.P25 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.P26 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.P27 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.P28 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.P29 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.P30 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        CType(Me.dgv, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.btnPrikazi.Image = My.Resources.window_column_32x32
        resources.ApplyResources(Me.btnPrikazi, "btnPrikazi")
        Me.btnPrikazi.Name = "btnPrikazi"
        Me.btnPrikazi.UseVisualStyleBackColor = True
        '
        'btnIspis
        '
        Me.btnIspis.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnIspis.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnIspis.ForeColor = System.Drawing.Color.MidnightBlue
        Me.btnIspis.Image = My.Resources._print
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
        Me.btnOdustani.Image = My.Resources.cancel_32
        resources.ApplyResources(Me.btnOdustani, "btnOdustani")
        Me.btnOdustani.Name = "btnOdustani"
        Me.btnOdustani.TabStop = False
        Me.btnOdustani.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Transparent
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
        'dtpDatumOd
        '
        Me.dtpDatumOd.Cursor = System.Windows.Forms.Cursors.Hand
        Me.dtpDatumOd.Format = System.Windows.Forms.DateTimePickerFormat.Short
        resources.ApplyResources(Me.dtpDatumOd, "dtpDatumOd")
        Me.dtpDatumOd.Name = "dtpDatumOd"
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.ForeColor = System.Drawing.Color.White
        Me.Label2.Name = "Label2"
        '
        'dtpDatumDo
        '
        Me.dtpDatumDo.Cursor = System.Windows.Forms.Cursors.Hand
        Me.dtpDatumDo.Format = System.Windows.Forms.DateTimePickerFormat.Short
        resources.ApplyResources(Me.dtpDatumDo, "dtpDatumDo")
        Me.dtpDatumDo.Name = "dtpDatumDo"
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.ForeColor = System.Drawing.Color.White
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
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Name = "Label1"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.dgv)
        resources.ApplyResources(Me.GroupBox3, "GroupBox3")
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.TabStop = False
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
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgv.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.dgv.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgv.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.NazivMT, Me.NazivBrivovik, Me.MT, Me.Kasa, Me.Z, Me.Datum, Me.P0, Me.P1, Me.P2, Me.P3, Me.P4, Me.P5, Me.P6, Me.P7, Me.P8, Me.P9, Me.P10, Me.P11, Me.P12, Me.P13, Me.P14, Me.P15, Me.P16, Me.P17, Me.P18, Me.P19, Me.P20, Me.P21, Me.P22, Me.P23, Me.P24, Me.P25, Me.P26, Me.P27, Me.P28, Me.P29, Me.P30})
        Me.dgv.Cursor = System.Windows.Forms.Cursors.Hand
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.Color.MidnightBlue
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.Color.MidnightBlue
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgv.DefaultCellStyle = DataGridViewCellStyle2
        resources.ApplyResources(Me.dgv, "dgv")
        Me.dgv.GridColor = System.Drawing.Color.LightSteelBlue
        Me.dgv.MultiSelect = False
        Me.dgv.Name = "dgv"
        Me.dgv.ReadOnly = True
        Me.dgv.RowHeadersVisible = False
        Me.dgv.TabStop = False
        '
        'NazivMT
        '
        Me.NazivMT.DataPropertyName = "NazivMT"
        resources.ApplyResources(Me.NazivMT, "NazivMT")
        Me.NazivMT.Name = "NazivMT"
        Me.NazivMT.ReadOnly = True
        '
        'NazivBrivovik
        '
        Me.NazivBrivovik.DataPropertyName = "NazivBrivovik"
        resources.ApplyResources(Me.NazivBrivovik, "NazivBrivovik")
        Me.NazivBrivovik.Name = "NazivBrivovik"
        Me.NazivBrivovik.ReadOnly = True
        '
        'MT
        '
        Me.MT.DataPropertyName = "MT"
        resources.ApplyResources(Me.MT, "MT")
        Me.MT.Name = "MT"
        Me.MT.ReadOnly = True
        '
        'Kasa
        '
        Me.Kasa.DataPropertyName = "Kasa"
        resources.ApplyResources(Me.Kasa, "Kasa")
        Me.Kasa.Name = "Kasa"
        Me.Kasa.ReadOnly = True
        '
        'Z
        '
        Me.Z.DataPropertyName = "Z"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle3.Format = "0"
        DataGridViewCellStyle3.NullValue = "0"
        Me.Z.DefaultCellStyle = DataGridViewCellStyle3
        resources.ApplyResources(Me.Z, "Z")
        Me.Z.Name = "Z"
        Me.Z.ReadOnly = True
        '
        'Datum
        '
        Me.Datum.DataPropertyName = "Datum"
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Datum.DefaultCellStyle = DataGridViewCellStyle4
        resources.ApplyResources(Me.Datum, "Datum")
        Me.Datum.Name = "Datum"
        Me.Datum.ReadOnly = True
        '
        'P0
        '
        Me.P0.DataPropertyName = "P0"
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle5.Format = "N2"
        DataGridViewCellStyle5.NullValue = "0"
        Me.P0.DefaultCellStyle = DataGridViewCellStyle5
        resources.ApplyResources(Me.P0, "P0")
        Me.P0.Name = "P0"
        Me.P0.ReadOnly = True
        '
        'P1
        '
        Me.P1.DataPropertyName = "P1"
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle6.Format = "N2"
        DataGridViewCellStyle6.NullValue = "0"
        Me.P1.DefaultCellStyle = DataGridViewCellStyle6
        resources.ApplyResources(Me.P1, "P1")
        Me.P1.Name = "P1"
        Me.P1.ReadOnly = True
        '
        'P2
        '
        Me.P2.DataPropertyName = "P2"
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle7.Format = "N2"
        DataGridViewCellStyle7.NullValue = "0"
        Me.P2.DefaultCellStyle = DataGridViewCellStyle7
        resources.ApplyResources(Me.P2, "P2")
        Me.P2.Name = "P2"
        Me.P2.ReadOnly = True
        '
        'P3
        '
        Me.P3.DataPropertyName = "P3"
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle8.Format = "N2"
        Me.P3.DefaultCellStyle = DataGridViewCellStyle8
        resources.ApplyResources(Me.P3, "P3")
        Me.P3.Name = "P3"
        Me.P3.ReadOnly = True
        '
        'P4
        '
        Me.P4.DataPropertyName = "P4"
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle9.Format = "N2"
        Me.P4.DefaultCellStyle = DataGridViewCellStyle9
        resources.ApplyResources(Me.P4, "P4")
        Me.P4.Name = "P4"
        Me.P4.ReadOnly = True
        '
        'P5
        '
        Me.P5.DataPropertyName = "P5"
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle10.Format = "N2"
        Me.P5.DefaultCellStyle = DataGridViewCellStyle10
        resources.ApplyResources(Me.P5, "P5")
        Me.P5.Name = "P5"
        Me.P5.ReadOnly = True
        '
        'P6
        '
        Me.P6.DataPropertyName = "P6"
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle11.Format = "N2"
        Me.P6.DefaultCellStyle = DataGridViewCellStyle11
        resources.ApplyResources(Me.P6, "P6")
        Me.P6.Name = "P6"
        Me.P6.ReadOnly = True
        '
        'P7
        '
        Me.P7.DataPropertyName = "P7"
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle12.Format = "N2"
        Me.P7.DefaultCellStyle = DataGridViewCellStyle12
        resources.ApplyResources(Me.P7, "P7")
        Me.P7.Name = "P7"
        Me.P7.ReadOnly = True
        '
        'P8
        '
        Me.P8.DataPropertyName = "P8"
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle13.Format = "N2"
        Me.P8.DefaultCellStyle = DataGridViewCellStyle13
        resources.ApplyResources(Me.P8, "P8")
        Me.P8.Name = "P8"
        Me.P8.ReadOnly = True
        '
        'P9
        '
        Me.P9.DataPropertyName = "P9"
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle14.Format = "N2"
        Me.P9.DefaultCellStyle = DataGridViewCellStyle14
        resources.ApplyResources(Me.P9, "P9")
        Me.P9.Name = "P9"
        Me.P9.ReadOnly = True
        '
        'P10
        '
        Me.P10.DataPropertyName = "P10"
        DataGridViewCellStyle15.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle15.Format = "N2"
        Me.P10.DefaultCellStyle = DataGridViewCellStyle15
        resources.ApplyResources(Me.P10, "P10")
        Me.P10.Name = "P10"
        Me.P10.ReadOnly = True
        '
        'P11
        '
        Me.P11.DataPropertyName = "P11"
        DataGridViewCellStyle16.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle16.Format = "N2"
        Me.P11.DefaultCellStyle = DataGridViewCellStyle16
        resources.ApplyResources(Me.P11, "P11")
        Me.P11.Name = "P11"
        Me.P11.ReadOnly = True
        '
        'P12
        '
        Me.P12.DataPropertyName = "P12"
        DataGridViewCellStyle17.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle17.Format = "N2"
        Me.P12.DefaultCellStyle = DataGridViewCellStyle17
        resources.ApplyResources(Me.P12, "P12")
        Me.P12.Name = "P12"
        Me.P12.ReadOnly = True
        '
        'P13
        '
        Me.P13.DataPropertyName = "P13"
        DataGridViewCellStyle18.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle18.Format = "N2"
        Me.P13.DefaultCellStyle = DataGridViewCellStyle18
        resources.ApplyResources(Me.P13, "P13")
        Me.P13.Name = "P13"
        Me.P13.ReadOnly = True
        '
        'P14
        '
        Me.P14.DataPropertyName = "P14"
        DataGridViewCellStyle19.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle19.Format = "N2"
        Me.P14.DefaultCellStyle = DataGridViewCellStyle19
        resources.ApplyResources(Me.P14, "P14")
        Me.P14.Name = "P14"
        Me.P14.ReadOnly = True
        '
        'P15
        '
        Me.P15.DataPropertyName = "P15"
        DataGridViewCellStyle20.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle20.Format = "N2"
        Me.P15.DefaultCellStyle = DataGridViewCellStyle20
        resources.ApplyResources(Me.P15, "P15")
        Me.P15.Name = "P15"
        Me.P15.ReadOnly = True
        '
        'P16
        '
        Me.P16.DataPropertyName = "P16"
        DataGridViewCellStyle21.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle21.Format = "N2"
        Me.P16.DefaultCellStyle = DataGridViewCellStyle21
        resources.ApplyResources(Me.P16, "P16")
        Me.P16.Name = "P16"
        Me.P16.ReadOnly = True
        '
        'P17
        '
        Me.P17.DataPropertyName = "P17"
        DataGridViewCellStyle22.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle22.Format = "N2"
        Me.P17.DefaultCellStyle = DataGridViewCellStyle22
        resources.ApplyResources(Me.P17, "P17")
        Me.P17.Name = "P17"
        Me.P17.ReadOnly = True
        '
        'P18
        '
        Me.P18.DataPropertyName = "P18"
        DataGridViewCellStyle23.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle23.Format = "N2"
        Me.P18.DefaultCellStyle = DataGridViewCellStyle23
        resources.ApplyResources(Me.P18, "P18")
        Me.P18.Name = "P18"
        Me.P18.ReadOnly = True
        '
        'P19
        '
        Me.P19.DataPropertyName = "P19"
        DataGridViewCellStyle24.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle24.Format = "N2"
        Me.P19.DefaultCellStyle = DataGridViewCellStyle24
        resources.ApplyResources(Me.P19, "P19")
        Me.P19.Name = "P19"
        Me.P19.ReadOnly = True
        '
        'P20
        '
        Me.P20.DataPropertyName = "P20"
        DataGridViewCellStyle25.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle25.Format = "N2"
        Me.P20.DefaultCellStyle = DataGridViewCellStyle25
        resources.ApplyResources(Me.P20, "P20")
        Me.P20.Name = "P20"
        Me.P20.ReadOnly = True
        '
        'P21
        '
        Me.P21.DataPropertyName = "P21"
        DataGridViewCellStyle26.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle26.Format = "N2"
        Me.P21.DefaultCellStyle = DataGridViewCellStyle26
        resources.ApplyResources(Me.P21, "P21")
        Me.P21.Name = "P21"
        Me.P21.ReadOnly = True
        '
        'P22
        '
        Me.P22.DataPropertyName = "P22"
        DataGridViewCellStyle27.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle27.Format = "N2"
        Me.P22.DefaultCellStyle = DataGridViewCellStyle27
        resources.ApplyResources(Me.P22, "P22")
        Me.P22.Name = "P22"
        Me.P22.ReadOnly = True
        '
        'P23
        '
        Me.P23.DataPropertyName = "P23"
        DataGridViewCellStyle28.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle28.Format = "N2"
        Me.P23.DefaultCellStyle = DataGridViewCellStyle28
        resources.ApplyResources(Me.P23, "P23")
        Me.P23.Name = "P23"
        Me.P23.ReadOnly = True
        '
        'P24
        '
        Me.P24.DataPropertyName = "P24"
        DataGridViewCellStyle29.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle29.Format = "N2"
        Me.P24.DefaultCellStyle = DataGridViewCellStyle29
        resources.ApplyResources(Me.P24, "P24")
        Me.P24.Name = "P24"
        Me.P24.ReadOnly = True
        '
        'P25
        '
        Me.P25.DataPropertyName = "P25"
        DataGridViewCellStyle30.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle30.Format = "N2"
        Me.P25.DefaultCellStyle = DataGridViewCellStyle30
        resources.ApplyResources(Me.P25, "P25")
        Me.P25.Name = "P25"
        Me.P25.ReadOnly = True
        '
        'P26
        '
        Me.P26.DataPropertyName = "P26"
        DataGridViewCellStyle31.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle31.Format = "N2"
        Me.P26.DefaultCellStyle = DataGridViewCellStyle31
        resources.ApplyResources(Me.P26, "P26")
        Me.P26.Name = "P26"
        Me.P26.ReadOnly = True
        '
        'P27
        '
        Me.P27.DataPropertyName = "P27"
        DataGridViewCellStyle32.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle32.Format = "N2"
        Me.P27.DefaultCellStyle = DataGridViewCellStyle32
        resources.ApplyResources(Me.P27, "P27")
        Me.P27.Name = "P27"
        Me.P27.ReadOnly = True
        '
        'P28
        '
        Me.P28.DataPropertyName = "P28"
        DataGridViewCellStyle33.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle33.Format = "N2"
        Me.P28.DefaultCellStyle = DataGridViewCellStyle33
        resources.ApplyResources(Me.P28, "P28")
        Me.P28.Name = "P28"
        Me.P28.ReadOnly = True
        '
        'P29
        '
        Me.P29.DataPropertyName = "P29"
        DataGridViewCellStyle34.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle34.Format = "N2"
        Me.P29.DefaultCellStyle = DataGridViewCellStyle34
        resources.ApplyResources(Me.P29, "P29")
        Me.P29.Name = "P29"
        Me.P29.ReadOnly = True
        '
        'P30
        '
        Me.P30.DataPropertyName = "P30"
        DataGridViewCellStyle35.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle35.Format = "N2"
        Me.P30.DefaultCellStyle = DataGridViewCellStyle35
        resources.ApplyResources(Me.P30, "P30")
        Me.P30.Name = "P30"
        Me.P30.ReadOnly = True
        '
        'frmPregledObracunaBlagajniPoVrstamaPlacanja
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightSlateGray
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.GroupBox2)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "frmPregledObracunaBlagajniPoVrstamaPlacanja"
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        CType(Me.dgv, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents btnPrikazi As System.Windows.Forms.Button
    Friend WithEvents btnIspis As System.Windows.Forms.Button
    Friend WithEvents btnOdustani As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents cboKasa As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents dtpDatumOd As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents dtpDatumDo As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cboMT As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents dgv As System.Windows.Forms.DataGridView
    Friend WithEvents NazivMT As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents NazivBrivovik As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents MT As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Kasa As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Z As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Datum As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents P0 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents P1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents P2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents P3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents P4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents P5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents P6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents P7 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents P8 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents P9 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents P10 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents P11 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents P12 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents P13 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents P14 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents P15 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents P16 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents P17 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents P18 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents P19 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents P20 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents P21 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents P22 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents P23 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents P24 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents P25 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents P26 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents P27 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents P28 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents P29 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents P30 As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
