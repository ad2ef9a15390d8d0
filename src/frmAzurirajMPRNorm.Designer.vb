<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAzurirajMPRNorm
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

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label
        Me.cboMT = New System.Windows.Forms.ComboBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.cboKasa = New System.Windows.Forms.ComboBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.dtpDatumOd = New System.Windows.Forms.DateTimePicker
        Me.dtpDatumDo = New System.Windows.Forms.DateTimePicker
        Me.lblInfo = New System.Windows.Forms.Label
        Me.btnAzuriraj = New System.Windows.Forms.Button
        Me.btnOdustani = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(12, 18)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(90, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.AutoSize = True
        Me.Label1.Text = "Mjesto troška:"
        '
        'cboMT
        '
        Me.cboMT.Location = New System.Drawing.Point(130, 15)
        Me.cboMT.Name = "cboMT"
        Me.cboMT.Size = New System.Drawing.Size(370, 21)
        Me.cboMT.TabIndex = 1
        Me.cboMT.FormattingEnabled = True
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(12, 48)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(90, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.AutoSize = True
        Me.Label2.Text = "Naplatno mjesto:"
        '
        'cboKasa
        '
        Me.cboKasa.Location = New System.Drawing.Point(130, 45)
        Me.cboKasa.Name = "cboKasa"
        Me.cboKasa.Size = New System.Drawing.Size(370, 21)
        Me.cboKasa.TabIndex = 3
        Me.cboKasa.FormattingEnabled = True
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(12, 78)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(90, 13)
        Me.Label3.TabIndex = 4
        Me.Label3.AutoSize = True
        Me.Label3.Text = "Period:"
        '
        'dtpDatumOd
        '
        Me.dtpDatumOd.Location = New System.Drawing.Point(130, 75)
        Me.dtpDatumOd.Name = "dtpDatumOd"
        Me.dtpDatumOd.Size = New System.Drawing.Size(120, 20)
        Me.dtpDatumOd.TabIndex = 5
        Me.dtpDatumOd.Format = System.Windows.Forms.DateTimePickerFormat.Short
        '
        'dtpDatumDo
        '
        Me.dtpDatumDo.Location = New System.Drawing.Point(260, 75)
        Me.dtpDatumDo.Name = "dtpDatumDo"
        Me.dtpDatumDo.Size = New System.Drawing.Size(120, 20)
        Me.dtpDatumDo.TabIndex = 6
        Me.dtpDatumDo.Format = System.Windows.Forms.DateTimePickerFormat.Short
        '
        'lblInfo
        '
        Me.lblInfo.Location = New System.Drawing.Point(12, 110)
        Me.lblInfo.Name = "lblInfo"
        Me.lblInfo.Size = New System.Drawing.Size(400, 13)
        Me.lblInfo.TabIndex = 7
        Me.lblInfo.AutoSize = True
        '
        'btnAzuriraj
        '
        Me.btnAzuriraj.Location = New System.Drawing.Point(12, 140)
        Me.btnAzuriraj.Name = "btnAzuriraj"
        Me.btnAzuriraj.Size = New System.Drawing.Size(160, 40)
        Me.btnAzuriraj.TabIndex = 8
        Me.btnAzuriraj.Text = "Ažuriraj MPRNorm"
        '
        'btnOdustani
        '
        Me.btnOdustani.Location = New System.Drawing.Point(400, 140)
        Me.btnOdustani.Name = "btnOdustani"
        Me.btnOdustani.Size = New System.Drawing.Size(100, 40)
        Me.btnOdustani.TabIndex = 9
        Me.btnOdustani.Text = "Izlaz"
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.cboMT)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.cboKasa)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.dtpDatumOd)
        Me.Controls.Add(Me.dtpDatumDo)
        Me.Controls.Add(Me.lblInfo)
        Me.Controls.Add(Me.btnAzuriraj)
        Me.Controls.Add(Me.btnOdustani)
        '
        'frmAzurirajMPRNorm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(520, 220)
        Me.KeyPreview = True
        Me.Name = "frmAzurirajMPRNorm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "AŽURIRANJE MPRNorm"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cboMT As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cboKasa As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents dtpDatumOd As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpDatumDo As System.Windows.Forms.DateTimePicker
    Friend WithEvents lblInfo As System.Windows.Forms.Label
    Friend WithEvents btnAzuriraj As System.Windows.Forms.Button
    Friend WithEvents btnOdustani As System.Windows.Forms.Button
End Class
