<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPocetnoStanje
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPocetnoStanje))
        Me.nudGodina = New System.Windows.Forms.NumericUpDown
        Me.cboMT = New System.Windows.Forms.ComboBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.btnPripremi = New System.Windows.Forms.Button
        Me.btnOdustani = New System.Windows.Forms.Button
        Me.pb1 = New System.Windows.Forms.ProgressBar
        Me.rbUgo = New System.Windows.Forms.RadioButton
        Me.rbTrg = New System.Windows.Forms.RadioButton
        Me.rbSve = New System.Windows.Forms.RadioButton
        CType(Me.nudGodina, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'nudGodina
        '
        Me.nudGodina.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.nudGodina, "nudGodina")
        Me.nudGodina.InterceptArrowKeys = False
        Me.nudGodina.Maximum = New Decimal(New Integer() {2099, 0, 0, 0})
        Me.nudGodina.Minimum = New Decimal(New Integer() {2007, 0, 0, 0})
        Me.nudGodina.Name = "nudGodina"
        Me.nudGodina.Value = New Decimal(New Integer() {2007, 0, 0, 0})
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
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Name = "Label1"
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.ForeColor = System.Drawing.Color.White
        Me.Label2.Name = "Label2"
        '
        'btnPripremi
        '
        Me.btnPripremi.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnPripremi.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnPripremi.ForeColor = System.Drawing.Color.MidnightBlue
        Me.btnPripremi.Image = My.Resources.Resources.wizard_32x32
        resources.ApplyResources(Me.btnPripremi, "btnPripremi")
        Me.btnPripremi.Name = "btnPripremi"
        Me.btnPripremi.TabStop = False
        Me.btnPripremi.UseVisualStyleBackColor = True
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
        'pb1
        '
        resources.ApplyResources(Me.pb1, "pb1")
        Me.pb1.Name = "pb1"
        '
        'rbUgo
        '
        resources.ApplyResources(Me.rbUgo, "rbUgo")
        Me.rbUgo.BackColor = System.Drawing.Color.Transparent
        Me.rbUgo.Cursor = System.Windows.Forms.Cursors.Hand
        Me.rbUgo.ForeColor = System.Drawing.Color.White
        Me.rbUgo.Name = "rbUgo"
        Me.rbUgo.UseVisualStyleBackColor = False
        '
        'rbTrg
        '
        resources.ApplyResources(Me.rbTrg, "rbTrg")
        Me.rbTrg.BackColor = System.Drawing.Color.Transparent
        Me.rbTrg.Cursor = System.Windows.Forms.Cursors.Hand
        Me.rbTrg.ForeColor = System.Drawing.Color.White
        Me.rbTrg.Name = "rbTrg"
        Me.rbTrg.UseVisualStyleBackColor = False
        '
        'rbSve
        '
        resources.ApplyResources(Me.rbSve, "rbSve")
        Me.rbSve.BackColor = System.Drawing.Color.Transparent
        Me.rbSve.Checked = True
        Me.rbSve.Cursor = System.Windows.Forms.Cursors.Hand
        Me.rbSve.ForeColor = System.Drawing.Color.White
        Me.rbSve.Name = "rbSve"
        Me.rbSve.TabStop = True
        Me.rbSve.UseVisualStyleBackColor = False
        '
        'frmPocetnoStanje
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightSlateGray
        Me.ControlBox = False
        Me.Controls.Add(Me.rbSve)
        Me.Controls.Add(Me.rbTrg)
        Me.Controls.Add(Me.rbUgo)
        Me.Controls.Add(Me.pb1)
        Me.Controls.Add(Me.nudGodina)
        Me.Controls.Add(Me.cboMT)
        Me.Controls.Add(Me.btnPripremi)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.btnOdustani)
        Me.Controls.Add(Me.Label2)
        Me.DoubleBuffered = True
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.Name = "frmPocetnoStanje"
        CType(Me.nudGodina, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents cboMT As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents nudGodina As System.Windows.Forms.NumericUpDown
    Friend WithEvents btnPripremi As System.Windows.Forms.Button
    Friend WithEvents btnOdustani As System.Windows.Forms.Button
    Friend WithEvents pb1 As System.Windows.Forms.ProgressBar
    Friend WithEvents rbUgo As System.Windows.Forms.RadioButton
    Friend WithEvents rbTrg As System.Windows.Forms.RadioButton
    Friend WithEvents rbSve As System.Windows.Forms.RadioButton
End Class
