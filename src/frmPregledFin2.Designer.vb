<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPregledFin2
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
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPregledFin2))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.btnIspis = New System.Windows.Forms.Button
        Me.btnPrikazi = New System.Windows.Forms.Button
        Me.btnOdustani = New System.Windows.Forms.Button
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.dgvFinPregled2 = New System.Windows.Forms.DataGridView
        Me.Label2 = New System.Windows.Forms.Label
        Me.dtpDo = New System.Windows.Forms.DateTimePicker
        Me.dtpOd = New System.Windows.Forms.DateTimePicker
        Me.Label3 = New System.Windows.Forms.Label
        Me.cboMT = New System.Windows.Forms.ComboBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.dgvFinPregled = New System.Windows.Forms.DataGridView
        Me.FinPregledBindingSource1 = New System.Windows.Forms.BindingSource(Me.components)
        Me.RenveRiaDataSet = New SmartOffice.RenveRiaDataSet
        Me.IDPlacanja = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.NazivPlacanja = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.IznosBezPopusta = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.AVGPopust = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Popust = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.IDPlacanjaDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.NazivPlacanjaDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.IznosPlacanjaDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.dgvFinPregled2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox3.SuspendLayout()
        CType(Me.dgvFinPregled, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FinPregledBindingSource1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RenveRiaDataSet, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox2.Controls.Add(Me.btnIspis)
        Me.GroupBox2.Controls.Add(Me.btnPrikazi)
        Me.GroupBox2.Controls.Add(Me.btnOdustani)
        resources.ApplyResources(Me.GroupBox2, "GroupBox2")
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.TabStop = False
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
        Me.GroupBox1.Controls.Add(Me.dgvFinPregled2)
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
        'dgvFinPregled2
        '
        Me.dgvFinPregled2.AllowUserToAddRows = False
        Me.dgvFinPregled2.AllowUserToDeleteRows = False
        Me.dgvFinPregled2.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        resources.ApplyResources(Me.dgvFinPregled2, "dgvFinPregled2")
        Me.dgvFinPregled2.Name = "dgvFinPregled2"
        Me.dgvFinPregled2.ReadOnly = True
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
        Me.GroupBox3.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox3.Controls.Add(Me.dgvFinPregled)
        resources.ApplyResources(Me.GroupBox3, "GroupBox3")
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.TabStop = False
        '
        'dgvFinPregled
        '
        Me.dgvFinPregled.AllowUserToAddRows = False
        Me.dgvFinPregled.AllowUserToDeleteRows = False
        Me.dgvFinPregled.AllowUserToResizeColumns = False
        Me.dgvFinPregled.AllowUserToResizeRows = False
        Me.dgvFinPregled.AutoGenerateColumns = False
        Me.dgvFinPregled.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Tahoma", 8.25!)
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvFinPregled.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvFinPregled.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvFinPregled.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.IDPlacanjaDataGridViewTextBoxColumn, Me.NazivPlacanjaDataGridViewTextBoxColumn, Me.IznosPlacanjaDataGridViewTextBoxColumn})
        Me.dgvFinPregled.Cursor = System.Windows.Forms.Cursors.Hand
        Me.dgvFinPregled.DataSource = Me.FinPregledBindingSource1
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle5.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Tahoma", 8.25!)
        DataGridViewCellStyle5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(32, Byte), Integer), CType(CType(31, Byte), Integer), CType(CType(53, Byte), Integer))
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.Color.MidnightBlue
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvFinPregled.DefaultCellStyle = DataGridViewCellStyle5
        resources.ApplyResources(Me.dgvFinPregled, "dgvFinPregled")
        Me.dgvFinPregled.GridColor = System.Drawing.Color.LightSteelBlue
        Me.dgvFinPregled.MultiSelect = False
        Me.dgvFinPregled.Name = "dgvFinPregled"
        Me.dgvFinPregled.ReadOnly = True
        Me.dgvFinPregled.RowHeadersVisible = False
        DataGridViewCellStyle6.ForeColor = System.Drawing.Color.MidnightBlue
        Me.dgvFinPregled.RowsDefaultCellStyle = DataGridViewCellStyle6
        Me.dgvFinPregled.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvFinPregled.TabStop = False
        '
        'FinPregledBindingSource1
        '
        Me.FinPregledBindingSource1.DataMember = "FinPregled"
        Me.FinPregledBindingSource1.DataSource = Me.RenveRiaDataSet
        '
        'RenveRiaDataSet
        '
        Me.RenveRiaDataSet.DataSetName = "RenveRiaDataSet"
        Me.RenveRiaDataSet.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'IDPlacanja
        '
        Me.IDPlacanja.DataPropertyName = "IDPlacanja"
        resources.ApplyResources(Me.IDPlacanja, "IDPlacanja")
        Me.IDPlacanja.Name = "IDPlacanja"
        Me.IDPlacanja.ReadOnly = True
        '
        'NazivPlacanja
        '
        Me.NazivPlacanja.DataPropertyName = "NazivPlacanja"
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.NazivPlacanja.DefaultCellStyle = DataGridViewCellStyle2
        resources.ApplyResources(Me.NazivPlacanja, "NazivPlacanja")
        Me.NazivPlacanja.Name = "NazivPlacanja"
        Me.NazivPlacanja.ReadOnly = True
        '
        'IznosBezPopusta
        '
        Me.IznosBezPopusta.DataPropertyName = "IznosBezPopusta"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle3.Format = "N2"
        DataGridViewCellStyle3.NullValue = "0"
        Me.IznosBezPopusta.DefaultCellStyle = DataGridViewCellStyle3
        resources.ApplyResources(Me.IznosBezPopusta, "IznosBezPopusta")
        Me.IznosBezPopusta.Name = "IznosBezPopusta"
        '
        'AVGPopust
        '
        Me.AVGPopust.DataPropertyName = "AVGPopust"
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle4.Format = "N2"
        DataGridViewCellStyle4.NullValue = "0"
        Me.AVGPopust.DefaultCellStyle = DataGridViewCellStyle4
        resources.ApplyResources(Me.AVGPopust, "AVGPopust")
        Me.AVGPopust.Name = "AVGPopust"
        '
        'Popust
        '
        Me.Popust.DataPropertyName = "Popust"
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle7.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        DataGridViewCellStyle7.Format = "N2"
        DataGridViewCellStyle7.NullValue = "0"
        Me.Popust.DefaultCellStyle = DataGridViewCellStyle7
        resources.ApplyResources(Me.Popust, "Popust")
        Me.Popust.Name = "Popust"
        '
        'IDPlacanjaDataGridViewTextBoxColumn
        '
        Me.IDPlacanjaDataGridViewTextBoxColumn.DataPropertyName = "IDPlacanja"
        resources.ApplyResources(Me.IDPlacanjaDataGridViewTextBoxColumn, "IDPlacanjaDataGridViewTextBoxColumn")
        Me.IDPlacanjaDataGridViewTextBoxColumn.Name = "IDPlacanjaDataGridViewTextBoxColumn"
        Me.IDPlacanjaDataGridViewTextBoxColumn.ReadOnly = True
        '
        'NazivPlacanjaDataGridViewTextBoxColumn
        '
        Me.NazivPlacanjaDataGridViewTextBoxColumn.DataPropertyName = "NazivPlacanja"
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.NazivPlacanjaDataGridViewTextBoxColumn.DefaultCellStyle = DataGridViewCellStyle8
        resources.ApplyResources(Me.NazivPlacanjaDataGridViewTextBoxColumn, "NazivPlacanjaDataGridViewTextBoxColumn")
        Me.NazivPlacanjaDataGridViewTextBoxColumn.Name = "NazivPlacanjaDataGridViewTextBoxColumn"
        Me.NazivPlacanjaDataGridViewTextBoxColumn.ReadOnly = True
        '
        'IznosPlacanjaDataGridViewTextBoxColumn
        '
        Me.IznosPlacanjaDataGridViewTextBoxColumn.DataPropertyName = "IznosPlacanja"
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle9.Format = "N2"
        DataGridViewCellStyle9.NullValue = "0"
        Me.IznosPlacanjaDataGridViewTextBoxColumn.DefaultCellStyle = DataGridViewCellStyle9
        resources.ApplyResources(Me.IznosPlacanjaDataGridViewTextBoxColumn, "IznosPlacanjaDataGridViewTextBoxColumn")
        Me.IznosPlacanjaDataGridViewTextBoxColumn.Name = "IznosPlacanjaDataGridViewTextBoxColumn"
        Me.IznosPlacanjaDataGridViewTextBoxColumn.ReadOnly = True
        '
        'frmPregledFin2
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.GroupBox2)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.Name = "frmPregledFin2"
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.dgvFinPregled2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox3.ResumeLayout(False)
        CType(Me.dgvFinPregled, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FinPregledBindingSource1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RenveRiaDataSet, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents btnIspis As System.Windows.Forms.Button
    Friend WithEvents btnPrikazi As System.Windows.Forms.Button
    Friend WithEvents btnOdustani As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents dtpDo As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpOd As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cboMT As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents dgvFinPregled As System.Windows.Forms.DataGridView
    Friend WithEvents RenveRiaDataSet As SmartOffice.RenveRiaDataSet
    Friend WithEvents dgvFinPregled2 As System.Windows.Forms.DataGridView
    Friend WithEvents IznosPlacanja As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents FinPregledBindingSource1 As System.Windows.Forms.BindingSource
    Friend WithEvents IDPlacanja As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents NazivPlacanja As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents IznosBezPopusta As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents AVGPopust As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Popust As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents IDPlacanjaDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents NazivPlacanjaDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents IznosPlacanjaDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
