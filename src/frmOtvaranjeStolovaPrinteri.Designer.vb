<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmOtvaranjeStolovaPrinteri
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmOtvaranjeStolovaPrinteri))
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.nudPrinter5 = New System.Windows.Forms.NumericUpDown
        Me.nudPrinter4 = New System.Windows.Forms.NumericUpDown
        Me.nudPrinter3 = New System.Windows.Forms.NumericUpDown
        Me.nudPrinter2 = New System.Windows.Forms.NumericUpDown
        Me.nudPrinter1 = New System.Windows.Forms.NumericUpDown
        Me.Label1 = New System.Windows.Forms.Label
        Me.btnOdustani = New System.Windows.Forms.Button
        Me.btnOdaberi = New System.Windows.Forms.Button
        Me.GroupBox3.SuspendLayout()
        CType(Me.nudPrinter5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudPrinter4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudPrinter3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudPrinter2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudPrinter1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.nudPrinter5)
        Me.GroupBox3.Controls.Add(Me.nudPrinter4)
        Me.GroupBox3.Controls.Add(Me.nudPrinter3)
        Me.GroupBox3.Controls.Add(Me.nudPrinter2)
        Me.GroupBox3.Controls.Add(Me.nudPrinter1)
        Me.GroupBox3.Controls.Add(Me.Label1)
        resources.ApplyResources(Me.GroupBox3, "GroupBox3")
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.TabStop = False
        '
        'nudPrinter5
        '
        Me.nudPrinter5.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.nudPrinter5, "nudPrinter5")
        Me.nudPrinter5.Maximum = New Decimal(New Integer() {5, 0, 0, 0})
        Me.nudPrinter5.Name = "nudPrinter5"
        Me.nudPrinter5.TabStop = False
        '
        'nudPrinter4
        '
        Me.nudPrinter4.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.nudPrinter4, "nudPrinter4")
        Me.nudPrinter4.Maximum = New Decimal(New Integer() {5, 0, 0, 0})
        Me.nudPrinter4.Name = "nudPrinter4"
        Me.nudPrinter4.TabStop = False
        '
        'nudPrinter3
        '
        Me.nudPrinter3.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.nudPrinter3, "nudPrinter3")
        Me.nudPrinter3.Maximum = New Decimal(New Integer() {5, 0, 0, 0})
        Me.nudPrinter3.Name = "nudPrinter3"
        Me.nudPrinter3.TabStop = False
        '
        'nudPrinter2
        '
        Me.nudPrinter2.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.nudPrinter2, "nudPrinter2")
        Me.nudPrinter2.Maximum = New Decimal(New Integer() {5, 0, 0, 0})
        Me.nudPrinter2.Name = "nudPrinter2"
        Me.nudPrinter2.TabStop = False
        '
        'nudPrinter1
        '
        Me.nudPrinter1.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.nudPrinter1, "nudPrinter1")
        Me.nudPrinter1.Maximum = New Decimal(New Integer() {5, 0, 0, 0})
        Me.nudPrinter1.Name = "nudPrinter1"
        Me.nudPrinter1.TabStop = False
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Name = "Label1"
        '
        'btnOdustani
        '
        Me.btnOdustani.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnOdustani.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnOdustani.Image = Global.SmartOffice.My.Resources.Resources.cancel_32
        resources.ApplyResources(Me.btnOdustani, "btnOdustani")
        Me.btnOdustani.Name = "btnOdustani"
        Me.btnOdustani.TabStop = False
        Me.btnOdustani.UseVisualStyleBackColor = True
        '
        'btnOdaberi
        '
        Me.btnOdaberi.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnOdaberi.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnOdaberi.Image = Global.SmartOffice.My.Resources.Resources.options_32x32
        resources.ApplyResources(Me.btnOdaberi, "btnOdaberi")
        Me.btnOdaberi.Name = "btnOdaberi"
        Me.btnOdaberi.TabStop = False
        Me.btnOdaberi.UseVisualStyleBackColor = True
        '
        'frmOtvaranjeStolovaPrinteri
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightSlateGray
        Me.ControlBox = False
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.btnOdustani)
        Me.Controls.Add(Me.btnOdaberi)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.Name = "frmOtvaranjeStolovaPrinteri"
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        CType(Me.nudPrinter5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudPrinter4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudPrinter3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudPrinter2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudPrinter1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents nudPrinter5 As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudPrinter4 As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudPrinter3 As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudPrinter2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudPrinter1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnOdustani As System.Windows.Forms.Button
    Friend WithEvents btnOdaberi As System.Windows.Forms.Button
End Class
