<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPredefiniranePoruke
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPredefiniranePoruke))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.btnOdustani = New System.Windows.Forms.Button()
        Me.btnNoviUnos = New System.Windows.Forms.Button()
        Me.btnBrisi = New System.Windows.Forms.Button()
        Me.btnSpremi = New System.Windows.Forms.Button()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.dgv1 = New System.Windows.Forms.DataGridView()
        Me.ID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Poruka = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Hrana = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.Pice = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.Ostalo = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.OtvaranjeStola = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.txtPoruka = New System.Windows.Forms.TextBox()
        Me.chkHrana = New System.Windows.Forms.CheckBox()
        Me.chkPice = New System.Windows.Forms.CheckBox()
        Me.chkOstalo = New System.Windows.Forms.CheckBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.nudID = New System.Windows.Forms.NumericUpDown()
        Me.chkOtvStola = New System.Windows.Forms.CheckBox()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.dgv1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudID, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.btnOdustani)
        Me.GroupBox1.Controls.Add(Me.btnNoviUnos)
        Me.GroupBox1.Controls.Add(Me.btnBrisi)
        Me.GroupBox1.Controls.Add(Me.btnSpremi)
        resources.ApplyResources(Me.GroupBox1, "GroupBox1")
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabStop = False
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
        'btnBrisi
        '
        Me.btnBrisi.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnBrisi.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnBrisi.ForeColor = System.Drawing.Color.MidnightBlue
        resources.ApplyResources(Me.btnBrisi, "btnBrisi")
        Me.btnBrisi.Name = "btnBrisi"
        Me.btnBrisi.TabStop = False
        Me.btnBrisi.UseVisualStyleBackColor = True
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
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.dgv1)
        resources.ApplyResources(Me.GroupBox2, "GroupBox2")
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.TabStop = False
        '
        'dgv1
        '
        Me.dgv1.AllowUserToAddRows = False
        Me.dgv1.AllowUserToDeleteRows = False
        Me.dgv1.AllowUserToResizeColumns = False
        Me.dgv1.AllowUserToResizeRows = False
        Me.dgv1.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgv1.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.dgv1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgv1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ID, Me.Poruka, Me.Hrana, Me.Pice, Me.Ostalo, Me.OtvaranjeStola})
        Me.dgv1.Cursor = System.Windows.Forms.Cursors.Hand
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.Color.MidnightBlue
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.Color.MidnightBlue
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgv1.DefaultCellStyle = DataGridViewCellStyle3
        resources.ApplyResources(Me.dgv1, "dgv1")
        Me.dgv1.GridColor = System.Drawing.Color.LightSteelBlue
        Me.dgv1.MultiSelect = False
        Me.dgv1.Name = "dgv1"
        Me.dgv1.ReadOnly = True
        Me.dgv1.RowHeadersVisible = False
        Me.dgv1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgv1.TabStop = False
        '
        'ID
        '
        Me.ID.DataPropertyName = "ID"
        resources.ApplyResources(Me.ID, "ID")
        Me.ID.Name = "ID"
        Me.ID.ReadOnly = True
        Me.ID.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Poruka
        '
        Me.Poruka.DataPropertyName = "Poruka"
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.Poruka.DefaultCellStyle = DataGridViewCellStyle2
        resources.ApplyResources(Me.Poruka, "Poruka")
        Me.Poruka.Name = "Poruka"
        Me.Poruka.ReadOnly = True
        Me.Poruka.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Hrana
        '
        Me.Hrana.DataPropertyName = "Hrana"
        resources.ApplyResources(Me.Hrana, "Hrana")
        Me.Hrana.Name = "Hrana"
        Me.Hrana.ReadOnly = True
        Me.Hrana.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        '
        'Pice
        '
        Me.Pice.DataPropertyName = "Pice"
        resources.ApplyResources(Me.Pice, "Pice")
        Me.Pice.Name = "Pice"
        Me.Pice.ReadOnly = True
        Me.Pice.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        '
        'Ostalo
        '
        Me.Ostalo.DataPropertyName = "Ostalo"
        resources.ApplyResources(Me.Ostalo, "Ostalo")
        Me.Ostalo.Name = "Ostalo"
        Me.Ostalo.ReadOnly = True
        Me.Ostalo.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        '
        'OtvaranjeStola
        '
        Me.OtvaranjeStola.DataPropertyName = "OtvaranjeStola"
        resources.ApplyResources(Me.OtvaranjeStola, "OtvaranjeStola")
        Me.OtvaranjeStola.Name = "OtvaranjeStola"
        Me.OtvaranjeStola.ReadOnly = True
        '
        'txtPoruka
        '
        resources.ApplyResources(Me.txtPoruka, "txtPoruka")
        Me.txtPoruka.Name = "txtPoruka"
        '
        'chkHrana
        '
        resources.ApplyResources(Me.chkHrana, "chkHrana")
        Me.chkHrana.ForeColor = System.Drawing.Color.White
        Me.chkHrana.Name = "chkHrana"
        Me.chkHrana.UseVisualStyleBackColor = True
        '
        'chkPice
        '
        resources.ApplyResources(Me.chkPice, "chkPice")
        Me.chkPice.ForeColor = System.Drawing.Color.White
        Me.chkPice.Name = "chkPice"
        Me.chkPice.UseVisualStyleBackColor = True
        '
        'chkOstalo
        '
        resources.ApplyResources(Me.chkOstalo, "chkOstalo")
        Me.chkOstalo.ForeColor = System.Drawing.Color.White
        Me.chkOstalo.Name = "chkOstalo"
        Me.chkOstalo.UseVisualStyleBackColor = True
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Name = "Label1"
        '
        'nudID
        '
        resources.ApplyResources(Me.nudID, "nudID")
        Me.nudID.Maximum = New Decimal(New Integer() {-1486618625, 232830643, 0, 0})
        Me.nudID.Name = "nudID"
        Me.nudID.TabStop = False
        '
        'chkOtvStola
        '
        resources.ApplyResources(Me.chkOtvStola, "chkOtvStola")
        Me.chkOtvStola.ForeColor = System.Drawing.Color.White
        Me.chkOtvStola.Name = "chkOtvStola"
        Me.chkOtvStola.UseVisualStyleBackColor = True
        '
        'frmPredefiniranePoruke
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightSlateGray
        Me.Controls.Add(Me.chkOtvStola)
        Me.Controls.Add(Me.nudID)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.chkOstalo)
        Me.Controls.Add(Me.chkPice)
        Me.Controls.Add(Me.chkHrana)
        Me.Controls.Add(Me.txtPoruka)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.Name = "frmPredefiniranePoruke"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        CType(Me.dgv1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudID, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents btnOdustani As System.Windows.Forms.Button
    Friend WithEvents btnNoviUnos As System.Windows.Forms.Button
    Friend WithEvents btnBrisi As System.Windows.Forms.Button
    Friend WithEvents btnSpremi As System.Windows.Forms.Button
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents txtPoruka As System.Windows.Forms.TextBox
    Friend WithEvents chkHrana As System.Windows.Forms.CheckBox
    Friend WithEvents chkPice As System.Windows.Forms.CheckBox
    Friend WithEvents chkOstalo As System.Windows.Forms.CheckBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents dgv1 As System.Windows.Forms.DataGridView
    Friend WithEvents nudID As System.Windows.Forms.NumericUpDown
    Friend WithEvents chkOtvStola As System.Windows.Forms.CheckBox
    Friend WithEvents ID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Poruka As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Hrana As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents Pice As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents Ostalo As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents OtvaranjeStola As System.Windows.Forms.DataGridViewCheckBoxColumn
End Class
