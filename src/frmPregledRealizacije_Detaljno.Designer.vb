Imports SmartOffice
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPregledRealizacije_Detaljno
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPregledRealizacije_Detaljno))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.dtpDatumOd = New System.Windows.Forms.DateTimePicker()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.dtpDatumDo = New System.Windows.Forms.DateTimePicker()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.cboMT = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.prog = New System.Windows.Forms.ProgressBar()
        Me.btnPrikazi = New System.Windows.Forms.Button()
        Me.btnIspis = New System.Windows.Forms.Button()
        Me.btnOdustani = New System.Windows.Forms.Button()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.MT = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.NazivMT = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Brutto = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Netto = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.OsnPDV0 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.OsnPDV5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PDV5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.OsnPDV10 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PDV10 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.OsnPDV13 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PDV13 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.OsnPDV22 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PDV22 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.OsnPDV23 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PDV23 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.OsnPDV25 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PDV25 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PDVUk = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.StopaPP1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.OsnovicaPP1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PP1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.StopaPP2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.OsnovicaPP2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PP2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.StopaPP3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.OsnovicaPP3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PP3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.StopaPP4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.OsnovicaPP4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PP4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.OsnPP = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PPUk = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ReprBrutto = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ReprNetto = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ReprNC = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Transparent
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
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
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
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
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
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Name = "Label1"
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox2.Controls.Add(Me.prog)
        Me.GroupBox2.Controls.Add(Me.btnPrikazi)
        Me.GroupBox2.Controls.Add(Me.btnIspis)
        Me.GroupBox2.Controls.Add(Me.btnOdustani)
        resources.ApplyResources(Me.GroupBox2, "GroupBox2")
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.TabStop = False
        '
        'prog
        '
        resources.ApplyResources(Me.prog, "prog")
        Me.prog.Name = "prog"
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
        'GroupBox3
        '
        Me.GroupBox3.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox3.Controls.Add(Me.DataGridView1)
        resources.ApplyResources(Me.GroupBox3, "GroupBox3")
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.TabStop = False
        '
        'DataGridView1
        '
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.AllowUserToDeleteRows = False
        Me.DataGridView1.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Tahoma", 8.25!)
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView1.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.MT, Me.NazivMT, Me.Brutto, Me.Netto, Me.OsnPDV0, Me.OsnPDV5, Me.PDV5, Me.OsnPDV10, Me.PDV10, Me.OsnPDV13, Me.PDV13, Me.OsnPDV22, Me.PDV22, Me.OsnPDV23, Me.PDV23, Me.OsnPDV25, Me.PDV25, Me.PDVUk, Me.StopaPP1, Me.OsnovicaPP1, Me.PP1, Me.StopaPP2, Me.OsnovicaPP2, Me.PP2, Me.StopaPP3, Me.OsnovicaPP3, Me.PP3, Me.StopaPP4, Me.OsnovicaPP4, Me.PP4, Me.OsnPP, Me.PPUk, Me.ReprBrutto, Me.ReprNetto, Me.ReprNC})
        Me.DataGridView1.Cursor = System.Windows.Forms.Cursors.Hand
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Tahoma", 8.25!)
        DataGridViewCellStyle2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(32, Byte), Integer), CType(CType(31, Byte), Integer), CType(CType(53, Byte), Integer))
        DataGridViewCellStyle2.Format = "N2"
        DataGridViewCellStyle2.NullValue = "0"
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.Color.MidnightBlue
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridView1.DefaultCellStyle = DataGridViewCellStyle2
        resources.ApplyResources(Me.DataGridView1, "DataGridView1")
        Me.DataGridView1.GridColor = System.Drawing.Color.LightSteelBlue
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.ReadOnly = True
        Me.DataGridView1.RowHeadersVisible = False
        Me.DataGridView1.RowTemplate.Height = 16
        Me.DataGridView1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        '
        'MT
        '
        Me.MT.DataPropertyName = "MT"
        resources.ApplyResources(Me.MT, "MT")
        Me.MT.Name = "MT"
        Me.MT.ReadOnly = True
        '
        'NazivMT
        '
        Me.NazivMT.DataPropertyName = "NazivMT"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.NullValue = Nothing
        Me.NazivMT.DefaultCellStyle = DataGridViewCellStyle3
        resources.ApplyResources(Me.NazivMT, "NazivMT")
        Me.NazivMT.Name = "NazivMT"
        Me.NazivMT.ReadOnly = True
        '
        'Brutto
        '
        Me.Brutto.DataPropertyName = "Brutto"
        resources.ApplyResources(Me.Brutto, "Brutto")
        Me.Brutto.Name = "Brutto"
        Me.Brutto.ReadOnly = True
        '
        'Netto
        '
        Me.Netto.DataPropertyName = "Netto"
        resources.ApplyResources(Me.Netto, "Netto")
        Me.Netto.Name = "Netto"
        Me.Netto.ReadOnly = True
        '
        'OsnPDV0
        '
        Me.OsnPDV0.DataPropertyName = "OsnPDV0"
        resources.ApplyResources(Me.OsnPDV0, "OsnPDV0")
        Me.OsnPDV0.Name = "OsnPDV0"
        Me.OsnPDV0.ReadOnly = True
        '
        'OsnPDV5
        '
        Me.OsnPDV5.DataPropertyName = "OsnPDV5"
        resources.ApplyResources(Me.OsnPDV5, "OsnPDV5")
        Me.OsnPDV5.Name = "OsnPDV5"
        Me.OsnPDV5.ReadOnly = True
        '
        'PDV5
        '
        Me.PDV5.DataPropertyName = "PDV5"
        resources.ApplyResources(Me.PDV5, "PDV5")
        Me.PDV5.Name = "PDV5"
        Me.PDV5.ReadOnly = True
        '
        'OsnPDV10
        '
        Me.OsnPDV10.DataPropertyName = "OsnPDV10"
        resources.ApplyResources(Me.OsnPDV10, "OsnPDV10")
        Me.OsnPDV10.Name = "OsnPDV10"
        Me.OsnPDV10.ReadOnly = True
        '
        'PDV10
        '
        Me.PDV10.DataPropertyName = "PDV10"
        resources.ApplyResources(Me.PDV10, "PDV10")
        Me.PDV10.Name = "PDV10"
        Me.PDV10.ReadOnly = True
        '
        'OsnPDV13
        '
        Me.OsnPDV13.DataPropertyName = "OsnPDV13"
        resources.ApplyResources(Me.OsnPDV13, "OsnPDV13")
        Me.OsnPDV13.Name = "OsnPDV13"
        Me.OsnPDV13.ReadOnly = True
        '
        'PDV13
        '
        Me.PDV13.DataPropertyName = "PDV13"
        resources.ApplyResources(Me.PDV13, "PDV13")
        Me.PDV13.Name = "PDV13"
        Me.PDV13.ReadOnly = True
        '
        'OsnPDV22
        '
        Me.OsnPDV22.DataPropertyName = "OsnPDV22"
        resources.ApplyResources(Me.OsnPDV22, "OsnPDV22")
        Me.OsnPDV22.Name = "OsnPDV22"
        Me.OsnPDV22.ReadOnly = True
        '
        'PDV22
        '
        Me.PDV22.DataPropertyName = "PDV22"
        resources.ApplyResources(Me.PDV22, "PDV22")
        Me.PDV22.Name = "PDV22"
        Me.PDV22.ReadOnly = True
        '
        'OsnPDV23
        '
        Me.OsnPDV23.DataPropertyName = "OsnPDV23"
        resources.ApplyResources(Me.OsnPDV23, "OsnPDV23")
        Me.OsnPDV23.Name = "OsnPDV23"
        Me.OsnPDV23.ReadOnly = True
        '
        'PDV23
        '
        Me.PDV23.DataPropertyName = "PDV23"
        resources.ApplyResources(Me.PDV23, "PDV23")
        Me.PDV23.Name = "PDV23"
        Me.PDV23.ReadOnly = True
        '
        'OsnPDV25
        '
        Me.OsnPDV25.DataPropertyName = "OsnPDV25"
        resources.ApplyResources(Me.OsnPDV25, "OsnPDV25")
        Me.OsnPDV25.Name = "OsnPDV25"
        Me.OsnPDV25.ReadOnly = True
        '
        'PDV25
        '
        Me.PDV25.DataPropertyName = "PDV25"
        resources.ApplyResources(Me.PDV25, "PDV25")
        Me.PDV25.Name = "PDV25"
        Me.PDV25.ReadOnly = True
        '
        'PDVUk
        '
        Me.PDVUk.DataPropertyName = "PDVUk"
        resources.ApplyResources(Me.PDVUk, "PDVUk")
        Me.PDVUk.Name = "PDVUk"
        Me.PDVUk.ReadOnly = True
        '
        'StopaPP1
        '
        Me.StopaPP1.DataPropertyName = "StopaPP1"
        resources.ApplyResources(Me.StopaPP1, "StopaPP1")
        Me.StopaPP1.Name = "StopaPP1"
        Me.StopaPP1.ReadOnly = True
        '
        'OsnovicaPP1
        '
        Me.OsnovicaPP1.DataPropertyName = "OsnovicaPP1"
        resources.ApplyResources(Me.OsnovicaPP1, "OsnovicaPP1")
        Me.OsnovicaPP1.Name = "OsnovicaPP1"
        Me.OsnovicaPP1.ReadOnly = True
        '
        'PP1
        '
        Me.PP1.DataPropertyName = "PP1"
        resources.ApplyResources(Me.PP1, "PP1")
        Me.PP1.Name = "PP1"
        Me.PP1.ReadOnly = True
        '
        'StopaPP2
        '
        Me.StopaPP2.DataPropertyName = "StopaPP2"
        resources.ApplyResources(Me.StopaPP2, "StopaPP2")
        Me.StopaPP2.Name = "StopaPP2"
        Me.StopaPP2.ReadOnly = True
        '
        'OsnovicaPP2
        '
        Me.OsnovicaPP2.DataPropertyName = "OsnovicaPP2"
        resources.ApplyResources(Me.OsnovicaPP2, "OsnovicaPP2")
        Me.OsnovicaPP2.Name = "OsnovicaPP2"
        Me.OsnovicaPP2.ReadOnly = True
        '
        'PP2
        '
        Me.PP2.DataPropertyName = "PP2"
        resources.ApplyResources(Me.PP2, "PP2")
        Me.PP2.Name = "PP2"
        Me.PP2.ReadOnly = True
        '
        'StopaPP3
        '
        Me.StopaPP3.DataPropertyName = "StopaPP3"
        resources.ApplyResources(Me.StopaPP3, "StopaPP3")
        Me.StopaPP3.Name = "StopaPP3"
        Me.StopaPP3.ReadOnly = True
        '
        'OsnovicaPP3
        '
        Me.OsnovicaPP3.DataPropertyName = "OsnovicaPP3"
        resources.ApplyResources(Me.OsnovicaPP3, "OsnovicaPP3")
        Me.OsnovicaPP3.Name = "OsnovicaPP3"
        Me.OsnovicaPP3.ReadOnly = True
        '
        'PP3
        '
        Me.PP3.DataPropertyName = "PP3"
        resources.ApplyResources(Me.PP3, "PP3")
        Me.PP3.Name = "PP3"
        Me.PP3.ReadOnly = True
        '
        'StopaPP4
        '
        Me.StopaPP4.DataPropertyName = "StopaPP4"
        resources.ApplyResources(Me.StopaPP4, "StopaPP4")
        Me.StopaPP4.Name = "StopaPP4"
        Me.StopaPP4.ReadOnly = True
        '
        'OsnovicaPP4
        '
        Me.OsnovicaPP4.DataPropertyName = "OsnovicaPP4"
        resources.ApplyResources(Me.OsnovicaPP4, "OsnovicaPP4")
        Me.OsnovicaPP4.Name = "OsnovicaPP4"
        Me.OsnovicaPP4.ReadOnly = True
        '
        'PP4
        '
        Me.PP4.DataPropertyName = "PP4"
        resources.ApplyResources(Me.PP4, "PP4")
        Me.PP4.Name = "PP4"
        Me.PP4.ReadOnly = True
        '
        'OsnPP
        '
        Me.OsnPP.DataPropertyName = "OsnovicaPPUk"
        resources.ApplyResources(Me.OsnPP, "OsnPP")
        Me.OsnPP.Name = "OsnPP"
        Me.OsnPP.ReadOnly = True
        '
        'PPUk
        '
        Me.PPUk.DataPropertyName = "PPUk"
        resources.ApplyResources(Me.PPUk, "PPUk")
        Me.PPUk.Name = "PPUk"
        Me.PPUk.ReadOnly = True
        '
        'ReprBrutto
        '
        Me.ReprBrutto.DataPropertyName = "ReprBrutto"
        resources.ApplyResources(Me.ReprBrutto, "ReprBrutto")
        Me.ReprBrutto.Name = "ReprBrutto"
        Me.ReprBrutto.ReadOnly = True
        '
        'ReprNetto
        '
        Me.ReprNetto.DataPropertyName = "ReprNetto"
        resources.ApplyResources(Me.ReprNetto, "ReprNetto")
        Me.ReprNetto.Name = "ReprNetto"
        Me.ReprNetto.ReadOnly = True
        '
        'ReprNC
        '
        Me.ReprNC.DataPropertyName = "ReprNC"
        resources.ApplyResources(Me.ReprNC, "ReprNC")
        Me.ReprNC.Name = "ReprNC"
        Me.ReprNC.ReadOnly = True
        '
        'frmPregledRealizacije_Detaljno
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.DoubleBuffered = True
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.Name = "frmPregledRealizacije_Detaljno"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents dtpDatumOd As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents dtpDatumDo As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cboMT As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents btnPrikazi As System.Windows.Forms.Button
    Friend WithEvents btnIspis As System.Windows.Forms.Button
    Friend WithEvents btnOdustani As System.Windows.Forms.Button
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents prog As System.Windows.Forms.ProgressBar
    Friend WithEvents MT As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents NazivMT As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Brutto As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Netto As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents OsnPDV0 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents OsnPDV5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PDV5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents OsnPDV10 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PDV10 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents OsnPDV13 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PDV13 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents OsnPDV22 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PDV22 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents OsnPDV23 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PDV23 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents OsnPDV25 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PDV25 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PDVUk As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents StopaPP1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents OsnovicaPP1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PP1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents StopaPP2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents OsnovicaPP2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PP2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents StopaPP3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents OsnovicaPP3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PP3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents StopaPP4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents OsnovicaPP4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PP4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents OsnPP As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PPUk As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ReprBrutto As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ReprNetto As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ReprNC As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
