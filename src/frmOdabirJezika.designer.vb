<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmOdabirJezika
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmOdabirJezika))
        Me.btnEnglish = New System.Windows.Forms.Button()
        Me.btnSerbian = New System.Windows.Forms.Button()
        Me.btnSlovenian = New System.Windows.Forms.Button()
        Me.btnBosnian = New System.Windows.Forms.Button()
        Me.btnCroatian = New System.Windows.Forms.Button()
        Me.btnRomanian = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'btnEnglish
        '
        Me.btnEnglish.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.btnEnglish, "btnEnglish")
        Me.btnEnglish.ForeColor = System.Drawing.Color.MidnightBlue
        Me.btnEnglish.Image = My.Resources.Resources.flag_great_britain
        Me.btnEnglish.Name = "btnEnglish"
        Me.btnEnglish.UseVisualStyleBackColor = True
        '
        'btnSerbian
        '
        Me.btnSerbian.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.btnSerbian, "btnSerbian")
        Me.btnSerbian.ForeColor = System.Drawing.Color.MidnightBlue
        Me.btnSerbian.Image = My.Resources.Resources.Serbia_Flag_icon__1_
        Me.btnSerbian.Name = "btnSerbian"
        Me.btnSerbian.UseVisualStyleBackColor = True
        '
        'btnSlovenian
        '
        Me.btnSlovenian.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.btnSlovenian, "btnSlovenian")
        Me.btnSlovenian.ForeColor = System.Drawing.Color.MidnightBlue
        Me.btnSlovenian.Image = My.Resources.Resources.flag_slovenia
        Me.btnSlovenian.Name = "btnSlovenian"
        Me.btnSlovenian.UseVisualStyleBackColor = True
        '
        'btnBosnian
        '
        Me.btnBosnian.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.btnBosnian, "btnBosnian")
        Me.btnBosnian.ForeColor = System.Drawing.Color.MidnightBlue
        Me.btnBosnian.Image = My.Resources.Resources.flag_bosnia_and_herzegovina
        Me.btnBosnian.Name = "btnBosnian"
        Me.btnBosnian.UseVisualStyleBackColor = True
        '
        'btnCroatian
        '
        Me.btnCroatian.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.btnCroatian, "btnCroatian")
        Me.btnCroatian.ForeColor = System.Drawing.Color.MidnightBlue
        Me.btnCroatian.Image = My.Resources.Resources.flag_croatia
        Me.btnCroatian.Name = "btnCroatian"
        Me.btnCroatian.UseVisualStyleBackColor = True
        '
        'btnRomanian
        '
        Me.btnRomanian.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.btnRomanian, "btnRomanian")
        Me.btnRomanian.ForeColor = System.Drawing.Color.MidnightBlue
        Me.btnRomanian.Image = My.Resources.Resources.Romania_Flag_icon__1_
        Me.btnRomanian.Name = "btnRomanian"
        Me.btnRomanian.UseVisualStyleBackColor = True
        '
        'frmOdabirJezika
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ControlBox = False
        Me.Controls.Add(Me.btnRomanian)
        Me.Controls.Add(Me.btnEnglish)
        Me.Controls.Add(Me.btnSerbian)
        Me.Controls.Add(Me.btnSlovenian)
        Me.Controls.Add(Me.btnBosnian)
        Me.Controls.Add(Me.btnCroatian)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmOdabirJezika"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnCroatian As System.Windows.Forms.Button
    Friend WithEvents btnBosnian As System.Windows.Forms.Button
    Friend WithEvents btnSlovenian As System.Windows.Forms.Button
    Friend WithEvents btnSerbian As System.Windows.Forms.Button
    Friend WithEvents btnEnglish As System.Windows.Forms.Button
    Friend WithEvents btnRomanian As System.Windows.Forms.Button
End Class
