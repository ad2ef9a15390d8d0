<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmUcitajStol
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
        Me.picPrazan = New System.Windows.Forms.PictureBox()
        Me.btnPrazan = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.picPun = New System.Windows.Forms.PictureBox()
        Me.btnPun = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.picLock = New System.Windows.Forms.PictureBox()
        Me.btnLock = New System.Windows.Forms.Button()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.picPonuda = New System.Windows.Forms.PictureBox()
        Me.btnPonuda = New System.Windows.Forms.Button()
        Me.btnSpremi = New System.Windows.Forms.Button()
        Me.btnOdustani = New System.Windows.Forms.Button()
        CType(Me.picPrazan, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picPun, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picLock, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picPonuda, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Location = New System.Drawing.Point(12, 10)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(120, 18)
        Me.Label1.Text = "Slobodan stol"
        '
        'picPrazan
        '
        Me.picPrazan.Location = New System.Drawing.Point(12, 30)
        Me.picPrazan.Name = "picPrazan"
        Me.picPrazan.Size = New System.Drawing.Size(120, 120)
        Me.picPrazan.TabIndex = 0
        Me.picPrazan.BackColor = System.Drawing.Color.White
        Me.picPrazan.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picPrazan.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        '
        'btnPrazan
        '
        Me.btnPrazan.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnPrazan.Location = New System.Drawing.Point(12, 156)
        Me.btnPrazan.Name = "btnPrazan"
        Me.btnPrazan.Size = New System.Drawing.Size(120, 30)
        Me.btnPrazan.TabIndex = 1
        Me.btnPrazan.Text = "Odaberi sliku..."
        '
        'Label2
        '
        Me.Label2.ForeColor = System.Drawing.Color.White
        Me.Label2.Location = New System.Drawing.Point(144, 10)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(120, 18)
        Me.Label2.Text = "Zauzet stol"
        '
        'picPun
        '
        Me.picPun.Location = New System.Drawing.Point(144, 30)
        Me.picPun.Name = "picPun"
        Me.picPun.Size = New System.Drawing.Size(120, 120)
        Me.picPun.TabIndex = 2
        Me.picPun.BackColor = System.Drawing.Color.White
        Me.picPun.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picPun.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        '
        'btnPun
        '
        Me.btnPun.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnPun.Location = New System.Drawing.Point(144, 156)
        Me.btnPun.Name = "btnPun"
        Me.btnPun.Size = New System.Drawing.Size(120, 30)
        Me.btnPun.TabIndex = 3
        Me.btnPun.Text = "Odaberi sliku..."
        '
        'Label3
        '
        Me.Label3.ForeColor = System.Drawing.Color.White
        Me.Label3.Location = New System.Drawing.Point(276, 10)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(120, 18)
        Me.Label3.Text = "Zaključan stol"
        '
        'picLock
        '
        Me.picLock.Location = New System.Drawing.Point(276, 30)
        Me.picLock.Name = "picLock"
        Me.picLock.Size = New System.Drawing.Size(120, 120)
        Me.picLock.TabIndex = 4
        Me.picLock.BackColor = System.Drawing.Color.White
        Me.picLock.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picLock.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        '
        'btnLock
        '
        Me.btnLock.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnLock.Location = New System.Drawing.Point(276, 156)
        Me.btnLock.Name = "btnLock"
        Me.btnLock.Size = New System.Drawing.Size(120, 30)
        Me.btnLock.TabIndex = 5
        Me.btnLock.Text = "Odaberi sliku..."
        '
        'Label4
        '
        Me.Label4.ForeColor = System.Drawing.Color.White
        Me.Label4.Location = New System.Drawing.Point(408, 10)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(120, 18)
        Me.Label4.Text = "Ponuda"
        '
        'picPonuda
        '
        Me.picPonuda.Location = New System.Drawing.Point(408, 30)
        Me.picPonuda.Name = "picPonuda"
        Me.picPonuda.Size = New System.Drawing.Size(120, 120)
        Me.picPonuda.TabIndex = 6
        Me.picPonuda.BackColor = System.Drawing.Color.White
        Me.picPonuda.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picPonuda.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        '
        'btnPonuda
        '
        Me.btnPonuda.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnPonuda.Location = New System.Drawing.Point(408, 156)
        Me.btnPonuda.Name = "btnPonuda"
        Me.btnPonuda.Size = New System.Drawing.Size(120, 30)
        Me.btnPonuda.TabIndex = 7
        Me.btnPonuda.Text = "Odaberi sliku..."
        '
        'btnSpremi
        '
        Me.btnSpremi.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnSpremi.Location = New System.Drawing.Point(312, 214)
        Me.btnSpremi.Name = "btnSpremi"
        Me.btnSpremi.Size = New System.Drawing.Size(105, 34)
        Me.btnSpremi.TabIndex = 8
        Me.btnSpremi.Text = "Spremi"
        '
        'btnOdustani
        '
        Me.btnOdustani.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnOdustani.Location = New System.Drawing.Point(423, 214)
        Me.btnOdustani.Name = "btnOdustani"
        Me.btnOdustani.Size = New System.Drawing.Size(105, 34)
        Me.btnOdustani.TabIndex = 9
        Me.btnOdustani.Text = "Odustani"
        '
        'frmUcitajStol
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightSlateGray
        Me.ClientSize = New System.Drawing.Size(540, 260)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.picPrazan)
        Me.Controls.Add(Me.btnPrazan)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.picPun)
        Me.Controls.Add(Me.btnPun)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.picLock)
        Me.Controls.Add(Me.btnLock)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.picPonuda)
        Me.Controls.Add(Me.btnPonuda)
        Me.Controls.Add(Me.btnSpremi)
        Me.Controls.Add(Me.btnOdustani)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Name = "frmUcitajStol"
        Me.Text = "Učitaj stol"
        CType(Me.picPrazan, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picPun, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picLock, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picPonuda, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents picPrazan As System.Windows.Forms.PictureBox
    Friend WithEvents btnPrazan As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents picPun As System.Windows.Forms.PictureBox
    Friend WithEvents btnPun As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents picLock As System.Windows.Forms.PictureBox
    Friend WithEvents btnLock As System.Windows.Forms.Button
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents picPonuda As System.Windows.Forms.PictureBox
    Friend WithEvents btnPonuda As System.Windows.Forms.Button
    Friend WithEvents btnSpremi As System.Windows.Forms.Button
    Friend WithEvents btnOdustani As System.Windows.Forms.Button
End Class
