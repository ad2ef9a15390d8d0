<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmKopirajKalkulacije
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmKopirajKalkulacije))
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.btnOdustani = New System.Windows.Forms.Button
        Me.btnKopiraj = New System.Windows.Forms.Button
        Me.cboSMT = New System.Windows.Forms.ComboBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.cboNaMT = New System.Windows.Forms.ComboBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.prog1 = New System.Windows.Forms.ProgressBar
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox2.Controls.Add(Me.btnOdustani)
        Me.GroupBox2.Controls.Add(Me.btnKopiraj)
        resources.ApplyResources(Me.GroupBox2, "GroupBox2")
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.TabStop = False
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
        'btnKopiraj
        '
        Me.btnKopiraj.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnKopiraj.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnKopiraj.ForeColor = System.Drawing.Color.MidnightBlue
        Me.btnKopiraj.Image = My.Resources.Resources.copy_32x32
        resources.ApplyResources(Me.btnKopiraj, "btnKopiraj")
        Me.btnKopiraj.Name = "btnKopiraj"
        Me.btnKopiraj.TabStop = False
        Me.btnKopiraj.UseVisualStyleBackColor = True
        '
        'cboSMT
        '
        Me.cboSMT.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cboSMT.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboSMT.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cboSMT.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cboSMT, "cboSMT")
        Me.cboSMT.FormattingEnabled = True
        Me.cboSMT.Name = "cboSMT"
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Name = "Label1"
        '
        'cboNaMT
        '
        Me.cboNaMT.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cboNaMT.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboNaMT.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cboNaMT.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cboNaMT, "cboNaMT")
        Me.cboNaMT.FormattingEnabled = True
        Me.cboNaMT.Name = "cboNaMT"
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.ForeColor = System.Drawing.Color.White
        Me.Label2.Name = "Label2"
        '
        'prog1
        '
        resources.ApplyResources(Me.prog1, "prog1")
        Me.prog1.Name = "prog1"
        '
        'frmKopirajKalkulacije
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightSlateGray
        Me.ControlBox = False
        Me.Controls.Add(Me.prog1)
        Me.Controls.Add(Me.cboNaMT)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.cboSMT)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.GroupBox2)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Name = "frmKopirajKalkulacije"
        Me.GroupBox2.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents btnOdustani As System.Windows.Forms.Button
    Friend WithEvents btnKopiraj As System.Windows.Forms.Button
    Friend WithEvents cboSMT As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cboNaMT As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents prog1 As System.Windows.Forms.ProgressBar
End Class
