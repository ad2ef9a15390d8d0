<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSendEmail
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
        Me.txtPrima = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtNaslov = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtPoruka = New System.Windows.Forms.TextBox()
        Me.btnPosalji = New System.Windows.Forms.Button()
        Me.btnOdustani = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Location = New System.Drawing.Point(12, 15)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(70, 18)
        Me.Label1.Text = "Prima:"
        '
        'txtPrima
        '
        Me.txtPrima.Location = New System.Drawing.Point(90, 12)
        Me.txtPrima.Name = "txtPrima"
        Me.txtPrima.Size = New System.Drawing.Size(418, 20)
        Me.txtPrima.TabIndex = 0
        '
        'Label2
        '
        Me.Label2.ForeColor = System.Drawing.Color.White
        Me.Label2.Location = New System.Drawing.Point(12, 43)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(70, 18)
        Me.Label2.Text = "Naslov:"
        '
        'txtNaslov
        '
        Me.txtNaslov.Location = New System.Drawing.Point(90, 40)
        Me.txtNaslov.Name = "txtNaslov"
        Me.txtNaslov.Size = New System.Drawing.Size(418, 20)
        Me.txtNaslov.TabIndex = 1
        '
        'Label3
        '
        Me.Label3.ForeColor = System.Drawing.Color.White
        Me.Label3.Location = New System.Drawing.Point(12, 71)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(70, 18)
        Me.Label3.Text = "Poruka:"
        '
        'txtPoruka
        '
        Me.txtPoruka.Location = New System.Drawing.Point(90, 68)
        Me.txtPoruka.Name = "txtPoruka"
        Me.txtPoruka.Size = New System.Drawing.Size(418, 256)
        Me.txtPoruka.TabIndex = 2
        Me.txtPoruka.Multiline = True
        Me.txtPoruka.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        '
        'btnPosalji
        '
        Me.btnPosalji.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnPosalji.Location = New System.Drawing.Point(292, 334)
        Me.btnPosalji.Name = "btnPosalji"
        Me.btnPosalji.Size = New System.Drawing.Size(105, 34)
        Me.btnPosalji.TabIndex = 3
        Me.btnPosalji.Text = "Pošalji"
        '
        'btnOdustani
        '
        Me.btnOdustani.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnOdustani.Location = New System.Drawing.Point(403, 334)
        Me.btnOdustani.Name = "btnOdustani"
        Me.btnOdustani.Size = New System.Drawing.Size(105, 34)
        Me.btnOdustani.TabIndex = 4
        Me.btnOdustani.Text = "Odustani"
        '
        'frmSendEmail
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightSlateGray
        Me.ClientSize = New System.Drawing.Size(520, 380)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txtPrima)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtNaslov)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txtPoruka)
        Me.Controls.Add(Me.btnPosalji)
        Me.Controls.Add(Me.btnOdustani)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Name = "frmSendEmail"
        Me.Text = "E-mail"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtPrima As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtNaslov As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtPoruka As System.Windows.Forms.TextBox
    Friend WithEvents btnPosalji As System.Windows.Forms.Button
    Friend WithEvents btnOdustani As System.Windows.Forms.Button
End Class
