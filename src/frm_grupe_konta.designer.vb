<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_grupe_konta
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
    Me.btn_odustani = New System.Windows.Forms.Button
    Me.btn_spremi = New System.Windows.Forms.Button
    Me.GroupBox1 = New System.Windows.Forms.GroupBox
    Me.lbl_konto_vp_zaliha = New System.Windows.Forms.Label
    Me.lbl_konto_mp_trosak = New System.Windows.Forms.Label
    Me.Label2 = New System.Windows.Forms.Label
    Me.Label1 = New System.Windows.Forms.Label
    Me.nud_id = New System.Windows.Forms.NumericUpDown
    Me.txt_konto_vp_zaliha = New System.Windows.Forms.TextBox
    Me.txt_konto_mp_trosak = New System.Windows.Forms.TextBox
    Me.txt_naziv_konta = New System.Windows.Forms.TextBox
    Me.GroupBox1.SuspendLayout()
    CType(Me.nud_id, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.SuspendLayout()
    '
    'btn_odustani
    '
    Me.btn_odustani.BackColor = System.Drawing.SystemColors.ButtonFace
    Me.btn_odustani.Cursor = System.Windows.Forms.Cursors.Hand
    Me.btn_odustani.ForeColor = System.Drawing.Color.MidnightBlue
    Me.btn_odustani.Image = Global.SmartOffice.My.Resources.Resources.cancel_32
    Me.btn_odustani.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
    Me.btn_odustani.ImeMode = System.Windows.Forms.ImeMode.NoControl
    Me.btn_odustani.Location = New System.Drawing.Point(302, 145)
    Me.btn_odustani.Name = "btn_odustani"
    Me.btn_odustani.Size = New System.Drawing.Size(109, 38)
    Me.btn_odustani.TabIndex = 2
    Me.btn_odustani.TabStop = False
    Me.btn_odustani.Text = "Odustani"
    Me.btn_odustani.TextAlign = System.Drawing.ContentAlignment.MiddleRight
    Me.btn_odustani.UseVisualStyleBackColor = True
    '
    'btn_spremi
    '
    Me.btn_spremi.BackColor = System.Drawing.SystemColors.ButtonFace
    Me.btn_spremi.Cursor = System.Windows.Forms.Cursors.Hand
    Me.btn_spremi.Image = Global.SmartOffice.My.Resources.Resources.ok_32
    Me.btn_spremi.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
    Me.btn_spremi.ImeMode = System.Windows.Forms.ImeMode.NoControl
    Me.btn_spremi.Location = New System.Drawing.Point(417, 145)
    Me.btn_spremi.Name = "btn_spremi"
    Me.btn_spremi.Size = New System.Drawing.Size(109, 38)
    Me.btn_spremi.TabIndex = 1
    Me.btn_spremi.TabStop = False
    Me.btn_spremi.Text = "Spremi"
    Me.btn_spremi.TextAlign = System.Drawing.ContentAlignment.MiddleRight
    Me.btn_spremi.UseVisualStyleBackColor = True
    '
    'GroupBox1
    '
    Me.GroupBox1.Controls.Add(Me.lbl_konto_vp_zaliha)
    Me.GroupBox1.Controls.Add(Me.lbl_konto_mp_trosak)
    Me.GroupBox1.Controls.Add(Me.Label2)
    Me.GroupBox1.Controls.Add(Me.Label1)
    Me.GroupBox1.Controls.Add(Me.nud_id)
    Me.GroupBox1.Controls.Add(Me.txt_konto_vp_zaliha)
    Me.GroupBox1.Controls.Add(Me.txt_konto_mp_trosak)
    Me.GroupBox1.Controls.Add(Me.txt_naziv_konta)
    Me.GroupBox1.Location = New System.Drawing.Point(12, 12)
    Me.GroupBox1.Name = "GroupBox1"
    Me.GroupBox1.Size = New System.Drawing.Size(512, 127)
    Me.GroupBox1.TabIndex = 0
    Me.GroupBox1.TabStop = False
    '
    'lbl_konto_vp_zaliha
    '
    Me.lbl_konto_vp_zaliha.AutoSize = True
    Me.lbl_konto_vp_zaliha.Location = New System.Drawing.Point(11, 98)
    Me.lbl_konto_vp_zaliha.Name = "lbl_konto_vp_zaliha"
    Me.lbl_konto_vp_zaliha.Size = New System.Drawing.Size(101, 13)
    Me.lbl_konto_vp_zaliha.TabIndex = 7
    Me.lbl_konto_vp_zaliha.Text = "Konto prihoda (VP):"
    '
    'lbl_konto_mp_trosak
    '
    Me.lbl_konto_mp_trosak.AutoSize = True
    Me.lbl_konto_mp_trosak.Location = New System.Drawing.Point(11, 71)
    Me.lbl_konto_mp_trosak.Name = "lbl_konto_mp_trosak"
    Me.lbl_konto_mp_trosak.Size = New System.Drawing.Size(103, 13)
    Me.lbl_konto_mp_trosak.TabIndex = 6
    Me.lbl_konto_mp_trosak.Text = "Konto prihoda (MP):"
    '
    'Label2
    '
    Me.Label2.AutoSize = True
    Me.Label2.Location = New System.Drawing.Point(11, 44)
    Me.Label2.Name = "Label2"
    Me.Label2.Size = New System.Drawing.Size(68, 13)
    Me.Label2.TabIndex = 5
    Me.Label2.Text = "Naziv grupe:"
    '
    'Label1
    '
    Me.Label1.AutoSize = True
    Me.Label1.Location = New System.Drawing.Point(11, 20)
    Me.Label1.Name = "Label1"
    Me.Label1.Size = New System.Drawing.Size(33, 13)
    Me.Label1.TabIndex = 4
    Me.Label1.Text = "Šifra:"
    '
    'nud_id
    '
    Me.nud_id.Enabled = False
    Me.nud_id.Location = New System.Drawing.Point(122, 15)
    Me.nud_id.Maximum = Integer.MaxValue
    Me.nud_id.Name = "nud_id"
    Me.nud_id.Size = New System.Drawing.Size(80, 21)
    Me.nud_id.TabIndex = 0
    Me.nud_id.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
    '
    'txt_konto_vp_zaliha
    '
    Me.txt_konto_vp_zaliha.Location = New System.Drawing.Point(122, 95)
    Me.txt_konto_vp_zaliha.Name = "txt_konto_vp_zaliha"
    Me.txt_konto_vp_zaliha.Size = New System.Drawing.Size(81, 21)
    Me.txt_konto_vp_zaliha.TabIndex = 3
    '
    'txt_konto_mp_trosak
    '
    Me.txt_konto_mp_trosak.Location = New System.Drawing.Point(122, 68)
    Me.txt_konto_mp_trosak.Name = "txt_konto_mp_trosak"
    Me.txt_konto_mp_trosak.Size = New System.Drawing.Size(81, 21)
    Me.txt_konto_mp_trosak.TabIndex = 2
    '
    'txt_naziv_konta
    '
    Me.txt_naziv_konta.Location = New System.Drawing.Point(122, 41)
    Me.txt_naziv_konta.MaxLength = 100
    Me.txt_naziv_konta.Name = "txt_naziv_konta"
    Me.txt_naziv_konta.Size = New System.Drawing.Size(378, 21)
    Me.txt_naziv_konta.TabIndex = 1
    '
    'frm_grupe_konta
    '
    Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
    Me.ClientSize = New System.Drawing.Size(538, 191)
    Me.ControlBox = False
    Me.Controls.Add(Me.GroupBox1)
    Me.Controls.Add(Me.btn_spremi)
    Me.Controls.Add(Me.btn_odustani)
    Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
    Me.MaximizeBox = False
    Me.Name = "frm_grupe_konta"
    Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
    Me.Text = "Grupe konta"
    Me.GroupBox1.ResumeLayout(False)
    Me.GroupBox1.PerformLayout()
    CType(Me.nud_id, System.ComponentModel.ISupportInitialize).EndInit()
    Me.ResumeLayout(False)

  End Sub
  Friend WithEvents btn_odustani As System.Windows.Forms.Button
  Friend WithEvents btn_spremi As System.Windows.Forms.Button
  Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
  Friend WithEvents txt_konto_vp_zaliha As System.Windows.Forms.TextBox
  Friend WithEvents txt_konto_mp_trosak As System.Windows.Forms.TextBox
  Friend WithEvents txt_naziv_konta As System.Windows.Forms.TextBox
  Friend WithEvents nud_id As System.Windows.Forms.NumericUpDown
  Friend WithEvents lbl_konto_vp_zaliha As System.Windows.Forms.Label
  Friend WithEvents lbl_konto_mp_trosak As System.Windows.Forms.Label
  Friend WithEvents Label2 As System.Windows.Forms.Label
  Friend WithEvents Label1 As System.Windows.Forms.Label
End Class
