<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmStaviGlavniEan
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmStaviGlavniEan))
        Me.btnAzuriraj = New System.Windows.Forms.Button()
        Me.prog1 = New System.Windows.Forms.ProgressBar()
        Me.btnOdustani = New System.Windows.Forms.Button()
        Me.btnStaviGlavniEANNaDok = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'btnAzuriraj
        '
        Me.btnAzuriraj.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnAzuriraj.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnAzuriraj.ForeColor = System.Drawing.Color.MidnightBlue
        Me.btnAzuriraj.Image = My.Resources.Resources.reload_32x32
        resources.ApplyResources(Me.btnAzuriraj, "btnAzuriraj")
        Me.btnAzuriraj.Name = "btnAzuriraj"
        Me.btnAzuriraj.UseVisualStyleBackColor = True
        '
        'prog1
        '
        resources.ApplyResources(Me.prog1, "prog1")
        Me.prog1.Name = "prog1"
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
        'btnStaviGlavniEANNaDok
        '
        Me.btnStaviGlavniEANNaDok.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnStaviGlavniEANNaDok.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnStaviGlavniEANNaDok.ForeColor = System.Drawing.Color.MidnightBlue
        Me.btnStaviGlavniEANNaDok.Image = My.Resources.Resources.reload_32x32
        resources.ApplyResources(Me.btnStaviGlavniEANNaDok, "btnStaviGlavniEANNaDok")
        Me.btnStaviGlavniEANNaDok.Name = "btnStaviGlavniEANNaDok"
        Me.btnStaviGlavniEANNaDok.UseVisualStyleBackColor = True
        '
        'frmStaviGlavniEan
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightSlateGray
        Me.Controls.Add(Me.btnStaviGlavniEANNaDok)
        Me.Controls.Add(Me.btnOdustani)
        Me.Controls.Add(Me.prog1)
        Me.Controls.Add(Me.btnAzuriraj)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmStaviGlavniEan"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnAzuriraj As System.Windows.Forms.Button
    Friend WithEvents prog1 As System.Windows.Forms.ProgressBar
    Friend WithEvents btnOdustani As System.Windows.Forms.Button
    Friend WithEvents btnStaviGlavniEANNaDok As System.Windows.Forms.Button
End Class
