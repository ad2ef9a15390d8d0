<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmFindPLU2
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmFindPLU2))
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.chkOznaciSve = New System.Windows.Forms.CheckBox()
        Me.btnOdustani = New System.Windows.Forms.Button()
        Me.btnOdaberi = New System.Windows.Forms.Button()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.lblNaziv = New System.Windows.Forms.Label()
        Me.lblFilter = New System.Windows.Forms.Label()
        Me.txtInput = New System.Windows.Forms.TextBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.Artikli1DataGridView = New System.Windows.Forms.DataGridView()
        Me.OdabirPLU = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        CType(Me.Artikli1DataGridView, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.LightSlateGray
        Me.GroupBox1.Controls.Add(Me.chkOznaciSve)
        Me.GroupBox1.Controls.Add(Me.btnOdustani)
        Me.GroupBox1.Controls.Add(Me.btnOdaberi)
        resources.ApplyResources(Me.GroupBox1, "GroupBox1")
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabStop = False
        '
        'chkOznaciSve
        '
        resources.ApplyResources(Me.chkOznaciSve, "chkOznaciSve")
        Me.chkOznaciSve.ForeColor = System.Drawing.Color.White
        Me.chkOznaciSve.Name = "chkOznaciSve"
        Me.chkOznaciSve.TabStop = False
        Me.chkOznaciSve.UseVisualStyleBackColor = True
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
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.Color.LightSlateGray
        Me.GroupBox2.Controls.Add(Me.lblNaziv)
        Me.GroupBox2.Controls.Add(Me.lblFilter)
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
        'lblFilter
        '
        resources.ApplyResources(Me.lblFilter, "lblFilter")
        Me.lblFilter.ForeColor = System.Drawing.Color.White
        Me.lblFilter.Name = "lblFilter"
        '
        'txtInput
        '
        Me.txtInput.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.txtInput, "txtInput")
        Me.txtInput.Name = "txtInput"
        '
        'GroupBox3
        '
        Me.GroupBox3.BackColor = System.Drawing.Color.LightSlateGray
        Me.GroupBox3.Controls.Add(Me.Artikli1DataGridView)
        resources.ApplyResources(Me.GroupBox3, "GroupBox3")
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.TabStop = False
        '
        'Artikli1DataGridView
        '
        Me.Artikli1DataGridView.AllowUserToAddRows = False
        Me.Artikli1DataGridView.AllowUserToDeleteRows = False
        Me.Artikli1DataGridView.AllowUserToResizeColumns = False
        Me.Artikli1DataGridView.AllowUserToResizeRows = False
        Me.Artikli1DataGridView.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Artikli1DataGridView.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.Artikli1DataGridView.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.OdabirPLU})
        Me.Artikli1DataGridView.Cursor = System.Windows.Forms.Cursors.Hand
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Tahoma", 8.25!)
        DataGridViewCellStyle3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(32, Byte), Integer), CType(CType(31, Byte), Integer), CType(CType(53, Byte), Integer))
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.Color.MidnightBlue
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Artikli1DataGridView.DefaultCellStyle = DataGridViewCellStyle3
        resources.ApplyResources(Me.Artikli1DataGridView, "Artikli1DataGridView")
        Me.Artikli1DataGridView.GridColor = System.Drawing.Color.LightSteelBlue
        Me.Artikli1DataGridView.Name = "Artikli1DataGridView"
        Me.Artikli1DataGridView.ReadOnly = True
        Me.Artikli1DataGridView.RowHeadersVisible = False
        DataGridViewCellStyle4.ForeColor = System.Drawing.Color.MidnightBlue
        Me.Artikli1DataGridView.RowsDefaultCellStyle = DataGridViewCellStyle4
        Me.Artikli1DataGridView.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.Artikli1DataGridView.TabStop = False
        '
        'OdabirPLU
        '
        resources.ApplyResources(Me.OdabirPLU, "OdabirPLU")
        Me.OdabirPLU.Name = "OdabirPLU"
        Me.OdabirPLU.ReadOnly = True
        '
        'frmFindPLU2
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.Name = "frmFindPLU2"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        CType(Me.Artikli1DataGridView, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents chkOznaciSve As System.Windows.Forms.CheckBox
    Friend WithEvents btnOdustani As System.Windows.Forms.Button
    Friend WithEvents btnOdaberi As System.Windows.Forms.Button
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents lblFilter As System.Windows.Forms.Label
    Friend WithEvents txtInput As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents Artikli1DataGridView As System.Windows.Forms.DataGridView
    Friend WithEvents OdabirPLU As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents lblNaziv As System.Windows.Forms.Label
End Class
