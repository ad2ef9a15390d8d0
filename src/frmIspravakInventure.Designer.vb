<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmIspravakInventure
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
    Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmIspravakInventure))
    Me.GroupBox3 = New System.Windows.Forms.GroupBox
    Me.btnAzurirajNC = New System.Windows.Forms.Button
    Me.btnAzuriraj = New System.Windows.Forms.Button
    Me.btnOdustani = New System.Windows.Forms.Button
    Me.GroupBox2 = New System.Windows.Forms.GroupBox
    Me.lblVrstaInventure = New System.Windows.Forms.Label
    Me.cboInventure = New System.Windows.Forms.ComboBox
    Me.Label2 = New System.Windows.Forms.Label
    Me.cboMT = New System.Windows.Forms.ComboBox
    Me.Label1 = New System.Windows.Forms.Label
    Me.GroupBox1 = New System.Windows.Forms.GroupBox
    Me.pbAzuriranje = New System.Windows.Forms.ProgressBar
    Me.GroupBox3.SuspendLayout()
    Me.GroupBox2.SuspendLayout()
    Me.GroupBox1.SuspendLayout()
    Me.SuspendLayout()
    '
    'GroupBox3
    '
    Me.GroupBox3.BackColor = System.Drawing.Color.LightSlateGray
    Me.GroupBox3.Controls.Add(Me.btnAzurirajNC)
    Me.GroupBox3.Controls.Add(Me.btnAzuriraj)
    Me.GroupBox3.Controls.Add(Me.btnOdustani)
    resources.ApplyResources(Me.GroupBox3, "GroupBox3")
    Me.GroupBox3.Name = "GroupBox3"
    Me.GroupBox3.TabStop = False
    '
    'btnAzurirajNC
    '
    Me.btnAzurirajNC.BackColor = System.Drawing.SystemColors.ButtonFace
    Me.btnAzurirajNC.Cursor = System.Windows.Forms.Cursors.Hand
    Me.btnAzurirajNC.ForeColor = System.Drawing.Color.MidnightBlue
    Me.btnAzurirajNC.Image = My.Resources.Resources.add_database_32x32
    resources.ApplyResources(Me.btnAzurirajNC, "btnAzurirajNC")
    Me.btnAzurirajNC.Name = "btnAzurirajNC"
    Me.btnAzurirajNC.UseVisualStyleBackColor = True
    '
    'btnAzuriraj
    '
    Me.btnAzuriraj.BackColor = System.Drawing.SystemColors.ButtonFace
    Me.btnAzuriraj.Cursor = System.Windows.Forms.Cursors.Hand
    Me.btnAzuriraj.ForeColor = System.Drawing.Color.MidnightBlue
    Me.btnAzuriraj.Image = My.Resources.Resources.add_database_32x32
    resources.ApplyResources(Me.btnAzuriraj, "btnAzuriraj")
    Me.btnAzuriraj.Name = "btnAzuriraj"
    Me.btnAzuriraj.UseVisualStyleBackColor = True
    '
    'btnOdustani
    '
    Me.btnOdustani.BackColor = System.Drawing.SystemColors.ButtonFace
    Me.btnOdustani.Cursor = System.Windows.Forms.Cursors.Hand
    Me.btnOdustani.ForeColor = System.Drawing.Color.MidnightBlue
    Me.btnOdustani.Image = My.Resources.Resources.cancel_32
    resources.ApplyResources(Me.btnOdustani, "btnOdustani")
    Me.btnOdustani.Name = "btnOdustani"
    Me.btnOdustani.UseVisualStyleBackColor = True
    '
    'GroupBox2
    '
    Me.GroupBox2.BackColor = System.Drawing.Color.LightSlateGray
    Me.GroupBox2.Controls.Add(Me.lblVrstaInventure)
    Me.GroupBox2.Controls.Add(Me.cboInventure)
    Me.GroupBox2.Controls.Add(Me.Label2)
    Me.GroupBox2.Controls.Add(Me.cboMT)
    Me.GroupBox2.Controls.Add(Me.Label1)
    resources.ApplyResources(Me.GroupBox2, "GroupBox2")
    Me.GroupBox2.Name = "GroupBox2"
    Me.GroupBox2.TabStop = False
    '
    'lblVrstaInventure
    '
    resources.ApplyResources(Me.lblVrstaInventure, "lblVrstaInventure")
    Me.lblVrstaInventure.ForeColor = System.Drawing.Color.White
    Me.lblVrstaInventure.Name = "lblVrstaInventure"
    '
    'cboInventure
    '
    Me.cboInventure.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
    Me.cboInventure.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
    Me.cboInventure.Cursor = System.Windows.Forms.Cursors.Hand
    Me.cboInventure.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
    resources.ApplyResources(Me.cboInventure, "cboInventure")
    Me.cboInventure.FormattingEnabled = True
    Me.cboInventure.Name = "cboInventure"
    '
    'Label2
    '
    resources.ApplyResources(Me.Label2, "Label2")
    Me.Label2.ForeColor = System.Drawing.Color.White
    Me.Label2.Name = "Label2"
    '
    'cboMT
    '
    Me.cboMT.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
    Me.cboMT.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
    Me.cboMT.Cursor = System.Windows.Forms.Cursors.Hand
    Me.cboMT.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
    resources.ApplyResources(Me.cboMT, "cboMT")
    Me.cboMT.FormattingEnabled = True
    Me.cboMT.Name = "cboMT"
    '
    'Label1
    '
    resources.ApplyResources(Me.Label1, "Label1")
    Me.Label1.ForeColor = System.Drawing.Color.White
    Me.Label1.Name = "Label1"
    '
    'GroupBox1
    '
    Me.GroupBox1.BackColor = System.Drawing.Color.LightSlateGray
    Me.GroupBox1.Controls.Add(Me.pbAzuriranje)
    resources.ApplyResources(Me.GroupBox1, "GroupBox1")
    Me.GroupBox1.Name = "GroupBox1"
    Me.GroupBox1.TabStop = False
    '
    'pbAzuriranje
    '
    resources.ApplyResources(Me.pbAzuriranje, "pbAzuriranje")
    Me.pbAzuriranje.Name = "pbAzuriranje"
    Me.pbAzuriranje.Style = System.Windows.Forms.ProgressBarStyle.Continuous
    '
    'frmIspravakInventure
    '
    resources.ApplyResources(Me, "$this")
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
    Me.BackColor = System.Drawing.Color.LightSlateGray
    Me.ControlBox = False
    Me.Controls.Add(Me.GroupBox3)
    Me.Controls.Add(Me.GroupBox2)
    Me.Controls.Add(Me.GroupBox1)
    Me.DoubleBuffered = True
    Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
    Me.MaximizeBox = False
    Me.Name = "frmIspravakInventure"
    Me.GroupBox3.ResumeLayout(False)
    Me.GroupBox2.ResumeLayout(False)
    Me.GroupBox2.PerformLayout()
    Me.GroupBox1.ResumeLayout(False)
    Me.ResumeLayout(False)

  End Sub
  Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
  Friend WithEvents btnAzuriraj As System.Windows.Forms.Button
  Friend WithEvents btnOdustani As System.Windows.Forms.Button
  Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
  Friend WithEvents cboMT As System.Windows.Forms.ComboBox
  Friend WithEvents Label1 As System.Windows.Forms.Label
  Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
  Friend WithEvents pbAzuriranje As System.Windows.Forms.ProgressBar
  Friend WithEvents cboInventure As System.Windows.Forms.ComboBox
  Friend WithEvents Label2 As System.Windows.Forms.Label
  Friend WithEvents lblVrstaInventure As System.Windows.Forms.Label
  Friend WithEvents btnAzurirajNC As System.Windows.Forms.Button
End Class
