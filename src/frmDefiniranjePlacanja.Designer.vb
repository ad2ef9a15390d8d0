<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDefiniranjePlacanja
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
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmDefiniranjePlacanja))
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.dgvPlacanja = New System.Windows.Forms.DataGridView()
        Me.IDPlacanja = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.NazivPlacanja = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.picPlacanje9 = New System.Windows.Forms.Label()
        Me.picPlacanje8 = New System.Windows.Forms.Label()
        Me.picPlacanje7 = New System.Windows.Forms.Label()
        Me.picPlacanje6 = New System.Windows.Forms.Label()
        Me.picPlacanje5 = New System.Windows.Forms.Label()
        Me.picPlacanje4 = New System.Windows.Forms.Label()
        Me.picPlacanje3 = New System.Windows.Forms.Label()
        Me.picPlacanje2 = New System.Windows.Forms.Label()
        Me.picPlacanje1 = New System.Windows.Forms.Label()
        Me.rbPlacanje9 = New System.Windows.Forms.RadioButton()
        Me.rbPlacanje8 = New System.Windows.Forms.RadioButton()
        Me.rbPlacanje7 = New System.Windows.Forms.RadioButton()
        Me.rbPlacanje1 = New System.Windows.Forms.RadioButton()
        Me.rbPlacanje6 = New System.Windows.Forms.RadioButton()
        Me.rbPlacanje2 = New System.Windows.Forms.RadioButton()
        Me.rbPlacanje5 = New System.Windows.Forms.RadioButton()
        Me.rbPlacanje3 = New System.Windows.Forms.RadioButton()
        Me.rbPlacanje4 = New System.Windows.Forms.RadioButton()
        Me.btnKraj = New System.Windows.Forms.Button()
        Me.rbSlikaNE = New System.Windows.Forms.RadioButton()
        Me.rbSlikaDA = New System.Windows.Forms.RadioButton()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.rbTekstNE = New System.Windows.Forms.RadioButton()
        Me.rbTekstDA = New System.Windows.Forms.RadioButton()
        Me.GroupBox2.SuspendLayout()
        CType(Me.dgvPlacanja, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.Color.LightSlateGray
        Me.GroupBox2.Controls.Add(Me.dgvPlacanja)
        resources.ApplyResources(Me.GroupBox2, "GroupBox2")
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.TabStop = False
        '
        'dgvPlacanja
        '
        Me.dgvPlacanja.AllowUserToAddRows = False
        Me.dgvPlacanja.AllowUserToDeleteRows = False
        Me.dgvPlacanja.AllowUserToResizeColumns = False
        Me.dgvPlacanja.AllowUserToResizeRows = False
        Me.dgvPlacanja.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.Color.MidnightBlue
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.Color.MidnightBlue
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvPlacanja.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvPlacanja.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvPlacanja.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.IDPlacanja, Me.NazivPlacanja})
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvPlacanja.DefaultCellStyle = DataGridViewCellStyle4
        resources.ApplyResources(Me.dgvPlacanja, "dgvPlacanja")
        Me.dgvPlacanja.MultiSelect = False
        Me.dgvPlacanja.Name = "dgvPlacanja"
        Me.dgvPlacanja.ReadOnly = True
        Me.dgvPlacanja.RowHeadersVisible = False
        DataGridViewCellStyle5.ForeColor = System.Drawing.Color.MidnightBlue
        Me.dgvPlacanja.RowsDefaultCellStyle = DataGridViewCellStyle5
        Me.dgvPlacanja.RowTemplate.Height = 25
        Me.dgvPlacanja.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        '
        'IDPlacanja
        '
        Me.IDPlacanja.DataPropertyName = "ID"
        resources.ApplyResources(Me.IDPlacanja, "IDPlacanja")
        Me.IDPlacanja.Name = "IDPlacanja"
        Me.IDPlacanja.ReadOnly = True
        '
        'NazivPlacanja
        '
        Me.NazivPlacanja.DataPropertyName = "Naziv"
        resources.ApplyResources(Me.NazivPlacanja, "NazivPlacanja")
        Me.NazivPlacanja.Name = "NazivPlacanja"
        Me.NazivPlacanja.ReadOnly = True
        '
        'GroupBox3
        '
        Me.GroupBox3.BackColor = System.Drawing.Color.LightSlateGray
        Me.GroupBox3.Controls.Add(Me.picPlacanje9)
        Me.GroupBox3.Controls.Add(Me.picPlacanje8)
        Me.GroupBox3.Controls.Add(Me.picPlacanje7)
        Me.GroupBox3.Controls.Add(Me.picPlacanje6)
        Me.GroupBox3.Controls.Add(Me.picPlacanje5)
        Me.GroupBox3.Controls.Add(Me.picPlacanje4)
        Me.GroupBox3.Controls.Add(Me.picPlacanje3)
        Me.GroupBox3.Controls.Add(Me.picPlacanje2)
        Me.GroupBox3.Controls.Add(Me.picPlacanje1)
        Me.GroupBox3.Controls.Add(Me.rbPlacanje9)
        Me.GroupBox3.Controls.Add(Me.rbPlacanje8)
        Me.GroupBox3.Controls.Add(Me.rbPlacanje7)
        Me.GroupBox3.Controls.Add(Me.rbPlacanje1)
        Me.GroupBox3.Controls.Add(Me.rbPlacanje6)
        Me.GroupBox3.Controls.Add(Me.rbPlacanje2)
        Me.GroupBox3.Controls.Add(Me.rbPlacanje5)
        Me.GroupBox3.Controls.Add(Me.rbPlacanje3)
        Me.GroupBox3.Controls.Add(Me.rbPlacanje4)
        resources.ApplyResources(Me.GroupBox3, "GroupBox3")
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.TabStop = False
        '
        'picPlacanje9
        '
        Me.picPlacanje9.BackColor = System.Drawing.Color.Red
        resources.ApplyResources(Me.picPlacanje9, "picPlacanje9")
        Me.picPlacanje9.Name = "picPlacanje9"
        '
        'picPlacanje8
        '
        Me.picPlacanje8.BackColor = System.Drawing.Color.Red
        resources.ApplyResources(Me.picPlacanje8, "picPlacanje8")
        Me.picPlacanje8.Name = "picPlacanje8"
        '
        'picPlacanje7
        '
        Me.picPlacanje7.BackColor = System.Drawing.Color.Red
        resources.ApplyResources(Me.picPlacanje7, "picPlacanje7")
        Me.picPlacanje7.Name = "picPlacanje7"
        '
        'picPlacanje6
        '
        Me.picPlacanje6.BackColor = System.Drawing.Color.Red
        resources.ApplyResources(Me.picPlacanje6, "picPlacanje6")
        Me.picPlacanje6.Name = "picPlacanje6"
        '
        'picPlacanje5
        '
        Me.picPlacanje5.BackColor = System.Drawing.Color.Red
        resources.ApplyResources(Me.picPlacanje5, "picPlacanje5")
        Me.picPlacanje5.Name = "picPlacanje5"
        '
        'picPlacanje4
        '
        Me.picPlacanje4.BackColor = System.Drawing.Color.Red
        resources.ApplyResources(Me.picPlacanje4, "picPlacanje4")
        Me.picPlacanje4.Name = "picPlacanje4"
        '
        'picPlacanje3
        '
        Me.picPlacanje3.BackColor = System.Drawing.Color.Red
        resources.ApplyResources(Me.picPlacanje3, "picPlacanje3")
        Me.picPlacanje3.Name = "picPlacanje3"
        '
        'picPlacanje2
        '
        Me.picPlacanje2.BackColor = System.Drawing.Color.Red
        resources.ApplyResources(Me.picPlacanje2, "picPlacanje2")
        Me.picPlacanje2.Name = "picPlacanje2"
        '
        'picPlacanje1
        '
        Me.picPlacanje1.BackColor = System.Drawing.Color.Red
        resources.ApplyResources(Me.picPlacanje1, "picPlacanje1")
        Me.picPlacanje1.Name = "picPlacanje1"
        '
        'rbPlacanje9
        '
        resources.ApplyResources(Me.rbPlacanje9, "rbPlacanje9")
        Me.rbPlacanje9.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.rbPlacanje9.Name = "rbPlacanje9"
        Me.rbPlacanje9.UseVisualStyleBackColor = False
        '
        'rbPlacanje8
        '
        resources.ApplyResources(Me.rbPlacanje8, "rbPlacanje8")
        Me.rbPlacanje8.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.rbPlacanje8.Name = "rbPlacanje8"
        Me.rbPlacanje8.UseVisualStyleBackColor = False
        '
        'rbPlacanje7
        '
        resources.ApplyResources(Me.rbPlacanje7, "rbPlacanje7")
        Me.rbPlacanje7.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.rbPlacanje7.Name = "rbPlacanje7"
        Me.rbPlacanje7.UseVisualStyleBackColor = False
        '
        'rbPlacanje1
        '
        resources.ApplyResources(Me.rbPlacanje1, "rbPlacanje1")
        Me.rbPlacanje1.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.rbPlacanje1.Checked = True
        Me.rbPlacanje1.Name = "rbPlacanje1"
        Me.rbPlacanje1.TabStop = True
        Me.rbPlacanje1.UseVisualStyleBackColor = False
        '
        'rbPlacanje6
        '
        resources.ApplyResources(Me.rbPlacanje6, "rbPlacanje6")
        Me.rbPlacanje6.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.rbPlacanje6.Name = "rbPlacanje6"
        Me.rbPlacanje6.UseVisualStyleBackColor = False
        '
        'rbPlacanje2
        '
        resources.ApplyResources(Me.rbPlacanje2, "rbPlacanje2")
        Me.rbPlacanje2.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.rbPlacanje2.Name = "rbPlacanje2"
        Me.rbPlacanje2.UseVisualStyleBackColor = False
        '
        'rbPlacanje5
        '
        resources.ApplyResources(Me.rbPlacanje5, "rbPlacanje5")
        Me.rbPlacanje5.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.rbPlacanje5.Name = "rbPlacanje5"
        Me.rbPlacanje5.UseVisualStyleBackColor = False
        '
        'rbPlacanje3
        '
        resources.ApplyResources(Me.rbPlacanje3, "rbPlacanje3")
        Me.rbPlacanje3.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.rbPlacanje3.Name = "rbPlacanje3"
        Me.rbPlacanje3.UseVisualStyleBackColor = False
        '
        'rbPlacanje4
        '
        resources.ApplyResources(Me.rbPlacanje4, "rbPlacanje4")
        Me.rbPlacanje4.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.rbPlacanje4.Name = "rbPlacanje4"
        Me.rbPlacanje4.UseVisualStyleBackColor = False
        '
        'btnKraj
        '
        resources.ApplyResources(Me.btnKraj, "btnKraj")
        Me.btnKraj.Name = "btnKraj"
        Me.btnKraj.TabStop = False
        Me.btnKraj.UseVisualStyleBackColor = True
        '
        'rbSlikaNE
        '
        resources.ApplyResources(Me.rbSlikaNE, "rbSlikaNE")
        Me.rbSlikaNE.ForeColor = System.Drawing.Color.White
        Me.rbSlikaNE.Name = "rbSlikaNE"
        Me.rbSlikaNE.UseVisualStyleBackColor = True
        '
        'rbSlikaDA
        '
        resources.ApplyResources(Me.rbSlikaDA, "rbSlikaDA")
        Me.rbSlikaDA.Checked = True
        Me.rbSlikaDA.ForeColor = System.Drawing.Color.White
        Me.rbSlikaDA.Name = "rbSlikaDA"
        Me.rbSlikaDA.TabStop = True
        Me.rbSlikaDA.UseVisualStyleBackColor = True
        '
        'TextBox1
        '
        resources.ApplyResources(Me.TextBox1, "TextBox1")
        Me.TextBox1.Name = "TextBox1"
        '
        'Button1
        '
        resources.ApplyResources(Me.Button1, "Button1")
        Me.Button1.Name = "Button1"
        Me.Button1.TabStop = False
        Me.Button1.UseVisualStyleBackColor = True
        '
        'GroupBox4
        '
        Me.GroupBox4.BackColor = System.Drawing.Color.LightSlateGray
        Me.GroupBox4.Controls.Add(Me.Button2)
        Me.GroupBox4.Controls.Add(Me.TextBox1)
        resources.ApplyResources(Me.GroupBox4, "GroupBox4")
        Me.GroupBox4.ForeColor = System.Drawing.Color.White
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.TabStop = False
        '
        'Button2
        '
        Me.Button2.ForeColor = System.Drawing.Color.Navy
        resources.ApplyResources(Me.Button2, "Button2")
        Me.Button2.Name = "Button2"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'GroupBox5
        '
        Me.GroupBox5.BackColor = System.Drawing.Color.LightSlateGray
        Me.GroupBox5.Controls.Add(Me.rbSlikaNE)
        Me.GroupBox5.Controls.Add(Me.rbSlikaDA)
        resources.ApplyResources(Me.GroupBox5, "GroupBox5")
        Me.GroupBox5.ForeColor = System.Drawing.Color.White
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.TabStop = False
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.LightSlateGray
        Me.GroupBox1.Controls.Add(Me.rbTekstNE)
        Me.GroupBox1.Controls.Add(Me.rbTekstDA)
        resources.ApplyResources(Me.GroupBox1, "GroupBox1")
        Me.GroupBox1.ForeColor = System.Drawing.Color.White
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabStop = False
        '
        'rbTekstNE
        '
        resources.ApplyResources(Me.rbTekstNE, "rbTekstNE")
        Me.rbTekstNE.ForeColor = System.Drawing.Color.White
        Me.rbTekstNE.Name = "rbTekstNE"
        Me.rbTekstNE.UseVisualStyleBackColor = True
        '
        'rbTekstDA
        '
        resources.ApplyResources(Me.rbTekstDA, "rbTekstDA")
        Me.rbTekstDA.Checked = True
        Me.rbTekstDA.ForeColor = System.Drawing.Color.White
        Me.rbTekstDA.Name = "rbTekstDA"
        Me.rbTekstDA.TabStop = True
        Me.rbTekstDA.UseVisualStyleBackColor = True
        '
        'frmDefiniranjePlacanja
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightSlateGray
        Me.ControlBox = False
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.GroupBox5)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.btnKraj)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.Name = "frmDefiniranjePlacanja"
        Me.GroupBox2.ResumeLayout(False)
        CType(Me.dgvPlacanja, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents dgvPlacanja As System.Windows.Forms.DataGridView
    Friend WithEvents btnKraj As System.Windows.Forms.Button
    Friend WithEvents IDPlacanja As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents NazivPlacanja As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents rbPlacanje9 As System.Windows.Forms.RadioButton
    Friend WithEvents rbPlacanje8 As System.Windows.Forms.RadioButton
    Friend WithEvents rbPlacanje7 As System.Windows.Forms.RadioButton
    Friend WithEvents rbPlacanje1 As System.Windows.Forms.RadioButton
    Friend WithEvents rbPlacanje6 As System.Windows.Forms.RadioButton
    Friend WithEvents rbPlacanje2 As System.Windows.Forms.RadioButton
    Friend WithEvents rbPlacanje5 As System.Windows.Forms.RadioButton
    Friend WithEvents rbPlacanje3 As System.Windows.Forms.RadioButton
    Friend WithEvents rbPlacanje4 As System.Windows.Forms.RadioButton
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents rbSlikaNE As System.Windows.Forms.RadioButton
    Friend WithEvents rbSlikaDA As System.Windows.Forms.RadioButton
    Friend WithEvents picPlacanje9 As System.Windows.Forms.Label
    Friend WithEvents picPlacanje8 As System.Windows.Forms.Label
    Friend WithEvents picPlacanje7 As System.Windows.Forms.Label
    Friend WithEvents picPlacanje6 As System.Windows.Forms.Label
    Friend WithEvents picPlacanje5 As System.Windows.Forms.Label
    Friend WithEvents picPlacanje4 As System.Windows.Forms.Label
    Friend WithEvents picPlacanje3 As System.Windows.Forms.Label
    Friend WithEvents picPlacanje2 As System.Windows.Forms.Label
    Friend WithEvents picPlacanje1 As System.Windows.Forms.Label
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents rbTekstNE As System.Windows.Forms.RadioButton
    Friend WithEvents rbTekstDA As System.Windows.Forms.RadioButton
    Friend WithEvents Button2 As System.Windows.Forms.Button
End Class
