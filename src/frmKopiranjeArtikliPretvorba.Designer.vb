<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmKopiranjeArtikliPretvorba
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
        Me.cboMTSa = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cboMTNa = New System.Windows.Forms.ComboBox()
        Me.btnKopiraj = New System.Windows.Forms.Button()
        Me.btnOdustani = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Location = New System.Drawing.Point(12, 15)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(110, 18)
        Me.Label1.Text = "Sa mjesta troška:"
        '
        'cboMTSa
        '
        Me.cboMTSa.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboMTSa.Location = New System.Drawing.Point(130, 12)
        Me.cboMTSa.Name = "cboMTSa"
        Me.cboMTSa.Size = New System.Drawing.Size(258, 21)
        Me.cboMTSa.TabIndex = 0
        '
        'Label2
        '
        Me.Label2.ForeColor = System.Drawing.Color.White
        Me.Label2.Location = New System.Drawing.Point(12, 48)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(110, 18)
        Me.Label2.Text = "Na mjesto troška:"
        '
        'cboMTNa
        '
        Me.cboMTNa.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboMTNa.Location = New System.Drawing.Point(130, 45)
        Me.cboMTNa.Name = "cboMTNa"
        Me.cboMTNa.Size = New System.Drawing.Size(258, 21)
        Me.cboMTNa.TabIndex = 1
        '
        'btnKopiraj
        '
        Me.btnKopiraj.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnKopiraj.Location = New System.Drawing.Point(172, 100)
        Me.btnKopiraj.Name = "btnKopiraj"
        Me.btnKopiraj.Size = New System.Drawing.Size(105, 34)
        Me.btnKopiraj.TabIndex = 2
        Me.btnKopiraj.Text = "Kopiraj"
        '
        'btnOdustani
        '
        Me.btnOdustani.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnOdustani.Location = New System.Drawing.Point(283, 100)
        Me.btnOdustani.Name = "btnOdustani"
        Me.btnOdustani.Size = New System.Drawing.Size(105, 34)
        Me.btnOdustani.TabIndex = 3
        Me.btnOdustani.Text = "Odustani"
        '
        'frmKopiranjeArtikliPretvorba
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightSlateGray
        Me.ClientSize = New System.Drawing.Size(400, 150)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.cboMTSa)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.cboMTNa)
        Me.Controls.Add(Me.btnKopiraj)
        Me.Controls.Add(Me.btnOdustani)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Name = "frmKopiranjeArtikliPretvorba"
        Me.Text = "Kopiranje pretvorbe artikala"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cboMTSa As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cboMTNa As System.Windows.Forms.ComboBox
    Friend WithEvents btnKopiraj As System.Windows.Forms.Button
    Friend WithEvents btnOdustani As System.Windows.Forms.Button
End Class
