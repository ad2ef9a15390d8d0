<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_spajanje_artikala
    Inherits DevExpress.XtraEditors.XtraForm

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label
        Me.txt_idOK = New System.Windows.Forms.TextBox
        Me.txtNazivOK = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.txt_nazivNOK = New System.Windows.Forms.TextBox
        Me.txt_idNOK = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.btnNormativ = New System.Windows.Forms.Button
        Me.Button1 = New System.Windows.Forms.Button
        Me.lbl_MT = New System.Windows.Forms.Label
        Me.btnOdustani = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.ForeColor = System.Drawing.Color.Green
        Me.Label1.Location = New System.Drawing.Point(12, 14)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(110, 13)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Novi (ispravan) artikl:"
        '
        'txt_idOK
        '
        Me.txt_idOK.Location = New System.Drawing.Point(155, 10)
        Me.txt_idOK.Name = "txt_idOK"
        Me.txt_idOK.Size = New System.Drawing.Size(67, 21)
        Me.txt_idOK.TabIndex = 0
        '
        'txtNazivOK
        '
        Me.txtNazivOK.Location = New System.Drawing.Point(274, 11)
        Me.txtNazivOK.Name = "txtNazivOK"
        Me.txtNazivOK.Size = New System.Drawing.Size(369, 21)
        Me.txtNazivOK.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.ForeColor = System.Drawing.Color.Green
        Me.Label2.Location = New System.Drawing.Point(231, 14)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(37, 13)
        Me.Label2.TabIndex = 5
        Me.Label2.Text = "Naziv:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label3.Location = New System.Drawing.Point(88, 60)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(37, 13)
        Me.Label3.TabIndex = 9
        Me.Label3.Text = "Naziv:"
        '
        'txt_nazivNOK
        '
        Me.txt_nazivNOK.Enabled = False
        Me.txt_nazivNOK.Location = New System.Drawing.Point(131, 57)
        Me.txt_nazivNOK.Name = "txt_nazivNOK"
        Me.txt_nazivNOK.Size = New System.Drawing.Size(512, 21)
        Me.txt_nazivNOK.TabIndex = 3
        '
        'txt_idNOK
        '
        Me.txt_idNOK.Location = New System.Drawing.Point(14, 57)
        Me.txt_idNOK.Name = "txt_idNOK"
        Me.txt_idNOK.Size = New System.Drawing.Size(67, 21)
        Me.txt_idNOK.TabIndex = 2
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label4.Location = New System.Drawing.Point(12, 41)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(127, 13)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "Artikli koji prestaju važiti:"
        '
        'btnNormativ
        '
        Me.btnNormativ.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnNormativ.Location = New System.Drawing.Point(14, 84)
        Me.btnNormativ.Name = "btnNormativ"
        Me.btnNormativ.Size = New System.Drawing.Size(148, 21)
        Me.btnNormativ.TabIndex = 11
        Me.btnNormativ.Text = "Normativ primjeni na MT:"
        Me.btnNormativ.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.Image = My.Resources.Resources.ok_32
        Me.Button1.Location = New System.Drawing.Point(523, 126)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(120, 104)
        Me.Button1.TabIndex = 16
        Me.Button1.UseVisualStyleBackColor = True
        '
        'lbl_MT
        '
        Me.lbl_MT.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lbl_MT.Location = New System.Drawing.Point(168, 88)
        Me.lbl_MT.Name = "lbl_MT"
        Me.lbl_MT.Size = New System.Drawing.Size(678, 13)
        Me.lbl_MT.TabIndex = 17
        Me.lbl_MT.Text = "-"
        '
        'btnOdustani
        '
        Me.btnOdustani.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnOdustani.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnOdustani.ForeColor = System.Drawing.Color.MidnightBlue
        Me.btnOdustani.Image = My.Resources.Resources.cancel_32
        Me.btnOdustani.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btnOdustani.Location = New System.Drawing.Point(12, 126)
        Me.btnOdustani.Name = "btnOdustani"
        Me.btnOdustani.Size = New System.Drawing.Size(136, 104)
        Me.btnOdustani.TabIndex = 18
        Me.btnOdustani.TabStop = False
        Me.btnOdustani.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnOdustani.UseVisualStyleBackColor = True
        '
        'frm_spajanje_artikala
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(661, 245)
        Me.ControlBox = False
        Me.Controls.Add(Me.btnOdustani)
        Me.Controls.Add(Me.lbl_MT)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.btnNormativ)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txt_nazivNOK)
        Me.Controls.Add(Me.txt_idNOK)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtNazivOK)
        Me.Controls.Add(Me.txt_idOK)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Name = "frm_spajanje_artikala"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Reorganizacija artikala u sustavu"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txt_idOK As System.Windows.Forms.TextBox
    Friend WithEvents txtNazivOK As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txt_nazivNOK As System.Windows.Forms.TextBox
    Friend WithEvents txt_idNOK As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents btnNormativ As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents lbl_MT As System.Windows.Forms.Label
    Friend WithEvents btnOdustani As System.Windows.Forms.Button
End Class
