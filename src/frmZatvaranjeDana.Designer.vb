<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmZatvaranjeDana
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
        Me.cboMT = New System.Windows.Forms.ComboBox()
        Me.lblStanje = New System.Windows.Forms.Label()
        Me.btnZatvori = New System.Windows.Forms.Button()
        Me.btnOdustani = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Location = New System.Drawing.Point(12, 15)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(110, 18)
        Me.Label1.Text = "Mjesto troška:"
        '
        'cboMT
        '
        Me.cboMT.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboMT.Location = New System.Drawing.Point(130, 12)
        Me.cboMT.Name = "cboMT"
        Me.cboMT.Size = New System.Drawing.Size(258, 21)
        Me.cboMT.TabIndex = 0
        '
        'lblStanje
        '
        Me.lblStanje.ForeColor = System.Drawing.Color.White
        Me.lblStanje.Location = New System.Drawing.Point(12, 50)
        Me.lblStanje.Name = "lblStanje"
        Me.lblStanje.Size = New System.Drawing.Size(376, 18)
        Me.lblStanje.Text = ""
        Me.lblStanje.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold)
        '
        'btnZatvori
        '
        Me.btnZatvori.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnZatvori.Location = New System.Drawing.Point(172, 92)
        Me.btnZatvori.Name = "btnZatvori"
        Me.btnZatvori.Size = New System.Drawing.Size(105, 34)
        Me.btnZatvori.TabIndex = 1
        Me.btnZatvori.Text = "Zatvori dan"
        '
        'btnOdustani
        '
        Me.btnOdustani.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnOdustani.Location = New System.Drawing.Point(283, 92)
        Me.btnOdustani.Name = "btnOdustani"
        Me.btnOdustani.Size = New System.Drawing.Size(105, 34)
        Me.btnOdustani.TabIndex = 2
        Me.btnOdustani.Text = "Odustani"
        '
        'frmZatvaranjeDana
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightSlateGray
        Me.ClientSize = New System.Drawing.Size(400, 140)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.cboMT)
        Me.Controls.Add(Me.lblStanje)
        Me.Controls.Add(Me.btnZatvori)
        Me.Controls.Add(Me.btnOdustani)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.Name = "frmZatvaranjeDana"
        Me.Text = "Zatvaranje dana"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cboMT As System.Windows.Forms.ComboBox
    Friend WithEvents lblStanje As System.Windows.Forms.Label
    Friend WithEvents btnZatvori As System.Windows.Forms.Button
    Friend WithEvents btnOdustani As System.Windows.Forms.Button
End Class
