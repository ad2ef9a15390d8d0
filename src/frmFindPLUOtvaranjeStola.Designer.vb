<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmFindPLUOtvaranjeStola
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmFindPLUOtvaranjeStola))
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.lblNaziv = New System.Windows.Forms.Label()
        Me.txtInput = New System.Windows.Forms.TextBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.chkPredef = New System.Windows.Forms.CheckBox()
        Me.btnOdustani = New System.Windows.Forms.Button()
        Me.btnOdaberi = New System.Windows.Forms.Button()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.nudPrinter5 = New System.Windows.Forms.NumericUpDown()
        Me.nudPrinter4 = New System.Windows.Forms.NumericUpDown()
        Me.nudPrinter3 = New System.Windows.Forms.NumericUpDown()
        Me.nudPrinter2 = New System.Windows.Forms.NumericUpDown()
        Me.nudPrinter1 = New System.Windows.Forms.NumericUpDown()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.dgv = New System.Windows.Forms.DataGridView()
        Me.ID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Naziv = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        CType(Me.nudPrinter5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudPrinter4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudPrinter3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudPrinter2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudPrinter1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox4.SuspendLayout()
        CType(Me.dgv, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.Color.LightSlateGray
        Me.GroupBox2.Controls.Add(Me.lblNaziv)
        Me.GroupBox2.Controls.Add(Me.txtInput)
        resources.ApplyResources(Me.GroupBox2, "GroupBox2")
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.TabStop = False
        '
        'lblNaziv
        '
        resources.ApplyResources(Me.lblNaziv, "lblNaziv")
        Me.lblNaziv.ForeColor = System.Drawing.Color.White
        Me.lblNaziv.Name = "lblNaziv"
        '
        'txtInput
        '
        Me.txtInput.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.txtInput, "txtInput")
        Me.txtInput.Name = "txtInput"
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.LightSlateGray
        Me.GroupBox1.Controls.Add(Me.chkPredef)
        Me.GroupBox1.Controls.Add(Me.btnOdustani)
        Me.GroupBox1.Controls.Add(Me.btnOdaberi)
        resources.ApplyResources(Me.GroupBox1, "GroupBox1")
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabStop = False
        '
        'chkPredef
        '
        resources.ApplyResources(Me.chkPredef, "chkPredef")
        Me.chkPredef.ForeColor = System.Drawing.Color.White
        Me.chkPredef.Name = "chkPredef"
        Me.chkPredef.UseVisualStyleBackColor = True
        '
        'btnOdustani
        '
        Me.btnOdustani.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnOdustani.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnOdustani.Image = My.Resources.Resources.cancel_32
        resources.ApplyResources(Me.btnOdustani, "btnOdustani")
        Me.btnOdustani.Name = "btnOdustani"
        Me.btnOdustani.TabStop = False
        Me.btnOdustani.UseVisualStyleBackColor = True
        '
        'btnOdaberi
        '
        Me.btnOdaberi.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnOdaberi.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnOdaberi.Image = My.Resources.Resources.ok_32
        resources.ApplyResources(Me.btnOdaberi, "btnOdaberi")
        Me.btnOdaberi.Name = "btnOdaberi"
        Me.btnOdaberi.TabStop = False
        Me.btnOdaberi.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.nudPrinter5)
        Me.GroupBox3.Controls.Add(Me.nudPrinter4)
        Me.GroupBox3.Controls.Add(Me.nudPrinter3)
        Me.GroupBox3.Controls.Add(Me.nudPrinter2)
        Me.GroupBox3.Controls.Add(Me.nudPrinter1)
        Me.GroupBox3.Controls.Add(Me.Label1)
        resources.ApplyResources(Me.GroupBox3, "GroupBox3")
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.TabStop = False
        '
        'nudPrinter5
        '
        Me.nudPrinter5.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.nudPrinter5.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.nudPrinter5, "nudPrinter5")
        Me.nudPrinter5.Maximum = New Decimal(New Integer() {5, 0, 0, 0})
        Me.nudPrinter5.Name = "nudPrinter5"
        Me.nudPrinter5.TabStop = False
        '
        'nudPrinter4
        '
        Me.nudPrinter4.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.nudPrinter4.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.nudPrinter4, "nudPrinter4")
        Me.nudPrinter4.Maximum = New Decimal(New Integer() {5, 0, 0, 0})
        Me.nudPrinter4.Name = "nudPrinter4"
        Me.nudPrinter4.TabStop = False
        '
        'nudPrinter3
        '
        Me.nudPrinter3.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.nudPrinter3.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.nudPrinter3, "nudPrinter3")
        Me.nudPrinter3.Maximum = New Decimal(New Integer() {5, 0, 0, 0})
        Me.nudPrinter3.Name = "nudPrinter3"
        Me.nudPrinter3.TabStop = False
        '
        'nudPrinter2
        '
        Me.nudPrinter2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.nudPrinter2.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.nudPrinter2, "nudPrinter2")
        Me.nudPrinter2.Maximum = New Decimal(New Integer() {5, 0, 0, 0})
        Me.nudPrinter2.Name = "nudPrinter2"
        Me.nudPrinter2.TabStop = False
        '
        'nudPrinter1
        '
        Me.nudPrinter1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.nudPrinter1.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.nudPrinter1, "nudPrinter1")
        Me.nudPrinter1.Maximum = New Decimal(New Integer() {5, 0, 0, 0})
        Me.nudPrinter1.Name = "nudPrinter1"
        Me.nudPrinter1.TabStop = False
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Name = "Label1"
        '
        'GroupBox4
        '
        Me.GroupBox4.BackColor = System.Drawing.Color.LightSlateGray
        Me.GroupBox4.Controls.Add(Me.dgv)
        resources.ApplyResources(Me.GroupBox4, "GroupBox4")
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.TabStop = False
        '
        'dgv
        '
        Me.dgv.AllowUserToAddRows = False
        Me.dgv.AllowUserToDeleteRows = False
        Me.dgv.AllowUserToResizeColumns = False
        Me.dgv.AllowUserToResizeRows = False
        Me.dgv.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.dgv.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgv.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ID, Me.Naziv})
        Me.dgv.Cursor = System.Windows.Forms.Cursors.Hand
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Tahoma", 8.25!)
        DataGridViewCellStyle2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(32, Byte), Integer), CType(CType(31, Byte), Integer), CType(CType(53, Byte), Integer))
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
        DataGridViewCellStyle3.ForeColor = System.Drawing.Color.MidnightBlue
        Me.dgv.RowsDefaultCellStyle = DataGridViewCellStyle3
        Me.dgv.RowTemplate.Height = 25
        Me.dgv.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        '
        'ID
        '
        Me.ID.DataPropertyName = "ID"
        resources.ApplyResources(Me.ID, "ID")
        Me.ID.Name = "ID"
        Me.ID.ReadOnly = True
        Me.ID.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Naziv
        '
        Me.Naziv.DataPropertyName = "Naziv"
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.Naziv.DefaultCellStyle = DataGridViewCellStyle1
        resources.ApplyResources(Me.Naziv, "Naziv")
        Me.Naziv.Name = "Naziv"
        Me.Naziv.ReadOnly = True
        Me.Naziv.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'frmFindPLUOtvaranjeStola
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmFindPLUOtvaranjeStola"
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        CType(Me.nudPrinter5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudPrinter4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudPrinter3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudPrinter2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudPrinter1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox4.ResumeLayout(False)
        CType(Me.dgv, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents lblNaziv As System.Windows.Forms.Label
    Friend WithEvents txtInput As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents btnOdustani As System.Windows.Forms.Button
    Friend WithEvents btnOdaberi As System.Windows.Forms.Button
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents nudPrinter5 As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudPrinter4 As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudPrinter3 As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudPrinter2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudPrinter1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents dgv As System.Windows.Forms.DataGridView
    Friend WithEvents ID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Naziv As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents chkPredef As System.Windows.Forms.CheckBox
End Class
