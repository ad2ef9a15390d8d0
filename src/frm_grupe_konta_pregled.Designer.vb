<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_grupe_konta_pregled
    Inherits DevExpress.XtraEditors.XtraForm

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.tb_prihodi = New System.Windows.Forms.TabPage()
        Me.dg_prihodi = New System.Windows.Forms.DataGridView()
        Me.id_prihoda = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.naziv_prihoda = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.tb_zalihe = New System.Windows.Forms.TabPage()
        Me.dg_zalihe = New System.Windows.Forms.DataGridView()
        Me.id_zalihe = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.naziv_zalihe = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.btn_novi = New System.Windows.Forms.Button()
        Me.btn_spremi = New System.Windows.Forms.Button()
        Me.btn_odustani = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.TabControl1.SuspendLayout()
        Me.tb_prihodi.SuspendLayout()
        CType(Me.dg_prihodi, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tb_zalihe.SuspendLayout()
        CType(Me.dg_zalihe, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.tb_prihodi)
        Me.TabControl1.Controls.Add(Me.tb_zalihe)
        Me.TabControl1.ItemSize = New System.Drawing.Size(44, 18)
        Me.TabControl1.Location = New System.Drawing.Point(14, 10)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(675, 408)
        Me.TabControl1.TabIndex = 0
        '
        'tb_prihodi
        '
        Me.tb_prihodi.Controls.Add(Me.dg_prihodi)
        Me.tb_prihodi.Location = New System.Drawing.Point(4, 22)
        Me.tb_prihodi.Name = "tb_prihodi"
        Me.tb_prihodi.Padding = New System.Windows.Forms.Padding(3)
        Me.tb_prihodi.Size = New System.Drawing.Size(667, 382)
        Me.tb_prihodi.TabIndex = 0
        Me.tb_prihodi.Text = "Prihodi"
        Me.tb_prihodi.UseVisualStyleBackColor = True
        '
        'dg_prihodi
        '
        Me.dg_prihodi.AllowUserToAddRows = False
        Me.dg_prihodi.AllowUserToDeleteRows = False
        Me.dg_prihodi.AllowUserToResizeColumns = False
        Me.dg_prihodi.AllowUserToResizeRows = False
        Me.dg_prihodi.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dg_prihodi.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.id_prihoda, Me.naziv_prihoda})
        Me.dg_prihodi.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dg_prihodi.Location = New System.Drawing.Point(3, 3)
        Me.dg_prihodi.MultiSelect = False
        Me.dg_prihodi.Name = "dg_prihodi"
        Me.dg_prihodi.ReadOnly = True
        Me.dg_prihodi.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dg_prihodi.Size = New System.Drawing.Size(661, 376)
        Me.dg_prihodi.TabIndex = 0
        '
        'id_prihoda
        '
        Me.id_prihoda.DataPropertyName = "id"
        Me.id_prihoda.HeaderText = "id"
        Me.id_prihoda.Name = "id_prihoda"
        Me.id_prihoda.ReadOnly = True
        '
        'naziv_prihoda
        '
        Me.naziv_prihoda.DataPropertyName = "naziv"
        Me.naziv_prihoda.HeaderText = "naziv"
        Me.naziv_prihoda.Name = "naziv_prihoda"
        Me.naziv_prihoda.ReadOnly = True
        Me.naziv_prihoda.Width = 500
        '
        'tb_zalihe
        '
        Me.tb_zalihe.Controls.Add(Me.dg_zalihe)
        Me.tb_zalihe.Location = New System.Drawing.Point(4, 22)
        Me.tb_zalihe.Name = "tb_zalihe"
        Me.tb_zalihe.Padding = New System.Windows.Forms.Padding(3)
        Me.tb_zalihe.Size = New System.Drawing.Size(667, 382)
        Me.tb_zalihe.TabIndex = 1
        Me.tb_zalihe.Text = "Zalihe"
        Me.tb_zalihe.UseVisualStyleBackColor = True
        '
        'dg_zalihe
        '
        Me.dg_zalihe.AllowUserToAddRows = False
        Me.dg_zalihe.AllowUserToDeleteRows = False
        Me.dg_zalihe.AllowUserToResizeColumns = False
        Me.dg_zalihe.AllowUserToResizeRows = False
        Me.dg_zalihe.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dg_zalihe.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.id_zalihe, Me.naziv_zalihe})
        Me.dg_zalihe.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dg_zalihe.Location = New System.Drawing.Point(3, 3)
        Me.dg_zalihe.MultiSelect = False
        Me.dg_zalihe.Name = "dg_zalihe"
        Me.dg_zalihe.ReadOnly = True
        Me.dg_zalihe.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dg_zalihe.Size = New System.Drawing.Size(661, 376)
        Me.dg_zalihe.TabIndex = 0
        '
        'id_zalihe
        '
        Me.id_zalihe.DataPropertyName = "id"
        Me.id_zalihe.HeaderText = "id"
        Me.id_zalihe.Name = "id_zalihe"
        Me.id_zalihe.ReadOnly = True
        '
        'naziv_zalihe
        '
        Me.naziv_zalihe.DataPropertyName = "naziv"
        Me.naziv_zalihe.HeaderText = "naziv"
        Me.naziv_zalihe.Name = "naziv_zalihe"
        Me.naziv_zalihe.ReadOnly = True
        Me.naziv_zalihe.Width = 500
        '
        'btn_novi
        '
        Me.btn_novi.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btn_novi.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btn_novi.ForeColor = System.Drawing.Color.MidnightBlue
        Me.btn_novi.Image = My.Resources.Resources.add_file_32x32
        Me.btn_novi.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_novi.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btn_novi.Location = New System.Drawing.Point(18, 436)
        Me.btn_novi.Name = "btn_novi"
        Me.btn_novi.Size = New System.Drawing.Size(109, 38)
        Me.btn_novi.TabIndex = 6
        Me.btn_novi.TabStop = False
        Me.btn_novi.Text = "Novi"
        Me.btn_novi.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_novi.UseVisualStyleBackColor = True
        '
        'btn_spremi
        '
        Me.btn_spremi.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btn_spremi.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btn_spremi.Image = My.Resources.Resources.ok_32
        Me.btn_spremi.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_spremi.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btn_spremi.Location = New System.Drawing.Point(573, 436)
        Me.btn_spremi.Name = "btn_spremi"
        Me.btn_spremi.Size = New System.Drawing.Size(109, 38)
        Me.btn_spremi.TabIndex = 4
        Me.btn_spremi.TabStop = False
        Me.btn_spremi.Text = "Spremi"
        Me.btn_spremi.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_spremi.UseVisualStyleBackColor = True
        '
        'btn_odustani
        '
        Me.btn_odustani.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btn_odustani.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btn_odustani.ForeColor = System.Drawing.Color.MidnightBlue
        Me.btn_odustani.Image = My.Resources.Resources.cancel_32
        Me.btn_odustani.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_odustani.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btn_odustani.Location = New System.Drawing.Point(458, 436)
        Me.btn_odustani.Name = "btn_odustani"
        Me.btn_odustani.Size = New System.Drawing.Size(109, 38)
        Me.btn_odustani.TabIndex = 5
        Me.btn_odustani.TabStop = False
        Me.btn_odustani.Text = "Odustani"
        Me.btn_odustani.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_odustani.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.Button1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button1.ForeColor = System.Drawing.Color.MidnightBlue
        Me.Button1.Image = My.Resources.Resources.edit_script_32x32
        Me.Button1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Button1.Location = New System.Drawing.Point(133, 436)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(109, 38)
        Me.Button1.TabIndex = 7
        Me.Button1.TabStop = False
        Me.Button1.Text = "Izmjena"
        Me.Button1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Button1.UseVisualStyleBackColor = True
        '
        'frm_grupe_konta_pregled
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(695, 501)
        Me.ControlBox = False
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.btn_novi)
        Me.Controls.Add(Me.btn_spremi)
        Me.Controls.Add(Me.btn_odustani)
        Me.Controls.Add(Me.TabControl1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Name = "frm_grupe_konta_pregled"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Pregled grupa konta"
        Me.TabControl1.ResumeLayout(False)
        Me.tb_prihodi.ResumeLayout(False)
        CType(Me.dg_prihodi, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tb_zalihe.ResumeLayout(False)
        CType(Me.dg_zalihe, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents tb_prihodi As System.Windows.Forms.TabPage
    Friend WithEvents tb_zalihe As System.Windows.Forms.TabPage
    Friend WithEvents dg_prihodi As System.Windows.Forms.DataGridView
    Friend WithEvents dg_zalihe As System.Windows.Forms.DataGridView
    Friend WithEvents btn_novi As System.Windows.Forms.Button
    Friend WithEvents btn_spremi As System.Windows.Forms.Button
    Friend WithEvents btn_odustani As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents id_prihoda As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents naziv_prihoda As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents id_zalihe As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents naziv_zalihe As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
