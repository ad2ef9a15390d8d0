<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmLoyalityKopiranje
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmLoyalityKopiranje))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.chkOdaberiSveSa = New System.Windows.Forms.CheckBox()
        Me.dgvsa = New System.Windows.Forms.DataGridView()
        Me.Kartica = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Odabir = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.NazivKorisnika = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.gbNa = New System.Windows.Forms.GroupBox()
        Me.chkOdaberiSveNa = New System.Windows.Forms.CheckBox()
        Me.dgvna = New System.Windows.Forms.DataGridView()
        Me.Kartica1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Odabir1 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.NazivKorisnika1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.btnOdustani = New System.Windows.Forms.Button()
        Me.btnKopiraj = New System.Windows.Forms.Button()
        Me.cboMTNa = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.cboMTSa = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.GroupBox1.SuspendLayout()
        CType(Me.dgvsa, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbNa.SuspendLayout()
        CType(Me.dgvna, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.chkOdaberiSveSa)
        Me.GroupBox1.Controls.Add(Me.dgvsa)
        resources.ApplyResources(Me.GroupBox1, "GroupBox1")
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabStop = False
        '
        'chkOdaberiSveSa
        '
        resources.ApplyResources(Me.chkOdaberiSveSa, "chkOdaberiSveSa")
        Me.chkOdaberiSveSa.Cursor = System.Windows.Forms.Cursors.Hand
        Me.chkOdaberiSveSa.ForeColor = System.Drawing.Color.White
        Me.chkOdaberiSveSa.Name = "chkOdaberiSveSa"
        Me.chkOdaberiSveSa.UseVisualStyleBackColor = True
        '
        'dgvsa
        '
        Me.dgvsa.AllowUserToAddRows = False
        Me.dgvsa.AllowUserToDeleteRows = False
        Me.dgvsa.AllowUserToResizeColumns = False
        Me.dgvsa.AllowUserToResizeRows = False
        Me.dgvsa.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvsa.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvsa.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvsa.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Kartica, Me.Odabir, Me.NazivKorisnika})
        Me.dgvsa.Cursor = System.Windows.Forms.Cursors.Hand
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.Color.MidnightBlue
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.Color.MidnightBlue
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvsa.DefaultCellStyle = DataGridViewCellStyle2
        resources.ApplyResources(Me.dgvsa, "dgvsa")
        Me.dgvsa.GridColor = System.Drawing.Color.LightSteelBlue
        Me.dgvsa.MultiSelect = False
        Me.dgvsa.Name = "dgvsa"
        Me.dgvsa.ReadOnly = True
        Me.dgvsa.RowHeadersVisible = False
        Me.dgvsa.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvsa.TabStop = False
        '
        'Kartica
        '
        Me.Kartica.DataPropertyName = "Kartica"
        resources.ApplyResources(Me.Kartica, "Kartica")
        Me.Kartica.Name = "Kartica"
        Me.Kartica.ReadOnly = True
        '
        'Odabir
        '
        resources.ApplyResources(Me.Odabir, "Odabir")
        Me.Odabir.Name = "Odabir"
        Me.Odabir.ReadOnly = True
        '
        'NazivKorisnika
        '
        Me.NazivKorisnika.DataPropertyName = "NazivKorisnika"
        resources.ApplyResources(Me.NazivKorisnika, "NazivKorisnika")
        Me.NazivKorisnika.Name = "NazivKorisnika"
        Me.NazivKorisnika.ReadOnly = True
        '
        'gbNa
        '
        Me.gbNa.Controls.Add(Me.chkOdaberiSveNa)
        Me.gbNa.Controls.Add(Me.dgvna)
        resources.ApplyResources(Me.gbNa, "gbNa")
        Me.gbNa.Name = "gbNa"
        Me.gbNa.TabStop = False
        '
        'chkOdaberiSveNa
        '
        resources.ApplyResources(Me.chkOdaberiSveNa, "chkOdaberiSveNa")
        Me.chkOdaberiSveNa.Cursor = System.Windows.Forms.Cursors.Hand
        Me.chkOdaberiSveNa.ForeColor = System.Drawing.Color.White
        Me.chkOdaberiSveNa.Name = "chkOdaberiSveNa"
        Me.chkOdaberiSveNa.UseVisualStyleBackColor = True
        '
        'dgvna
        '
        Me.dgvna.AllowUserToAddRows = False
        Me.dgvna.AllowUserToDeleteRows = False
        Me.dgvna.AllowUserToResizeColumns = False
        Me.dgvna.AllowUserToResizeRows = False
        Me.dgvna.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle5.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        DataGridViewCellStyle5.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvna.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle5
        Me.dgvna.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvna.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Kartica1, Me.Odabir1, Me.NazivKorisnika1})
        Me.dgvna.Cursor = System.Windows.Forms.Cursors.Hand
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle6.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        DataGridViewCellStyle6.ForeColor = System.Drawing.Color.MidnightBlue
        DataGridViewCellStyle6.SelectionBackColor = System.Drawing.Color.MidnightBlue
        DataGridViewCellStyle6.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle6.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvna.DefaultCellStyle = DataGridViewCellStyle6
        resources.ApplyResources(Me.dgvna, "dgvna")
        Me.dgvna.GridColor = System.Drawing.Color.LightSteelBlue
        Me.dgvna.MultiSelect = False
        Me.dgvna.Name = "dgvna"
        Me.dgvna.ReadOnly = True
        Me.dgvna.RowHeadersVisible = False
        Me.dgvna.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvna.TabStop = False
        '
        'Kartica1
        '
        Me.Kartica1.DataPropertyName = "Kartica1"
        resources.ApplyResources(Me.Kartica1, "Kartica1")
        Me.Kartica1.Name = "Kartica1"
        Me.Kartica1.ReadOnly = True
        '
        'Odabir1
        '
        resources.ApplyResources(Me.Odabir1, "Odabir1")
        Me.Odabir1.Name = "Odabir1"
        Me.Odabir1.ReadOnly = True
        '
        'NazivKorisnika1
        '
        Me.NazivKorisnika1.DataPropertyName = "NazivKorisnika1"
        resources.ApplyResources(Me.NazivKorisnika1, "NazivKorisnika1")
        Me.NazivKorisnika1.Name = "NazivKorisnika1"
        Me.NazivKorisnika1.ReadOnly = True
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
        'btnKopiraj
        '
        Me.btnKopiraj.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnKopiraj.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnKopiraj.ForeColor = System.Drawing.Color.MidnightBlue
        Me.btnKopiraj.Image = My.Resources.Resources.arrow_right_blue
        resources.ApplyResources(Me.btnKopiraj, "btnKopiraj")
        Me.btnKopiraj.Name = "btnKopiraj"
        Me.btnKopiraj.TabStop = False
        Me.btnKopiraj.UseVisualStyleBackColor = True
        '
        'cboMTNa
        '
        Me.cboMTNa.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cboMTNa.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboMTNa.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cboMTNa.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cboMTNa, "cboMTNa")
        Me.cboMTNa.FormattingEnabled = True
        Me.cboMTNa.Name = "cboMTNa"
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.ForeColor = System.Drawing.Color.White
        Me.Label4.Name = "Label4"
        '
        'cboMTSa
        '
        Me.cboMTSa.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cboMTSa.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboMTSa.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cboMTSa.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cboMTSa, "cboMTSa")
        Me.cboMTSa.FormattingEnabled = True
        Me.cboMTSa.Name = "cboMTSa"
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Name = "Label1"
        '
        'frmLoyalityKopiranje
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightSlateGray
        Me.Controls.Add(Me.cboMTSa)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.cboMTNa)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.btnOdustani)
        Me.Controls.Add(Me.btnKopiraj)
        Me.Controls.Add(Me.gbNa)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.Name = "frmLoyalityKopiranje"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.dgvsa, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbNa.ResumeLayout(False)
        Me.gbNa.PerformLayout()
        CType(Me.dgvna, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents gbNa As System.Windows.Forms.GroupBox
    Friend WithEvents btnOdustani As System.Windows.Forms.Button
    Friend WithEvents btnKopiraj As System.Windows.Forms.Button
    Friend WithEvents dgvsa As System.Windows.Forms.DataGridView
    Friend WithEvents Kartica As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Odabir As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents NazivKorisnika As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvna As System.Windows.Forms.DataGridView
    Friend WithEvents Kartica1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Odabir1 As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents NazivKorisnika1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents cboMTNa As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cboMTSa As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents chkOdaberiSveSa As System.Windows.Forms.CheckBox
    Friend WithEvents chkOdaberiSveNa As System.Windows.Forms.CheckBox
End Class
