<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPregledBrojaIzdanihRacuna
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim SideBySideBarSeriesLabel1 As DevExpress.XtraCharts.SideBySideBarSeriesLabel = New DevExpress.XtraCharts.SideBySideBarSeriesLabel
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPregledBrojaIzdanihRacuna))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.chk_bez_repke = New System.Windows.Forms.CheckBox
        Me.cboOdjeli = New System.Windows.Forms.ComboBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.chkGrupirajDane = New System.Windows.Forms.CheckBox
        Me.chkGrupirajSate = New System.Windows.Forms.CheckBox
        Me.chkPeriod7 = New System.Windows.Forms.CheckBox
        Me.chkPeriod6 = New System.Windows.Forms.CheckBox
        Me.chkPeriod5 = New System.Windows.Forms.CheckBox
        Me.chkPeriod4 = New System.Windows.Forms.CheckBox
        Me.chkPeriod3 = New System.Windows.Forms.CheckBox
        Me.chkPeriod2 = New System.Windows.Forms.CheckBox
        Me.chkPeriod1 = New System.Windows.Forms.CheckBox
        Me.dtpDo7 = New System.Windows.Forms.DateTimePicker
        Me.dtpOd7 = New System.Windows.Forms.DateTimePicker
        Me.dtpDo6 = New System.Windows.Forms.DateTimePicker
        Me.dtpOd6 = New System.Windows.Forms.DateTimePicker
        Me.dtpDo5 = New System.Windows.Forms.DateTimePicker
        Me.dtpOd5 = New System.Windows.Forms.DateTimePicker
        Me.dtpDo4 = New System.Windows.Forms.DateTimePicker
        Me.dtpOd4 = New System.Windows.Forms.DateTimePicker
        Me.dtpDo3 = New System.Windows.Forms.DateTimePicker
        Me.dtpOd3 = New System.Windows.Forms.DateTimePicker
        Me.dtpDo2 = New System.Windows.Forms.DateTimePicker
        Me.dtpOd2 = New System.Windows.Forms.DateTimePicker
        Me.dtpDo1 = New System.Windows.Forms.DateTimePicker
        Me.dtpOd1 = New System.Windows.Forms.DateTimePicker
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.dtpDo = New System.Windows.Forms.DateTimePicker
        Me.dtpOd = New System.Windows.Forms.DateTimePicker
        Me.Label3 = New System.Windows.Forms.Label
        Me.cboMT = New System.Windows.Forms.ComboBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.dg1 = New System.Windows.Forms.DataGridView
        Me.Dan = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Period = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.BrRacuna = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Iznos = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Brstavaka = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.btnIzgledGrafa = New System.Windows.Forms.Button
        Me.btnPrikazi = New System.Windows.Forms.Button
        Me.btnIspis = New System.Windows.Forms.Button
        Me.btnOdustani = New System.Windows.Forms.Button
        Me.ChartControl1 = New DevExpress.XtraCharts.ChartControl
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.dg1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox3.SuspendLayout()
        CType(Me.ChartControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(SideBySideBarSeriesLabel1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox1.Controls.Add(Me.chk_bez_repke)
        Me.GroupBox1.Controls.Add(Me.cboOdjeli)
        Me.GroupBox1.Controls.Add(Me.Label13)
        Me.GroupBox1.Controls.Add(Me.chkGrupirajDane)
        Me.GroupBox1.Controls.Add(Me.chkGrupirajSate)
        Me.GroupBox1.Controls.Add(Me.chkPeriod7)
        Me.GroupBox1.Controls.Add(Me.chkPeriod6)
        Me.GroupBox1.Controls.Add(Me.chkPeriod5)
        Me.GroupBox1.Controls.Add(Me.chkPeriod4)
        Me.GroupBox1.Controls.Add(Me.chkPeriod3)
        Me.GroupBox1.Controls.Add(Me.chkPeriod2)
        Me.GroupBox1.Controls.Add(Me.chkPeriod1)
        Me.GroupBox1.Controls.Add(Me.dtpDo7)
        Me.GroupBox1.Controls.Add(Me.dtpOd7)
        Me.GroupBox1.Controls.Add(Me.dtpDo6)
        Me.GroupBox1.Controls.Add(Me.dtpOd6)
        Me.GroupBox1.Controls.Add(Me.dtpDo5)
        Me.GroupBox1.Controls.Add(Me.dtpOd5)
        Me.GroupBox1.Controls.Add(Me.dtpDo4)
        Me.GroupBox1.Controls.Add(Me.dtpOd4)
        Me.GroupBox1.Controls.Add(Me.dtpDo3)
        Me.GroupBox1.Controls.Add(Me.dtpOd3)
        Me.GroupBox1.Controls.Add(Me.dtpDo2)
        Me.GroupBox1.Controls.Add(Me.dtpOd2)
        Me.GroupBox1.Controls.Add(Me.dtpDo1)
        Me.GroupBox1.Controls.Add(Me.dtpOd1)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.dtpDo)
        Me.GroupBox1.Controls.Add(Me.dtpOd)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.cboMT)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Location = New System.Drawing.Point(0, 0)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(379, 491)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        '
        'chk_bez_repke
        '
        Me.chk_bez_repke.AutoSize = True
        Me.chk_bez_repke.Location = New System.Drawing.Point(24, 129)
        Me.chk_bez_repke.Name = "chk_bez_repke"
        Me.chk_bez_repke.Size = New System.Drawing.Size(133, 17)
        Me.chk_bez_repke.TabIndex = 56
        Me.chk_bez_repke.Text = "BEZ REPREZENTACIJE"
        Me.chk_bez_repke.UseVisualStyleBackColor = True
        '
        'cboOdjeli
        '
        Me.cboOdjeli.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cboOdjeli.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboOdjeli.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cboOdjeli.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboOdjeli.Enabled = False
        Me.cboOdjeli.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cboOdjeli.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.cboOdjeli.FormattingEnabled = True
        Me.cboOdjeli.Location = New System.Drawing.Point(113, 87)
        Me.cboOdjeli.Name = "cboOdjeli"
        Me.cboOdjeli.Size = New System.Drawing.Size(250, 21)
        Me.cboOdjeli.TabIndex = 3
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label13.Location = New System.Drawing.Point(21, 91)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(90, 13)
        Me.Label13.TabIndex = 55
        Me.Label13.Text = "Grupa proizvoda:"
        '
        'chkGrupirajDane
        '
        Me.chkGrupirajDane.AutoSize = True
        Me.chkGrupirajDane.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkGrupirajDane.Location = New System.Drawing.Point(23, 413)
        Me.chkGrupirajDane.Name = "chkGrupirajDane"
        Me.chkGrupirajDane.Size = New System.Drawing.Size(116, 17)
        Me.chkGrupirajDane.TabIndex = 25
        Me.chkGrupirajDane.Text = "Grupiraj po danima"
        Me.chkGrupirajDane.UseVisualStyleBackColor = True
        '
        'chkGrupirajSate
        '
        Me.chkGrupirajSate.AutoSize = True
        Me.chkGrupirajSate.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkGrupirajSate.Location = New System.Drawing.Point(23, 436)
        Me.chkGrupirajSate.Name = "chkGrupirajSate"
        Me.chkGrupirajSate.Size = New System.Drawing.Size(193, 17)
        Me.chkGrupirajSate.TabIndex = 26
        Me.chkGrupirajSate.Text = "Grupiraj po vremenskim intervalima"
        Me.chkGrupirajSate.UseVisualStyleBackColor = True
        '
        'chkPeriod7
        '
        Me.chkPeriod7.AutoSize = True
        Me.chkPeriod7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkPeriod7.Location = New System.Drawing.Point(21, 335)
        Me.chkPeriod7.Name = "chkPeriod7"
        Me.chkPeriod7.Size = New System.Drawing.Size(69, 17)
        Me.chkPeriod7.TabIndex = 22
        Me.chkPeriod7.Text = "Period 7:"
        Me.chkPeriod7.UseVisualStyleBackColor = True
        '
        'chkPeriod6
        '
        Me.chkPeriod6.AutoSize = True
        Me.chkPeriod6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkPeriod6.Location = New System.Drawing.Point(21, 310)
        Me.chkPeriod6.Name = "chkPeriod6"
        Me.chkPeriod6.Size = New System.Drawing.Size(69, 17)
        Me.chkPeriod6.TabIndex = 19
        Me.chkPeriod6.Text = "Period 6:"
        Me.chkPeriod6.UseVisualStyleBackColor = True
        '
        'chkPeriod5
        '
        Me.chkPeriod5.AutoSize = True
        Me.chkPeriod5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkPeriod5.Location = New System.Drawing.Point(21, 285)
        Me.chkPeriod5.Name = "chkPeriod5"
        Me.chkPeriod5.Size = New System.Drawing.Size(69, 17)
        Me.chkPeriod5.TabIndex = 16
        Me.chkPeriod5.Text = "Period 5:"
        Me.chkPeriod5.UseVisualStyleBackColor = True
        '
        'chkPeriod4
        '
        Me.chkPeriod4.AutoSize = True
        Me.chkPeriod4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkPeriod4.Location = New System.Drawing.Point(21, 260)
        Me.chkPeriod4.Name = "chkPeriod4"
        Me.chkPeriod4.Size = New System.Drawing.Size(69, 17)
        Me.chkPeriod4.TabIndex = 13
        Me.chkPeriod4.Text = "Period 4:"
        Me.chkPeriod4.UseVisualStyleBackColor = True
        '
        'chkPeriod3
        '
        Me.chkPeriod3.AutoSize = True
        Me.chkPeriod3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkPeriod3.Location = New System.Drawing.Point(21, 235)
        Me.chkPeriod3.Name = "chkPeriod3"
        Me.chkPeriod3.Size = New System.Drawing.Size(69, 17)
        Me.chkPeriod3.TabIndex = 10
        Me.chkPeriod3.Text = "Period 3:"
        Me.chkPeriod3.UseVisualStyleBackColor = True
        '
        'chkPeriod2
        '
        Me.chkPeriod2.AutoSize = True
        Me.chkPeriod2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkPeriod2.Location = New System.Drawing.Point(21, 210)
        Me.chkPeriod2.Name = "chkPeriod2"
        Me.chkPeriod2.Size = New System.Drawing.Size(69, 17)
        Me.chkPeriod2.TabIndex = 7
        Me.chkPeriod2.Text = "Period 2:"
        Me.chkPeriod2.UseVisualStyleBackColor = True
        '
        'chkPeriod1
        '
        Me.chkPeriod1.AutoSize = True
        Me.chkPeriod1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkPeriod1.Location = New System.Drawing.Point(21, 185)
        Me.chkPeriod1.Name = "chkPeriod1"
        Me.chkPeriod1.Size = New System.Drawing.Size(69, 17)
        Me.chkPeriod1.TabIndex = 4
        Me.chkPeriod1.Text = "Period 1:"
        Me.chkPeriod1.UseVisualStyleBackColor = True
        '
        'dtpDo7
        '
        Me.dtpDo7.CustomFormat = "HH:mm"
        Me.dtpDo7.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpDo7.Location = New System.Drawing.Point(301, 333)
        Me.dtpDo7.Name = "dtpDo7"
        Me.dtpDo7.ShowUpDown = True
        Me.dtpDo7.Size = New System.Drawing.Size(57, 21)
        Me.dtpDo7.TabIndex = 24
        Me.dtpDo7.Value = New Date(2011, 8, 17, 0, 0, 0, 0)
        '
        'dtpOd7
        '
        Me.dtpOd7.CustomFormat = "HH:mm"
        Me.dtpOd7.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpOd7.Location = New System.Drawing.Point(208, 333)
        Me.dtpOd7.Name = "dtpOd7"
        Me.dtpOd7.ShowUpDown = True
        Me.dtpOd7.Size = New System.Drawing.Size(57, 21)
        Me.dtpOd7.TabIndex = 23
        Me.dtpOd7.Value = New Date(2011, 8, 17, 0, 0, 0, 0)
        '
        'dtpDo6
        '
        Me.dtpDo6.CustomFormat = "HH:mm"
        Me.dtpDo6.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpDo6.Location = New System.Drawing.Point(301, 308)
        Me.dtpDo6.Name = "dtpDo6"
        Me.dtpDo6.ShowUpDown = True
        Me.dtpDo6.Size = New System.Drawing.Size(57, 21)
        Me.dtpDo6.TabIndex = 21
        Me.dtpDo6.Value = New Date(2011, 8, 17, 0, 0, 0, 0)
        '
        'dtpOd6
        '
        Me.dtpOd6.CustomFormat = "HH:mm"
        Me.dtpOd6.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpOd6.Location = New System.Drawing.Point(208, 308)
        Me.dtpOd6.Name = "dtpOd6"
        Me.dtpOd6.ShowUpDown = True
        Me.dtpOd6.Size = New System.Drawing.Size(57, 21)
        Me.dtpOd6.TabIndex = 20
        Me.dtpOd6.Value = New Date(2011, 8, 17, 0, 0, 0, 0)
        '
        'dtpDo5
        '
        Me.dtpDo5.CustomFormat = "HH:mm"
        Me.dtpDo5.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpDo5.Location = New System.Drawing.Point(301, 283)
        Me.dtpDo5.Name = "dtpDo5"
        Me.dtpDo5.ShowUpDown = True
        Me.dtpDo5.Size = New System.Drawing.Size(57, 21)
        Me.dtpDo5.TabIndex = 18
        Me.dtpDo5.Value = New Date(2011, 8, 17, 0, 0, 0, 0)
        '
        'dtpOd5
        '
        Me.dtpOd5.CustomFormat = "HH:mm"
        Me.dtpOd5.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpOd5.Location = New System.Drawing.Point(208, 283)
        Me.dtpOd5.Name = "dtpOd5"
        Me.dtpOd5.ShowUpDown = True
        Me.dtpOd5.Size = New System.Drawing.Size(57, 21)
        Me.dtpOd5.TabIndex = 17
        Me.dtpOd5.Value = New Date(2011, 8, 17, 0, 0, 0, 0)
        '
        'dtpDo4
        '
        Me.dtpDo4.CustomFormat = "HH:mm"
        Me.dtpDo4.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpDo4.Location = New System.Drawing.Point(301, 258)
        Me.dtpDo4.Name = "dtpDo4"
        Me.dtpDo4.ShowUpDown = True
        Me.dtpDo4.Size = New System.Drawing.Size(57, 21)
        Me.dtpDo4.TabIndex = 15
        Me.dtpDo4.Value = New Date(2011, 8, 17, 0, 0, 0, 0)
        '
        'dtpOd4
        '
        Me.dtpOd4.CustomFormat = "HH:mm"
        Me.dtpOd4.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpOd4.Location = New System.Drawing.Point(208, 258)
        Me.dtpOd4.Name = "dtpOd4"
        Me.dtpOd4.ShowUpDown = True
        Me.dtpOd4.Size = New System.Drawing.Size(57, 21)
        Me.dtpOd4.TabIndex = 14
        Me.dtpOd4.Value = New Date(2011, 8, 17, 0, 0, 0, 0)
        '
        'dtpDo3
        '
        Me.dtpDo3.CustomFormat = "HH:mm"
        Me.dtpDo3.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpDo3.Location = New System.Drawing.Point(301, 233)
        Me.dtpDo3.Name = "dtpDo3"
        Me.dtpDo3.ShowUpDown = True
        Me.dtpDo3.Size = New System.Drawing.Size(57, 21)
        Me.dtpDo3.TabIndex = 12
        Me.dtpDo3.Value = New Date(2011, 8, 17, 0, 0, 0, 0)
        '
        'dtpOd3
        '
        Me.dtpOd3.CustomFormat = "HH:mm"
        Me.dtpOd3.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpOd3.Location = New System.Drawing.Point(208, 233)
        Me.dtpOd3.Name = "dtpOd3"
        Me.dtpOd3.ShowUpDown = True
        Me.dtpOd3.Size = New System.Drawing.Size(57, 21)
        Me.dtpOd3.TabIndex = 11
        Me.dtpOd3.Value = New Date(2011, 8, 17, 0, 0, 0, 0)
        '
        'dtpDo2
        '
        Me.dtpDo2.CustomFormat = "HH:mm"
        Me.dtpDo2.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpDo2.Location = New System.Drawing.Point(301, 208)
        Me.dtpDo2.Name = "dtpDo2"
        Me.dtpDo2.ShowUpDown = True
        Me.dtpDo2.Size = New System.Drawing.Size(57, 21)
        Me.dtpDo2.TabIndex = 9
        Me.dtpDo2.Value = New Date(2011, 8, 17, 0, 0, 0, 0)
        '
        'dtpOd2
        '
        Me.dtpOd2.CustomFormat = "HH:mm"
        Me.dtpOd2.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpOd2.Location = New System.Drawing.Point(208, 208)
        Me.dtpOd2.Name = "dtpOd2"
        Me.dtpOd2.ShowUpDown = True
        Me.dtpOd2.Size = New System.Drawing.Size(57, 21)
        Me.dtpOd2.TabIndex = 8
        Me.dtpOd2.Value = New Date(2011, 8, 17, 0, 0, 0, 0)
        '
        'dtpDo1
        '
        Me.dtpDo1.CustomFormat = "HH:mm"
        Me.dtpDo1.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpDo1.Location = New System.Drawing.Point(301, 183)
        Me.dtpDo1.Name = "dtpDo1"
        Me.dtpDo1.ShowUpDown = True
        Me.dtpDo1.Size = New System.Drawing.Size(57, 21)
        Me.dtpDo1.TabIndex = 6
        Me.dtpDo1.Value = New Date(2011, 8, 17, 0, 0, 0, 0)
        '
        'dtpOd1
        '
        Me.dtpOd1.CustomFormat = "HH:mm"
        Me.dtpOd1.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpOd1.Location = New System.Drawing.Point(208, 183)
        Me.dtpOd1.Name = "dtpOd1"
        Me.dtpOd1.ShowUpDown = True
        Me.dtpOd1.Size = New System.Drawing.Size(57, 21)
        Me.dtpOd1.TabIndex = 5
        Me.dtpOd1.Value = New Date(2011, 8, 17, 0, 0, 0, 0)
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.Label4.Location = New System.Drawing.Point(21, 150)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(100, 13)
        Me.Label4.TabIndex = 10
        Me.Label4.Text = "Vremenski intervali:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(243, 60)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(23, 13)
        Me.Label2.TabIndex = 9
        Me.Label2.Text = "do:"
        '
        'dtpDo
        '
        Me.dtpDo.Cursor = System.Windows.Forms.Cursors.Hand
        Me.dtpDo.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpDo.Location = New System.Drawing.Point(271, 56)
        Me.dtpDo.Name = "dtpDo"
        Me.dtpDo.Size = New System.Drawing.Size(92, 21)
        Me.dtpDo.TabIndex = 2
        Me.dtpDo.Value = New Date(2008, 12, 19, 0, 0, 0, 0)
        '
        'dtpOd
        '
        Me.dtpOd.Cursor = System.Windows.Forms.Cursors.Hand
        Me.dtpOd.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpOd.Location = New System.Drawing.Point(113, 56)
        Me.dtpOd.Name = "dtpOd"
        Me.dtpOd.Size = New System.Drawing.Size(92, 21)
        Me.dtpOd.TabIndex = 1
        Me.dtpOd.Value = New Date(2008, 12, 19, 0, 0, 0, 0)
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(21, 60)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(56, 13)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "Period od:"
        '
        'cboMT
        '
        Me.cboMT.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cboMT.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboMT.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cboMT.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboMT.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cboMT.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.cboMT.FormattingEnabled = True
        Me.cboMT.Location = New System.Drawing.Point(113, 24)
        Me.cboMT.Name = "cboMT"
        Me.cboMT.Size = New System.Drawing.Size(250, 21)
        Me.cboMT.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(21, 28)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(76, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Mjesto troška:"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.dg1)
        Me.GroupBox2.Location = New System.Drawing.Point(389, 0)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(597, 226)
        Me.GroupBox2.TabIndex = 2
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
        Me.dg1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Dan, Me.Period, Me.BrRacuna, Me.Iznos, Me.Brstavaka})
        Me.dg1.Cursor = System.Windows.Forms.Cursors.Hand
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Tahoma", 8.25!)
        DataGridViewCellStyle2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(32, Byte), Integer), CType(CType(31, Byte), Integer), CType(CType(53, Byte), Integer))
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.Color.Navy
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dg1.DefaultCellStyle = DataGridViewCellStyle2
        Me.dg1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dg1.GridColor = System.Drawing.Color.LightSteelBlue
        Me.dg1.Location = New System.Drawing.Point(3, 17)
        Me.dg1.MultiSelect = False
        Me.dg1.Name = "dg1"
        Me.dg1.ReadOnly = True
        Me.dg1.RowHeadersVisible = False
        Me.dg1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dg1.Size = New System.Drawing.Size(591, 206)
        Me.dg1.TabIndex = 0
        Me.dg1.TabStop = False
        '
        'Dan
        '
        Me.Dan.DataPropertyName = "dat"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Dan.DefaultCellStyle = DataGridViewCellStyle3
        Me.Dan.HeaderText = "Dan"
        Me.Dan.Name = "Dan"
        Me.Dan.ReadOnly = True
        Me.Dan.Width = 130
        '
        'Period
        '
        Me.Period.DataPropertyName = "period"
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Period.DefaultCellStyle = DataGridViewCellStyle4
        Me.Period.HeaderText = "Period"
        Me.Period.Name = "Period"
        Me.Period.ReadOnly = True
        Me.Period.Width = 170
        '
        'BrRacuna
        '
        Me.BrRacuna.DataPropertyName = "brracuna"
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.BrRacuna.DefaultCellStyle = DataGridViewCellStyle5
        Me.BrRacuna.HeaderText = "Broj računa"
        Me.BrRacuna.Name = "BrRacuna"
        Me.BrRacuna.ReadOnly = True
        Me.BrRacuna.Width = 70
        '
        'Iznos
        '
        Me.Iznos.DataPropertyName = "uk"
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle6.Format = "N2"
        DataGridViewCellStyle6.NullValue = Nothing
        Me.Iznos.DefaultCellStyle = DataGridViewCellStyle6
        Me.Iznos.HeaderText = "Iznos"
        Me.Iznos.Name = "Iznos"
        Me.Iznos.ReadOnly = True
        Me.Iznos.Width = 111
        '
        'Brstavaka
        '
        Me.Brstavaka.DataPropertyName = "BrStavaka"
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.Brstavaka.DefaultCellStyle = DataGridViewCellStyle7
        Me.Brstavaka.HeaderText = "Broj stavaka"
        Me.Brstavaka.Name = "Brstavaka"
        Me.Brstavaka.ReadOnly = True
        Me.Brstavaka.Width = 90
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.btnIzgledGrafa)
        Me.GroupBox3.Controls.Add(Me.btnPrikazi)
        Me.GroupBox3.Controls.Add(Me.btnIspis)
        Me.GroupBox3.Controls.Add(Me.btnOdustani)
        Me.GroupBox3.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.GroupBox3.Location = New System.Drawing.Point(0, 497)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(994, 75)
        Me.GroupBox3.TabIndex = 1
        Me.GroupBox3.TabStop = False
        '
        'btnIzgledGrafa
        '
        Me.btnIzgledGrafa.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnIzgledGrafa.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnIzgledGrafa.ForeColor = System.Drawing.Color.MidnightBlue
        Me.btnIzgledGrafa.Image = My.Resources.Resources.chart_32x32
        Me.btnIzgledGrafa.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnIzgledGrafa.Location = New System.Drawing.Point(634, 19)
        Me.btnIzgledGrafa.Name = "btnIzgledGrafa"
        Me.btnIzgledGrafa.Size = New System.Drawing.Size(112, 45)
        Me.btnIzgledGrafa.TabIndex = 4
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
        Me.btnPrikazi.Size = New System.Drawing.Size(112, 45)
        Me.btnPrikazi.TabIndex = 0
        Me.btnPrikazi.Text = "&Prikaži"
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
        Me.btnIspis.Location = New System.Drawing.Point(753, 19)
        Me.btnIspis.Name = "btnIspis"
        Me.btnIspis.Size = New System.Drawing.Size(112, 45)
        Me.btnIspis.TabIndex = 1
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
        Me.btnOdustani.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnOdustani.Location = New System.Drawing.Point(871, 19)
        Me.btnOdustani.Name = "btnOdustani"
        Me.btnOdustani.Size = New System.Drawing.Size(112, 45)
        Me.btnOdustani.TabIndex = 2
        Me.btnOdustani.TabStop = False
        Me.btnOdustani.Text = "&Odustani"
        Me.btnOdustani.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnOdustani.UseVisualStyleBackColor = True
        '
        'ChartControl1
        '
        Me.ChartControl1.BackColor = System.Drawing.Color.White
        Me.ChartControl1.Location = New System.Drawing.Point(393, 229)
        Me.ChartControl1.Name = "ChartControl1"
        Me.ChartControl1.SeriesSerializable = New DevExpress.XtraCharts.Series(-1) {}
        SideBySideBarSeriesLabel1.LineVisible = True
        Me.ChartControl1.SeriesTemplate.Label = SideBySideBarSeriesLabel1
        Me.ChartControl1.Size = New System.Drawing.Size(589, 261)
        Me.ChartControl1.TabIndex = 3
        '
        'frmPregledBrojaIzdanihRacuna
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(994, 572)
        Me.Controls.Add(Me.ChartControl1)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.Name = "frmPregledBrojaIzdanihRacuna"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Pregled realizacije i broja izdanih računa u periodu za određenu grupu artikala"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        CType(Me.dg1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox3.ResumeLayout(False)
        CType(SideBySideBarSeriesLabel1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ChartControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents dtpDo As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpOd As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cboMT As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents dtpOd1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents chkPeriod7 As System.Windows.Forms.CheckBox
    Friend WithEvents chkPeriod6 As System.Windows.Forms.CheckBox
    Friend WithEvents chkPeriod5 As System.Windows.Forms.CheckBox
    Friend WithEvents chkPeriod4 As System.Windows.Forms.CheckBox
    Friend WithEvents chkPeriod3 As System.Windows.Forms.CheckBox
    Friend WithEvents chkPeriod2 As System.Windows.Forms.CheckBox
    Friend WithEvents chkPeriod1 As System.Windows.Forms.CheckBox
    Friend WithEvents dtpDo7 As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpOd7 As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpDo6 As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpOd6 As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpDo5 As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpOd5 As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpDo4 As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpOd4 As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpDo3 As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpOd3 As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpDo2 As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpOd2 As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpDo1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents chkGrupirajSate As System.Windows.Forms.CheckBox
    Friend WithEvents chkGrupirajDane As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents dg1 As System.Windows.Forms.DataGridView
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents btnIspis As System.Windows.Forms.Button
    Friend WithEvents btnOdustani As System.Windows.Forms.Button
    Friend WithEvents btnPrikazi As System.Windows.Forms.Button
    Friend WithEvents Dan As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Period As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents BrRacuna As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Iznos As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Brstavaka As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cboOdjeli As System.Windows.Forms.ComboBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents btnIzgledGrafa As System.Windows.Forms.Button
    Friend WithEvents ChartControl1 As DevExpress.XtraCharts.ChartControl
    Friend WithEvents chk_bez_repke As System.Windows.Forms.CheckBox
End Class
