<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTekstNaFakturi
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

    'A plain layout set in code (no resources).
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtTekst = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.nudKolicina = New System.Windows.Forms.NumericUpDown()
        Me.btnSpremi = New System.Windows.Forms.Button()
        Me.btnOdustani = New System.Windows.Forms.Button()
        CType(Me.nudKolicina, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Location = New System.Drawing.Point(12, 15)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(70, 18)
        Me.Label1.Text = "Tekst:"
        '
        'txtTekst
        '
        Me.txtTekst.Location = New System.Drawing.Point(90, 12)
        Me.txtTekst.Name = "txtTekst"
        Me.txtTekst.Size = New System.Drawing.Size(358, 20)
        Me.txtTekst.TabIndex = 0
        Me.txtTekst.MaxLength = 255
        '
        'Label2
        '
        Me.Label2.ForeColor = System.Drawing.Color.White
        Me.Label2.Location = New System.Drawing.Point(12, 47)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(70, 18)
        Me.Label2.Text = "Količina:"
        '
        'nudKolicina
        '
        Me.nudKolicina.Location = New System.Drawing.Point(90, 44)
        Me.nudKolicina.Name = "nudKolicina"
        Me.nudKolicina.Size = New System.Drawing.Size(90, 20)
        Me.nudKolicina.TabIndex = 1
        Me.nudKolicina.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudKolicina.Maximum = New Decimal(New Integer() {999999, 0, 0, 0})
        Me.nudKolicina.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'btnSpremi
        '
        Me.btnSpremi.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnSpremi.Location = New System.Drawing.Point(232, 94)
        Me.btnSpremi.Name = "btnSpremi"
        Me.btnSpremi.Size = New System.Drawing.Size(105, 34)
        Me.btnSpremi.TabIndex = 2
        Me.btnSpremi.Text = "Spremi"
        '
        'btnOdustani
        '
        Me.btnOdustani.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnOdustani.Location = New System.Drawing.Point(343, 94)
        Me.btnOdustani.Name = "btnOdustani"
        Me.btnOdustani.Size = New System.Drawing.Size(105, 34)
        Me.btnOdustani.TabIndex = 3
        Me.btnOdustani.Text = "Odustani"
        Me.btnOdustani.TabStop = False
        '
        'frmTekstNaFakturi
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightSlateGray
        Me.ClientSize = New System.Drawing.Size(460, 140)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txtTekst)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.nudKolicina)
        Me.Controls.Add(Me.btnSpremi)
        Me.Controls.Add(Me.btnOdustani)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.ControlBox = False
        Me.Name = "frmTekstNaFakturi"
        Me.Text = "Tekst na fakturi"
        CType(Me.nudKolicina, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtTekst As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents nudKolicina As System.Windows.Forms.NumericUpDown
    Friend WithEvents btnSpremi As System.Windows.Forms.Button
    Friend WithEvents btnOdustani As System.Windows.Forms.Button
End Class
