<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmFindKupac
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmFindKupac))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.dgvKupci = New System.Windows.Forms.DataGridView()
        Me.txtInput = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.btnIzmjenaKupca = New System.Windows.Forms.Button()
        Me.btnNoviKupac = New System.Windows.Forms.Button()
        Me.chkDobavljac = New System.Windows.Forms.CheckBox()
        Me.chkKupac = New System.Windows.Forms.CheckBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.nudMT = New System.Windows.Forms.NumericUpDown()
        Me.btnOdaberi = New System.Windows.Forms.Button()
        Me.btnOdustani = New System.Windows.Forms.Button()
        Me.GroupBox1.SuspendLayout()
        CType(Me.dgvKupci, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox3.SuspendLayout()
        CType(Me.nudMT, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.LightSlateGray
        Me.GroupBox1.Controls.Add(Me.dgvKupci)
        resources.ApplyResources(Me.GroupBox1, "GroupBox1")
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabStop = False
        '
        'dgvKupci
        '
        Me.dgvKupci.AllowUserToAddRows = False
        Me.dgvKupci.AllowUserToDeleteRows = False
        Me.dgvKupci.AllowUserToResizeColumns = False
        Me.dgvKupci.AllowUserToResizeRows = False
        Me.dgvKupci.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.dgvKupci.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvKupci.Cursor = System.Windows.Forms.Cursors.Hand
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.Color.MidnightBlue
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvKupci.DefaultCellStyle = DataGridViewCellStyle1
        resources.ApplyResources(Me.dgvKupci, "dgvKupci")
        Me.dgvKupci.GridColor = System.Drawing.Color.LightSteelBlue
        Me.dgvKupci.MultiSelect = False
        Me.dgvKupci.Name = "dgvKupci"
        Me.dgvKupci.ReadOnly = True
        Me.dgvKupci.RowHeadersVisible = False
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.Color.MidnightBlue
        Me.dgvKupci.RowsDefaultCellStyle = DataGridViewCellStyle2
        Me.dgvKupci.RowTemplate.Height = 25
        Me.dgvKupci.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvKupci.TabStop = False
        '
        'txtInput
        '
        resources.ApplyResources(Me.txtInput, "txtInput")
        Me.txtInput.Name = "txtInput"
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Name = "Label1"
        '
        'btnIzmjenaKupca
        '
        Me.btnIzmjenaKupca.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnIzmjenaKupca.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.btnIzmjenaKupca, "btnIzmjenaKupca")
        Me.btnIzmjenaKupca.ForeColor = System.Drawing.Color.MidnightBlue
        Me.btnIzmjenaKupca.Name = "btnIzmjenaKupca"
        Me.btnIzmjenaKupca.UseVisualStyleBackColor = True
        '
        'btnNoviKupac
        '
        Me.btnNoviKupac.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnNoviKupac.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.btnNoviKupac, "btnNoviKupac")
        Me.btnNoviKupac.ForeColor = System.Drawing.Color.MidnightBlue
        Me.btnNoviKupac.Name = "btnNoviKupac"
        Me.btnNoviKupac.UseVisualStyleBackColor = True
        '
        'chkDobavljac
        '
        resources.ApplyResources(Me.chkDobavljac, "chkDobavljac")
        Me.chkDobavljac.Name = "chkDobavljac"
        Me.chkDobavljac.UseVisualStyleBackColor = True
        '
        'chkKupac
        '
        resources.ApplyResources(Me.chkKupac, "chkKupac")
        Me.chkKupac.Name = "chkKupac"
        Me.chkKupac.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.BackColor = System.Drawing.Color.LightSlateGray
        Me.GroupBox3.Controls.Add(Me.nudMT)
        Me.GroupBox3.Controls.Add(Me.chkDobavljac)
        Me.GroupBox3.Controls.Add(Me.btnOdaberi)
        Me.GroupBox3.Controls.Add(Me.btnOdustani)
        Me.GroupBox3.Controls.Add(Me.chkKupac)
        Me.GroupBox3.Controls.Add(Me.btnIzmjenaKupca)
        Me.GroupBox3.Controls.Add(Me.btnNoviKupac)
        Me.GroupBox3.Controls.Add(Me.txtInput)
        Me.GroupBox3.Controls.Add(Me.Label1)
        resources.ApplyResources(Me.GroupBox3, "GroupBox3")
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.TabStop = False
        '
        'nudMT
        '
        resources.ApplyResources(Me.nudMT, "nudMT")
        Me.nudMT.Maximum = New Decimal(New Integer() {99999, 0, 0, 0})
        Me.nudMT.Name = "nudMT"
        '
        'btnOdaberi
        '
        Me.btnOdaberi.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnOdaberi.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnOdaberi.Image = My.Resources.Resources.ok_32
        resources.ApplyResources(Me.btnOdaberi, "btnOdaberi")
        Me.btnOdaberi.Name = "btnOdaberi"
        Me.btnOdaberi.UseVisualStyleBackColor = True
        '
        'btnOdustani
        '
        Me.btnOdustani.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnOdustani.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnOdustani.Image = My.Resources.Resources.cancel_32
        resources.ApplyResources(Me.btnOdustani, "btnOdustani")
        Me.btnOdustani.Name = "btnOdustani"
        Me.btnOdustani.UseVisualStyleBackColor = True
        '
        'frmFindKupac
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightSlateGray
        Me.ControlBox = False
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.Name = "frmFindKupac"
        Me.ShowInTaskbar = False
        Me.GroupBox1.ResumeLayout(False)
        CType(Me.dgvKupci, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        CType(Me.nudMT, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents dgvKupci As System.Windows.Forms.DataGridView
    Friend WithEvents txtInput As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnOdaberi As System.Windows.Forms.Button
    Friend WithEvents btnIzmjenaKupca As System.Windows.Forms.Button
    Friend WithEvents btnNoviKupac As System.Windows.Forms.Button
    Friend WithEvents btnOdustani As System.Windows.Forms.Button
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents chkDobavljac As System.Windows.Forms.CheckBox
    Friend WithEvents chkKupac As System.Windows.Forms.CheckBox
    Friend WithEvents nudMT As System.Windows.Forms.NumericUpDown
End Class
