<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmFiscalPhonePorez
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmFiscalPhonePorez))
        Me.btnPorez2 = New System.Windows.Forms.Button()
        Me.btnPorez1 = New System.Windows.Forms.Button()
        Me.nudPorez = New System.Windows.Forms.NumericUpDown()
        CType(Me.nudPorez, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btnPorez2
        '
        Me.btnPorez2.BackColor = System.Drawing.Color.LightSlateGray
        Me.btnPorez2.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.btnPorez2, "btnPorez2")
        Me.btnPorez2.ForeColor = System.Drawing.Color.Gold
        Me.btnPorez2.Name = "btnPorez2"
        Me.btnPorez2.UseVisualStyleBackColor = False
        '
        'btnPorez1
        '
        Me.btnPorez1.BackColor = System.Drawing.Color.LightSlateGray
        Me.btnPorez1.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.btnPorez1, "btnPorez1")
        Me.btnPorez1.ForeColor = System.Drawing.Color.Gold
        Me.btnPorez1.Name = "btnPorez1"
        Me.btnPorez1.UseVisualStyleBackColor = False
        '
        'nudPorez
        '
        resources.ApplyResources(Me.nudPorez, "nudPorez")
        Me.nudPorez.Maximum = New Decimal(New Integer() {2, 0, 0, 0})
        Me.nudPorez.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudPorez.Name = "nudPorez"
        Me.nudPorez.TabStop = False
        Me.nudPorez.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'frmFiscalPhonePorez
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightSlateGray
        Me.ControlBox = False
        Me.Controls.Add(Me.nudPorez)
        Me.Controls.Add(Me.btnPorez2)
        Me.Controls.Add(Me.btnPorez1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Name = "frmFiscalPhonePorez"
        CType(Me.nudPorez, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnPorez2 As System.Windows.Forms.Button
    Friend WithEvents btnPorez1 As System.Windows.Forms.Button
    Friend WithEvents nudPorez As System.Windows.Forms.NumericUpDown
End Class
