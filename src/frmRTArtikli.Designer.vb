<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmRTArtikli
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmRTArtikli))
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.btnOdznaciSve = New System.Windows.Forms.Button()
        Me.btnOznaciSve = New System.Windows.Forms.Button()
        Me.lblProg1 = New System.Windows.Forms.Label()
        Me.cboMT = New System.Windows.Forms.ComboBox()
        Me.prog1 = New System.Windows.Forms.ProgressBar()
        Me.lblPathRTUlaz = New System.Windows.Forms.Label()
        Me.btnRTArtikli = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.BackgroundWorker1 = New System.ComponentModel.BackgroundWorker()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.lblArtikliCount = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.dgRTArtikli = New System.Windows.Forms.DataGridView()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.dgvOdjeli = New System.Windows.Forms.DataGridView()
        Me.OdabirOdjel = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.Naziv = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.OdjeliBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.RenveRiaDataSet = New SmartOffice.RenveRiaDataSet()
        Me.GroupBox1.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.dgRTArtikli, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox3.SuspendLayout()
        CType(Me.dgvOdjeli, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.OdjeliBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RenveRiaDataSet, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox1.Controls.Add(Me.btnOdznaciSve)
        Me.GroupBox1.Controls.Add(Me.btnOznaciSve)
        Me.GroupBox1.Controls.Add(Me.lblProg1)
        Me.GroupBox1.Controls.Add(Me.cboMT)
        Me.GroupBox1.Controls.Add(Me.prog1)
        Me.GroupBox1.Controls.Add(Me.lblPathRTUlaz)
        Me.GroupBox1.Controls.Add(Me.btnRTArtikli)
        Me.GroupBox1.Controls.Add(Me.Label1)
        resources.ApplyResources(Me.GroupBox1, "GroupBox1")
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabStop = False
        '
        'btnOdznaciSve
        '
        Me.btnOdznaciSve.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnOdznaciSve.ForeColor = System.Drawing.Color.MidnightBlue
        resources.ApplyResources(Me.btnOdznaciSve, "btnOdznaciSve")
        Me.btnOdznaciSve.Name = "btnOdznaciSve"
        Me.btnOdznaciSve.UseVisualStyleBackColor = True
        '
        'btnOznaciSve
        '
        Me.btnOznaciSve.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnOznaciSve.ForeColor = System.Drawing.Color.MidnightBlue
        resources.ApplyResources(Me.btnOznaciSve, "btnOznaciSve")
        Me.btnOznaciSve.Name = "btnOznaciSve"
        Me.btnOznaciSve.UseVisualStyleBackColor = True
        '
        'lblProg1
        '
        resources.ApplyResources(Me.lblProg1, "lblProg1")
        Me.lblProg1.ForeColor = System.Drawing.Color.White
        Me.lblProg1.Name = "lblProg1"
        '
        'cboMT
        '
        Me.cboMT.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cboMT.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboMT.FormattingEnabled = True
        resources.ApplyResources(Me.cboMT, "cboMT")
        Me.cboMT.Name = "cboMT"
        '
        'prog1
        '
        resources.ApplyResources(Me.prog1, "prog1")
        Me.prog1.Name = "prog1"
        '
        'lblPathRTUlaz
        '
        resources.ApplyResources(Me.lblPathRTUlaz, "lblPathRTUlaz")
        Me.lblPathRTUlaz.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblPathRTUlaz.Name = "lblPathRTUlaz"
        '
        'btnRTArtikli
        '
        Me.btnRTArtikli.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnRTArtikli.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.btnRTArtikli, "btnRTArtikli")
        Me.btnRTArtikli.ForeColor = System.Drawing.Color.MidnightBlue
        Me.btnRTArtikli.Image = My.Resources.Resources.swipe_machine_32x32
        Me.btnRTArtikli.Name = "btnRTArtikli"
        Me.btnRTArtikli.UseVisualStyleBackColor = True
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Name = "Label1"
        '
        'BackgroundWorker1
        '
        Me.BackgroundWorker1.WorkerReportsProgress = True
        '
        'StatusStrip1
        '
        Me.StatusStrip1.BackColor = System.Drawing.Color.Transparent
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.lblArtikliCount, Me.ToolStripStatusLabel1})
        resources.ApplyResources(Me.StatusStrip1, "StatusStrip1")
        Me.StatusStrip1.Name = "StatusStrip1"
        '
        'lblArtikliCount
        '
        Me.lblArtikliCount.BackColor = System.Drawing.Color.Transparent
        Me.lblArtikliCount.ForeColor = System.Drawing.Color.White
        Me.lblArtikliCount.Name = "lblArtikliCount"
        resources.ApplyResources(Me.lblArtikliCount, "lblArtikliCount")
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.BackColor = System.Drawing.Color.Transparent
        Me.ToolStripStatusLabel1.ForeColor = System.Drawing.Color.White
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        resources.ApplyResources(Me.ToolStripStatusLabel1, "ToolStripStatusLabel1")
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox2.Controls.Add(Me.dgRTArtikli)
        resources.ApplyResources(Me.GroupBox2, "GroupBox2")
        Me.GroupBox2.ForeColor = System.Drawing.Color.White
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.TabStop = False
        '
        'dgRTArtikli
        '
        Me.dgRTArtikli.AllowUserToAddRows = False
        Me.dgRTArtikli.AllowUserToDeleteRows = False
        Me.dgRTArtikli.AllowUserToResizeColumns = False
        Me.dgRTArtikli.AllowUserToResizeRows = False
        Me.dgRTArtikli.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.dgRTArtikli.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgRTArtikli.Cursor = System.Windows.Forms.Cursors.Hand
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle5.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        DataGridViewCellStyle5.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.Color.MidnightBlue
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgRTArtikli.DefaultCellStyle = DataGridViewCellStyle5
        resources.ApplyResources(Me.dgRTArtikli, "dgRTArtikli")
        Me.dgRTArtikli.GridColor = System.Drawing.Color.LightSteelBlue
        Me.dgRTArtikli.MultiSelect = False
        Me.dgRTArtikli.Name = "dgRTArtikli"
        Me.dgRTArtikli.ReadOnly = True
        Me.dgRTArtikli.RowHeadersVisible = False
        DataGridViewCellStyle6.ForeColor = System.Drawing.Color.MidnightBlue
        Me.dgRTArtikli.RowsDefaultCellStyle = DataGridViewCellStyle6
        Me.dgRTArtikli.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgRTArtikli.TabStop = False
        '
        'GroupBox3
        '
        Me.GroupBox3.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox3.Controls.Add(Me.dgvOdjeli)
        resources.ApplyResources(Me.GroupBox3, "GroupBox3")
        Me.GroupBox3.ForeColor = System.Drawing.Color.White
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.TabStop = False
        '
        'dgvOdjeli
        '
        Me.dgvOdjeli.AllowUserToAddRows = False
        Me.dgvOdjeli.AllowUserToDeleteRows = False
        Me.dgvOdjeli.AllowUserToResizeColumns = False
        Me.dgvOdjeli.AllowUserToResizeRows = False
        Me.dgvOdjeli.AutoGenerateColumns = False
        Me.dgvOdjeli.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.dgvOdjeli.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvOdjeli.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.OdabirOdjel, Me.Naziv, Me.ID})
        Me.dgvOdjeli.Cursor = System.Windows.Forms.Cursors.Hand
        Me.dgvOdjeli.DataSource = Me.OdjeliBindingSource
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle7.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        DataGridViewCellStyle7.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle7.SelectionBackColor = System.Drawing.Color.MidnightBlue
        DataGridViewCellStyle7.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle7.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvOdjeli.DefaultCellStyle = DataGridViewCellStyle7
        resources.ApplyResources(Me.dgvOdjeli, "dgvOdjeli")
        Me.dgvOdjeli.GridColor = System.Drawing.Color.LightSteelBlue
        Me.dgvOdjeli.Name = "dgvOdjeli"
        Me.dgvOdjeli.ReadOnly = True
        Me.dgvOdjeli.RowHeadersVisible = False
        DataGridViewCellStyle8.ForeColor = System.Drawing.Color.MidnightBlue
        Me.dgvOdjeli.RowsDefaultCellStyle = DataGridViewCellStyle8
        Me.dgvOdjeli.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvOdjeli.TabStop = False
        '
        'OdabirOdjel
        '
        resources.ApplyResources(Me.OdabirOdjel, "OdabirOdjel")
        Me.OdabirOdjel.Name = "OdabirOdjel"
        Me.OdabirOdjel.ReadOnly = True
        '
        'Naziv
        '
        Me.Naziv.DataPropertyName = "Naziv"
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.Naziv.DefaultCellStyle = DataGridViewCellStyle4
        resources.ApplyResources(Me.Naziv, "Naziv")
        Me.Naziv.Name = "Naziv"
        Me.Naziv.ReadOnly = True
        Me.Naziv.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'ID
        '
        Me.ID.DataPropertyName = "ID"
        resources.ApplyResources(Me.ID, "ID")
        Me.ID.Name = "ID"
        Me.ID.ReadOnly = True
        Me.ID.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'OdjeliBindingSource
        '
        Me.OdjeliBindingSource.DataMember = "Odjeli"
        Me.OdjeliBindingSource.DataSource = Me.RenveRiaDataSet
        '
        'RenveRiaDataSet
        '
        Me.RenveRiaDataSet.DataSetName = "RenveRiaDataSet"
        Me.RenveRiaDataSet.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'frmRTArtikli
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightSlateGray
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmRTArtikli"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        CType(Me.dgRTArtikli, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox3.ResumeLayout(False)
        CType(Me.dgvOdjeli, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.OdjeliBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RenveRiaDataSet, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnRTArtikli As System.Windows.Forms.Button
    Friend WithEvents BackgroundWorker1 As System.ComponentModel.BackgroundWorker
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents lblArtikliCount As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents lblPathRTUlaz As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents dgRTArtikli As System.Windows.Forms.DataGridView
    Friend WithEvents prog1 As System.Windows.Forms.ProgressBar
    Friend WithEvents cboMT As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents dgvOdjeli As System.Windows.Forms.DataGridView
    Friend WithEvents OdjeliBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents RenveRiaDataSet As SmartOffice.RenveRiaDataSet
    Friend WithEvents lblProg1 As System.Windows.Forms.Label
    Friend WithEvents btnOdznaciSve As System.Windows.Forms.Button
    Friend WithEvents btnOznaciSve As System.Windows.Forms.Button
    Friend WithEvents OdabirOdjel As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents Naziv As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ID As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
