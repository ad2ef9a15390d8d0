<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPregledProdajePoDanima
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPregledProdajePoDanima))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.cboKasa = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.btnOdznaciSve = New System.Windows.Forms.Button()
        Me.btnOznaciSve = New System.Windows.Forms.Button()
        Me.chkPeriod7 = New System.Windows.Forms.CheckBox()
        Me.chkPeriod6 = New System.Windows.Forms.CheckBox()
        Me.chkPeriod5 = New System.Windows.Forms.CheckBox()
        Me.chkPeriod4 = New System.Windows.Forms.CheckBox()
        Me.chkPeriod3 = New System.Windows.Forms.CheckBox()
        Me.chkPeriod2 = New System.Windows.Forms.CheckBox()
        Me.chkPeriod1 = New System.Windows.Forms.CheckBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.dtpDo = New System.Windows.Forms.DateTimePicker()
        Me.dtpOd = New System.Windows.Forms.DateTimePicker()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cboMT = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.btnPrikazi = New System.Windows.Forms.Button()
        Me.btnIspis = New System.Windows.Forms.Button()
        Me.btnOdustani = New System.Windows.Forms.Button()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.dg1 = New System.Windows.Forms.DataGridView()
        Me.MT = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.NazivMT = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DatumRacuna = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Dan = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DanIme = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Period = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Uk = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Pop = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.dg1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox1.Controls.Add(Me.cboKasa)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.btnOdznaciSve)
        Me.GroupBox1.Controls.Add(Me.btnOznaciSve)
        Me.GroupBox1.Controls.Add(Me.chkPeriod7)
        Me.GroupBox1.Controls.Add(Me.chkPeriod6)
        Me.GroupBox1.Controls.Add(Me.chkPeriod5)
        Me.GroupBox1.Controls.Add(Me.chkPeriod4)
        Me.GroupBox1.Controls.Add(Me.chkPeriod3)
        Me.GroupBox1.Controls.Add(Me.chkPeriod2)
        Me.GroupBox1.Controls.Add(Me.chkPeriod1)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.dtpDo)
        Me.GroupBox1.Controls.Add(Me.dtpOd)
        Me.GroupBox1.Controls.Add(Me.Label3)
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
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Name = "Label4"
        '
        'btnOdznaciSve
        '
        Me.btnOdznaciSve.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnOdznaciSve.Image = My.Resources.Resources.scroll_error
        resources.ApplyResources(Me.btnOdznaciSve, "btnOdznaciSve")
        Me.btnOdznaciSve.Name = "btnOdznaciSve"
        Me.btnOdznaciSve.UseVisualStyleBackColor = True
        '
        'btnOznaciSve
        '
        Me.btnOznaciSve.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnOznaciSve.Image = My.Resources.Resources.scroll_preferences2
        resources.ApplyResources(Me.btnOznaciSve, "btnOznaciSve")
        Me.btnOznaciSve.Name = "btnOznaciSve"
        Me.btnOznaciSve.UseVisualStyleBackColor = True
        '
        'chkPeriod7
        '
        resources.ApplyResources(Me.chkPeriod7, "chkPeriod7")
        Me.chkPeriod7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkPeriod7.Name = "chkPeriod7"
        Me.chkPeriod7.UseVisualStyleBackColor = True
        '
        'chkPeriod6
        '
        resources.ApplyResources(Me.chkPeriod6, "chkPeriod6")
        Me.chkPeriod6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkPeriod6.Name = "chkPeriod6"
        Me.chkPeriod6.UseVisualStyleBackColor = True
        '
        'chkPeriod5
        '
        resources.ApplyResources(Me.chkPeriod5, "chkPeriod5")
        Me.chkPeriod5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkPeriod5.Name = "chkPeriod5"
        Me.chkPeriod5.UseVisualStyleBackColor = True
        '
        'chkPeriod4
        '
        resources.ApplyResources(Me.chkPeriod4, "chkPeriod4")
        Me.chkPeriod4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkPeriod4.Name = "chkPeriod4"
        Me.chkPeriod4.UseVisualStyleBackColor = True
        '
        'chkPeriod3
        '
        resources.ApplyResources(Me.chkPeriod3, "chkPeriod3")
        Me.chkPeriod3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkPeriod3.Name = "chkPeriod3"
        Me.chkPeriod3.UseVisualStyleBackColor = True
        '
        'chkPeriod2
        '
        resources.ApplyResources(Me.chkPeriod2, "chkPeriod2")
        Me.chkPeriod2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkPeriod2.Name = "chkPeriod2"
        Me.chkPeriod2.UseVisualStyleBackColor = True
        '
        'chkPeriod1
        '
        resources.ApplyResources(Me.chkPeriod1, "chkPeriod1")
        Me.chkPeriod1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkPeriod1.Name = "chkPeriod1"
        Me.chkPeriod1.UseVisualStyleBackColor = True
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
        'dtpOd
        '
        Me.dtpOd.Cursor = System.Windows.Forms.Cursors.Hand
        Me.dtpOd.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        resources.ApplyResources(Me.dtpOd, "dtpOd")
        Me.dtpOd.Name = "dtpOd"
        Me.dtpOd.Value = New Date(2008, 12, 19, 0, 0, 0, 0)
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
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.btnPrikazi)
        Me.GroupBox3.Controls.Add(Me.btnIspis)
        Me.GroupBox3.Controls.Add(Me.btnOdustani)
        resources.ApplyResources(Me.GroupBox3, "GroupBox3")
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.TabStop = False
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
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.dg1)
        resources.ApplyResources(Me.GroupBox2, "GroupBox2")
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.TabStop = False
        '
        'dg1
        '
        Me.dg1.AllowUserToAddRows = False
        Me.dg1.AllowUserToDeleteRows = False
        Me.dg1.AllowUserToResizeColumns = False
        Me.dg1.AllowUserToResizeRows = False
        Me.dg1.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Tahoma", 8.25!)
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dg1.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.dg1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dg1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.MT, Me.NazivMT, Me.DatumRacuna, Me.Dan, Me.DanIme, Me.Period, Me.Uk, Me.Pop})
        Me.dg1.Cursor = System.Windows.Forms.Cursors.Hand
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle8.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle8.Font = New System.Drawing.Font("Tahoma", 8.25!)
        DataGridViewCellStyle8.ForeColor = System.Drawing.Color.FromArgb(CType(CType(32, Byte), Integer), CType(CType(31, Byte), Integer), CType(CType(53, Byte), Integer))
        DataGridViewCellStyle8.SelectionBackColor = System.Drawing.Color.Navy
        DataGridViewCellStyle8.SelectionForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle8.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dg1.DefaultCellStyle = DataGridViewCellStyle8
        resources.ApplyResources(Me.dg1, "dg1")
        Me.dg1.GridColor = System.Drawing.Color.LightSteelBlue
        Me.dg1.MultiSelect = False
        Me.dg1.Name = "dg1"
        Me.dg1.ReadOnly = True
        Me.dg1.RowHeadersVisible = False
        Me.dg1.RowTemplate.Height = 17
        Me.dg1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dg1.TabStop = False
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
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.NazivMT.DefaultCellStyle = DataGridViewCellStyle2
        resources.ApplyResources(Me.NazivMT, "NazivMT")
        Me.NazivMT.Name = "NazivMT"
        Me.NazivMT.ReadOnly = True
        '
        'DatumRacuna
        '
        Me.DatumRacuna.DataPropertyName = "DatumRacuna"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DatumRacuna.DefaultCellStyle = DataGridViewCellStyle3
        resources.ApplyResources(Me.DatumRacuna, "DatumRacuna")
        Me.DatumRacuna.Name = "DatumRacuna"
        Me.DatumRacuna.ReadOnly = True
        '
        'Dan
        '
        Me.Dan.DataPropertyName = "Dan"
        resources.ApplyResources(Me.Dan, "Dan")
        Me.Dan.Name = "Dan"
        Me.Dan.ReadOnly = True
        '
        'DanIme
        '
        Me.DanIme.DataPropertyName = "DanIme"
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DanIme.DefaultCellStyle = DataGridViewCellStyle4
        resources.ApplyResources(Me.DanIme, "DanIme")
        Me.DanIme.Name = "DanIme"
        Me.DanIme.ReadOnly = True
        '
        'Period
        '
        Me.Period.DataPropertyName = "Period"
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Period.DefaultCellStyle = DataGridViewCellStyle5
        resources.ApplyResources(Me.Period, "Period")
        Me.Period.Name = "Period"
        Me.Period.ReadOnly = True
        '
        'Uk
        '
        Me.Uk.DataPropertyName = "Uk"
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle6.Format = "N2"
        DataGridViewCellStyle6.NullValue = "0"
        Me.Uk.DefaultCellStyle = DataGridViewCellStyle6
        resources.ApplyResources(Me.Uk, "Uk")
        Me.Uk.Name = "Uk"
        Me.Uk.ReadOnly = True
        '
        'Pop
        '
        Me.Pop.DataPropertyName = "Pop"
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle7.Format = "N2"
        DataGridViewCellStyle7.NullValue = "0"
        Me.Pop.DefaultCellStyle = DataGridViewCellStyle7
        resources.ApplyResources(Me.Pop, "Pop")
        Me.Pop.Name = "Pop"
        Me.Pop.ReadOnly = True
        '
        'frmPregledProdajePoDanima
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.Name = "frmPregledProdajePoDanima"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        CType(Me.dg1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents dtpDo As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpOd As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cboMT As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents btnPrikazi As System.Windows.Forms.Button
    Friend WithEvents btnIspis As System.Windows.Forms.Button
    Friend WithEvents btnOdustani As System.Windows.Forms.Button
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents chkPeriod7 As System.Windows.Forms.CheckBox
    Friend WithEvents chkPeriod6 As System.Windows.Forms.CheckBox
    Friend WithEvents chkPeriod5 As System.Windows.Forms.CheckBox
    Friend WithEvents chkPeriod4 As System.Windows.Forms.CheckBox
    Friend WithEvents chkPeriod3 As System.Windows.Forms.CheckBox
    Friend WithEvents chkPeriod2 As System.Windows.Forms.CheckBox
    Friend WithEvents chkPeriod1 As System.Windows.Forms.CheckBox
    Friend WithEvents dg1 As System.Windows.Forms.DataGridView
    Friend WithEvents btnOznaciSve As System.Windows.Forms.Button
    Friend WithEvents btnOdznaciSve As System.Windows.Forms.Button
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cboKasa As System.Windows.Forms.ComboBox
    Friend WithEvents MT As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents NazivMT As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DatumRacuna As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Dan As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DanIme As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Period As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Uk As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Pop As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
