<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMedjuskladisniceMap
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
    Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMedjuskladisniceMap))
    Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
    Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
    Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
    Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
    Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
    Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
    Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
    Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
    Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
    Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
    Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
    Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
    Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
    Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
    Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
    Me.GroupBox3 = New System.Windows.Forms.GroupBox()
    Me.btnPrikazi = New System.Windows.Forms.Button()
    Me.btnIspis = New System.Windows.Forms.Button()
    Me.btnOdustani = New System.Windows.Forms.Button()
    Me.GroupBox1 = New System.Windows.Forms.GroupBox()
    Me.dgvGlavaUlaz = New System.Windows.Forms.DataGridView()
    Me.IDUlaz = New System.Windows.Forms.DataGridViewTextBoxColumn()
    Me.BrojUlaz = New System.Windows.Forms.DataGridViewTextBoxColumn()
    Me.DatumUlaz = New System.Windows.Forms.DataGridViewTextBoxColumn()
    Me.NazivUlaz = New System.Windows.Forms.DataGridViewTextBoxColumn()
    Me.IznosUlaz = New System.Windows.Forms.DataGridViewTextBoxColumn()
    Me.GroupBox2 = New System.Windows.Forms.GroupBox()
    Me.dgvGlavaIzlaz = New System.Windows.Forms.DataGridView()
    Me.IDIzlaz = New System.Windows.Forms.DataGridViewTextBoxColumn()
    Me.BrojIzlaz = New System.Windows.Forms.DataGridViewTextBoxColumn()
    Me.DatumIzlaz = New System.Windows.Forms.DataGridViewTextBoxColumn()
    Me.NazivIzlaz = New System.Windows.Forms.DataGridViewTextBoxColumn()
    Me.IznosIzlaz = New System.Windows.Forms.DataGridViewTextBoxColumn()
    Me.GroupBox3.SuspendLayout()
    Me.GroupBox1.SuspendLayout()
    CType(Me.dgvGlavaUlaz, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.GroupBox2.SuspendLayout()
    CType(Me.dgvGlavaIzlaz, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.SuspendLayout()
    '
    'GroupBox3
    '
    Me.GroupBox3.BackColor = System.Drawing.Color.Transparent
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
    'GroupBox1
    '
    Me.GroupBox1.BackColor = System.Drawing.Color.Transparent
    Me.GroupBox1.Controls.Add(Me.dgvGlavaUlaz)
    resources.ApplyResources(Me.GroupBox1, "GroupBox1")
    Me.GroupBox1.ForeColor = System.Drawing.Color.White
    Me.GroupBox1.Name = "GroupBox1"
    Me.GroupBox1.TabStop = False
    '
    'dgvGlavaUlaz
    '
    Me.dgvGlavaUlaz.AllowUserToAddRows = False
    Me.dgvGlavaUlaz.AllowUserToDeleteRows = False
    Me.dgvGlavaUlaz.AllowUserToResizeColumns = False
    Me.dgvGlavaUlaz.AllowUserToResizeRows = False
    Me.dgvGlavaUlaz.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
    DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
    DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
    DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
    DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
    DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
    DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
    DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
    Me.dgvGlavaUlaz.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
    Me.dgvGlavaUlaz.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
    Me.dgvGlavaUlaz.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.IDUlaz, Me.BrojUlaz, Me.DatumUlaz, Me.NazivUlaz, Me.IznosUlaz})
    Me.dgvGlavaUlaz.Cursor = System.Windows.Forms.Cursors.Hand
    DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
    DataGridViewCellStyle7.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
    DataGridViewCellStyle7.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
    DataGridViewCellStyle7.ForeColor = System.Drawing.Color.White
    DataGridViewCellStyle7.SelectionBackColor = System.Drawing.Color.MidnightBlue
    DataGridViewCellStyle7.SelectionForeColor = System.Drawing.SystemColors.HighlightText
    DataGridViewCellStyle7.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
    Me.dgvGlavaUlaz.DefaultCellStyle = DataGridViewCellStyle7
    resources.ApplyResources(Me.dgvGlavaUlaz, "dgvGlavaUlaz")
    Me.dgvGlavaUlaz.GridColor = System.Drawing.Color.LightSteelBlue
    Me.dgvGlavaUlaz.MultiSelect = False
    Me.dgvGlavaUlaz.Name = "dgvGlavaUlaz"
    Me.dgvGlavaUlaz.ReadOnly = True
    Me.dgvGlavaUlaz.RowHeadersVisible = False
    DataGridViewCellStyle8.ForeColor = System.Drawing.Color.MidnightBlue
    DataGridViewCellStyle8.SelectionBackColor = System.Drawing.Color.MidnightBlue
    Me.dgvGlavaUlaz.RowsDefaultCellStyle = DataGridViewCellStyle8
    Me.dgvGlavaUlaz.RowTemplate.Height = 19
    Me.dgvGlavaUlaz.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
    '
    'IDUlaz
    '
    Me.IDUlaz.DataPropertyName = "IDUlaz"
    resources.ApplyResources(Me.IDUlaz, "IDUlaz")
    Me.IDUlaz.Name = "IDUlaz"
    Me.IDUlaz.ReadOnly = True
    Me.IDUlaz.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
    '
    'BrojUlaz
    '
    Me.BrojUlaz.DataPropertyName = "BrojUlaz"
    DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
    DataGridViewCellStyle4.Format = "0"
    DataGridViewCellStyle4.NullValue = "0"
    Me.BrojUlaz.DefaultCellStyle = DataGridViewCellStyle4
    resources.ApplyResources(Me.BrojUlaz, "BrojUlaz")
    Me.BrojUlaz.Name = "BrojUlaz"
    Me.BrojUlaz.ReadOnly = True
    Me.BrojUlaz.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
    '
    'DatumUlaz
    '
    Me.DatumUlaz.DataPropertyName = "DatumUlaz"
    DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
    DataGridViewCellStyle5.Format = "d"
    DataGridViewCellStyle5.NullValue = "0"
    Me.DatumUlaz.DefaultCellStyle = DataGridViewCellStyle5
    resources.ApplyResources(Me.DatumUlaz, "DatumUlaz")
    Me.DatumUlaz.Name = "DatumUlaz"
    Me.DatumUlaz.ReadOnly = True
    Me.DatumUlaz.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
    '
    'NazivUlaz
    '
    Me.NazivUlaz.DataPropertyName = "NazivUlaz"
    DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
    Me.NazivUlaz.DefaultCellStyle = DataGridViewCellStyle6
    resources.ApplyResources(Me.NazivUlaz, "NazivUlaz")
    Me.NazivUlaz.Name = "NazivUlaz"
    Me.NazivUlaz.ReadOnly = True
    Me.NazivUlaz.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
    '
    'IznosUlaz
    '
    Me.IznosUlaz.DataPropertyName = "IznosUlaz"
    DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
    DataGridViewCellStyle9.Format = "N2"
    DataGridViewCellStyle9.NullValue = "0"
    Me.IznosUlaz.DefaultCellStyle = DataGridViewCellStyle9
    resources.ApplyResources(Me.IznosUlaz, "IznosUlaz")
    Me.IznosUlaz.Name = "IznosUlaz"
    Me.IznosUlaz.ReadOnly = True
    Me.IznosUlaz.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
    '
    'GroupBox2
    '
    Me.GroupBox2.BackColor = System.Drawing.Color.Transparent
    Me.GroupBox2.Controls.Add(Me.dgvGlavaIzlaz)
    resources.ApplyResources(Me.GroupBox2, "GroupBox2")
    Me.GroupBox2.ForeColor = System.Drawing.Color.White
    Me.GroupBox2.Name = "GroupBox2"
    Me.GroupBox2.TabStop = False
    '
    'dgvGlavaIzlaz
    '
    Me.dgvGlavaIzlaz.AllowUserToAddRows = False
    Me.dgvGlavaIzlaz.AllowUserToDeleteRows = False
    Me.dgvGlavaIzlaz.AllowUserToResizeColumns = False
    Me.dgvGlavaIzlaz.AllowUserToResizeRows = False
    Me.dgvGlavaIzlaz.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
    DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
    DataGridViewCellStyle10.BackColor = System.Drawing.SystemColors.Control
    DataGridViewCellStyle10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
    DataGridViewCellStyle10.ForeColor = System.Drawing.SystemColors.WindowText
    DataGridViewCellStyle10.SelectionBackColor = System.Drawing.SystemColors.Highlight
    DataGridViewCellStyle10.SelectionForeColor = System.Drawing.SystemColors.HighlightText
    DataGridViewCellStyle10.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
    Me.dgvGlavaIzlaz.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle10
    Me.dgvGlavaIzlaz.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
    Me.dgvGlavaIzlaz.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.IDIzlaz, Me.BrojIzlaz, Me.DatumIzlaz, Me.NazivIzlaz, Me.IznosIzlaz})
    Me.dgvGlavaIzlaz.Cursor = System.Windows.Forms.Cursors.Hand
    DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
    DataGridViewCellStyle11.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
    DataGridViewCellStyle11.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
    DataGridViewCellStyle11.ForeColor = System.Drawing.Color.White
    DataGridViewCellStyle11.SelectionBackColor = System.Drawing.Color.MidnightBlue
    DataGridViewCellStyle11.SelectionForeColor = System.Drawing.SystemColors.HighlightText
    DataGridViewCellStyle11.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
    Me.dgvGlavaIzlaz.DefaultCellStyle = DataGridViewCellStyle11
    resources.ApplyResources(Me.dgvGlavaIzlaz, "dgvGlavaIzlaz")
    Me.dgvGlavaIzlaz.GridColor = System.Drawing.Color.LightSteelBlue
    Me.dgvGlavaIzlaz.MultiSelect = False
    Me.dgvGlavaIzlaz.Name = "dgvGlavaIzlaz"
    Me.dgvGlavaIzlaz.ReadOnly = True
    Me.dgvGlavaIzlaz.RowHeadersVisible = False
    DataGridViewCellStyle13.ForeColor = System.Drawing.Color.MidnightBlue
    DataGridViewCellStyle13.SelectionBackColor = System.Drawing.Color.MidnightBlue
    Me.dgvGlavaIzlaz.RowsDefaultCellStyle = DataGridViewCellStyle13
    Me.dgvGlavaIzlaz.RowTemplate.Height = 19
    Me.dgvGlavaIzlaz.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
    '
    'IDIzlaz
    '
    Me.IDIzlaz.DataPropertyName = "IDIzlaz"
    DataGridViewCellStyle15.Format = "0"
    DataGridViewCellStyle15.NullValue = "0"
    Me.IDIzlaz.DefaultCellStyle = DataGridViewCellStyle15
    resources.ApplyResources(Me.IDIzlaz, "IDIzlaz")
    Me.IDIzlaz.Name = "IDIzlaz"
    Me.IDIzlaz.ReadOnly = True
    Me.IDIzlaz.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
    '
    'BrojIzlaz
    '
    Me.BrojIzlaz.DataPropertyName = "BrojIzlaz"
    DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
    DataGridViewCellStyle2.Format = "0"
    DataGridViewCellStyle2.NullValue = "0"
    Me.BrojIzlaz.DefaultCellStyle = DataGridViewCellStyle2
    resources.ApplyResources(Me.BrojIzlaz, "BrojIzlaz")
    Me.BrojIzlaz.Name = "BrojIzlaz"
    Me.BrojIzlaz.ReadOnly = True
    Me.BrojIzlaz.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
    '
    'DatumIzlaz
    '
    Me.DatumIzlaz.DataPropertyName = "DatumIzlaz"
    DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
    DataGridViewCellStyle3.Format = "d"
    DataGridViewCellStyle3.NullValue = "0"
    Me.DatumIzlaz.DefaultCellStyle = DataGridViewCellStyle3
    resources.ApplyResources(Me.DatumIzlaz, "DatumIzlaz")
    Me.DatumIzlaz.Name = "DatumIzlaz"
    Me.DatumIzlaz.ReadOnly = True
    Me.DatumIzlaz.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
    '
    'NazivIzlaz
    '
    Me.NazivIzlaz.DataPropertyName = "NazivIzlaz"
    DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
    DataGridViewCellStyle14.NullValue = "-"
    Me.NazivIzlaz.DefaultCellStyle = DataGridViewCellStyle14
    resources.ApplyResources(Me.NazivIzlaz, "NazivIzlaz")
    Me.NazivIzlaz.Name = "NazivIzlaz"
    Me.NazivIzlaz.ReadOnly = True
    Me.NazivIzlaz.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
    '
    'IznosIzlaz
    '
    Me.IznosIzlaz.DataPropertyName = "IznosIzlaz"
    DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
    DataGridViewCellStyle12.Format = "N2"
    DataGridViewCellStyle12.NullValue = "0"
    Me.IznosIzlaz.DefaultCellStyle = DataGridViewCellStyle12
    resources.ApplyResources(Me.IznosIzlaz, "IznosIzlaz")
    Me.IznosIzlaz.Name = "IznosIzlaz"
    Me.IznosIzlaz.ReadOnly = True
    Me.IznosIzlaz.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
    '
    'frmMedjuskladisniceMap
    '
    resources.ApplyResources(Me, "$this")
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
    Me.BackColor = System.Drawing.Color.LightSlateGray
    Me.Controls.Add(Me.GroupBox2)
    Me.Controls.Add(Me.GroupBox1)
    Me.Controls.Add(Me.GroupBox3)
    Me.DoubleBuffered = True
    Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
    Me.KeyPreview = True
    Me.MaximizeBox = False
    Me.Name = "frmMedjuskladisniceMap"
    Me.GroupBox3.ResumeLayout(False)
    Me.GroupBox1.ResumeLayout(False)
    CType(Me.dgvGlavaUlaz, System.ComponentModel.ISupportInitialize).EndInit()
    Me.GroupBox2.ResumeLayout(False)
    CType(Me.dgvGlavaIzlaz, System.ComponentModel.ISupportInitialize).EndInit()
    Me.ResumeLayout(False)

  End Sub
  Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
  Friend WithEvents btnIspis As System.Windows.Forms.Button
  Friend WithEvents btnOdustani As System.Windows.Forms.Button
  Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
  Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
  Friend WithEvents dgvGlavaUlaz As System.Windows.Forms.DataGridView
  Friend WithEvents dgvGlavaIzlaz As System.Windows.Forms.DataGridView
  Friend WithEvents btnPrikazi As System.Windows.Forms.Button
  Friend WithEvents IDUlaz As System.Windows.Forms.DataGridViewTextBoxColumn
  Friend WithEvents BrojUlaz As System.Windows.Forms.DataGridViewTextBoxColumn
  Friend WithEvents DatumUlaz As System.Windows.Forms.DataGridViewTextBoxColumn
  Friend WithEvents NazivUlaz As System.Windows.Forms.DataGridViewTextBoxColumn
  Friend WithEvents IznosUlaz As System.Windows.Forms.DataGridViewTextBoxColumn
  Friend WithEvents IDIzlaz As System.Windows.Forms.DataGridViewTextBoxColumn
  Friend WithEvents BrojIzlaz As System.Windows.Forms.DataGridViewTextBoxColumn
  Friend WithEvents DatumIzlaz As System.Windows.Forms.DataGridViewTextBoxColumn
  Friend WithEvents NazivIzlaz As System.Windows.Forms.DataGridViewTextBoxColumn
  Friend WithEvents IznosIzlaz As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
