' Designer half of a form that lays out, inside one group box, a year spinner limited to
' 2000–9999, two date pickers, a numeric ID spinner, a drop-down-only combo box, a progress bar, a
' status label and two buttons. InitializeComponent builds every control, takes position and text
' from the form's resource file by name, then resumes layout. Clicking btnKnjigaPopisa calls
' RegenerirajKnjiguPopisa.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmRegeneriranjeKP
    Inherits DevExpress.XtraEditors.XtraForm

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' Components are disposed only on an explicit Dispose call, not from the finalizer,
            ' and only if the designer created the container.
            If disposing AndAlso components IsNot Nothing Then
                ' Disposing the container releases every component the designer registered in it.
                components.Dispose()
            End If
        Finally
            ' Finally makes the base dispose run even if disposing the components throws, so the
            ' form's own handles are always released.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ' NOTE: The following procedure is required by the Windows Form Designer
    ' It can be modified using the Windows Form Designer.  
    ' Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmRegeneriranjeKP))
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.nudIDArtikla = New System.Windows.Forms.NumericUpDown()
        Me.lblPeriodDo = New System.Windows.Forms.Label()
        Me.dtpDo = New System.Windows.Forms.DateTimePicker()
        Me.dtpOd = New System.Windows.Forms.DateTimePicker()
        Me.lblPeriodOd = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.nudGodina = New System.Windows.Forms.NumericUpDown()
        Me.btnOdustani = New System.Windows.Forms.Button()
        Me.cboMT = New System.Windows.Forms.ComboBox()
        Me.lblStatus = New System.Windows.Forms.Label()
        Me.pbKnjigaPopisa = New System.Windows.Forms.ProgressBar()
        Me.btnKnjigaPopisa = New System.Windows.Forms.Button()
        Me.GroupBox4.SuspendLayout()
        CType(Me.nudIDArtikla, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudGodina, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox4
        '
        Me.GroupBox4.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox4.Controls.Add(Me.nudIDArtikla)
        Me.GroupBox4.Controls.Add(Me.lblPeriodDo)
        Me.GroupBox4.Controls.Add(Me.dtpDo)
        Me.GroupBox4.Controls.Add(Me.dtpOd)
        Me.GroupBox4.Controls.Add(Me.lblPeriodOd)
        Me.GroupBox4.Controls.Add(Me.Label2)
        Me.GroupBox4.Controls.Add(Me.Label1)
        Me.GroupBox4.Controls.Add(Me.nudGodina)
        Me.GroupBox4.Controls.Add(Me.btnOdustani)
        Me.GroupBox4.Controls.Add(Me.cboMT)
        Me.GroupBox4.Controls.Add(Me.lblStatus)
        Me.GroupBox4.Controls.Add(Me.pbKnjigaPopisa)
        Me.GroupBox4.Controls.Add(Me.btnKnjigaPopisa)
        resources.ApplyResources(Me.GroupBox4, "GroupBox4")
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.TabStop = False
        '
        'nudIDArtikla
        '
        Me.nudIDArtikla.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.nudIDArtikla, "nudIDArtikla")
        Me.nudIDArtikla.Maximum = New Decimal(New Integer() {1410065407, 2, 0, 0})
        Me.nudIDArtikla.Name = "nudIDArtikla"
        '
        'lblPeriodDo
        '
        resources.ApplyResources(Me.lblPeriodDo, "lblPeriodDo")
        Me.lblPeriodDo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblPeriodDo.Name = "lblPeriodDo"
        '
        'dtpDo
        '
        Me.dtpDo.Cursor = System.Windows.Forms.Cursors.Hand
        Me.dtpDo.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        resources.ApplyResources(Me.dtpDo, "dtpDo")
        Me.dtpDo.Name = "dtpDo"
        Me.dtpDo.Value = New Date(2008, 12, 19, 0, 0, 0, 0)
        '
        'dtpOd
        '
        Me.dtpOd.Cursor = System.Windows.Forms.Cursors.Hand
        Me.dtpOd.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        resources.ApplyResources(Me.dtpOd, "dtpOd")
        Me.dtpOd.Name = "dtpOd"
        Me.dtpOd.Value = New Date(2008, 12, 19, 0, 0, 0, 0)
        '
        'lblPeriodOd
        '
        resources.ApplyResources(Me.lblPeriodOd, "lblPeriodOd")
        Me.lblPeriodOd.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblPeriodOd.Name = "lblPeriodOd"
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Name = "Label2"
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Name = "Label1"
        '
        'nudGodina
        '
        Me.nudGodina.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.nudGodina, "nudGodina")
        Me.nudGodina.Maximum = New Decimal(New Integer() {9999, 0, 0, 0})
        Me.nudGodina.Minimum = New Decimal(New Integer() {2000, 0, 0, 0})
        Me.nudGodina.Name = "nudGodina"
        Me.nudGodina.Value = New Decimal(New Integer() {2000, 0, 0, 0})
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
        'cboMT
        '
        Me.cboMT.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.cboMT.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.cboMT.BackColor = System.Drawing.SystemColors.Window
        Me.cboMT.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cboMT.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cboMT, "cboMT")
        Me.cboMT.FormattingEnabled = True
        Me.cboMT.Name = "cboMT"
        '
        'lblStatus
        '
        resources.ApplyResources(Me.lblStatus, "lblStatus")
        Me.lblStatus.ForeColor = System.Drawing.Color.White
        Me.lblStatus.Name = "lblStatus"
        '
        'pbKnjigaPopisa
        '
        resources.ApplyResources(Me.pbKnjigaPopisa, "pbKnjigaPopisa")
        Me.pbKnjigaPopisa.Name = "pbKnjigaPopisa"
        '
        'btnKnjigaPopisa
        '
        Me.btnKnjigaPopisa.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnKnjigaPopisa.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnKnjigaPopisa.ForeColor = System.Drawing.Color.MidnightBlue
        resources.ApplyResources(Me.btnKnjigaPopisa, "btnKnjigaPopisa")
        Me.btnKnjigaPopisa.Name = "btnKnjigaPopisa"
        Me.btnKnjigaPopisa.UseVisualStyleBackColor = True
        '
        'frmRegeneriranjeKP
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ControlBox = False
        Me.Controls.Add(Me.GroupBox4)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.Name = "frmRegeneriranjeKP"
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        CType(Me.nudIDArtikla, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudGodina, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    ''' <summary>
    ''' These fields stay Nothing until InitializeComponent assigns them, so no control can be used
    ''' before the constructor runs it.
    ''' </summary>
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents pbKnjigaPopisa As System.Windows.Forms.ProgressBar
    Friend WithEvents btnKnjigaPopisa As System.Windows.Forms.Button
    Friend WithEvents lblStatus As System.Windows.Forms.Label
    Friend WithEvents btnOdustani As System.Windows.Forms.Button
    Friend WithEvents cboMT As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    ''' <summary>
    ''' The value starts at the minimum, 2000, so an untouched spinner reads as 2000.
    ''' </summary>
    Friend WithEvents nudGodina As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblPeriodDo As System.Windows.Forms.Label
    Friend WithEvents dtpDo As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpOd As System.Windows.Forms.DateTimePicker
    Friend WithEvents lblPeriodOd As System.Windows.Forms.Label
    Friend WithEvents nudIDArtikla As System.Windows.Forms.NumericUpDown

    ''' <summary>
    ''' The Handles clause binds only because btnKnjigaPopisa is declared WithEvents; assigning a
    ''' new button to that field rewires the handler.
    ''' </summary>
    Private Sub btnKnjigaPopisa_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnKnjigaPopisa.Click
        ' Sender and event arguments are ignored, and all of the work is left to
        ' RegenerirajKnjiguPopisa.
        RegenerirajKnjiguPopisa()
    End Sub

End Class
