<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmLogin
    Inherits DevExpress.XtraEditors.XtraForm

    Private components As System.ComponentModel.IContainer
    Friend WithEvents lblKonekcija As System.Windows.Forms.Label
    Friend WithEvents cboKonekcija As System.Windows.Forms.ComboBox
    Friend WithEvents lblKorisnik As System.Windows.Forms.Label
    Friend WithEvents txtKorisnik As System.Windows.Forms.TextBox
    Friend WithEvents lblLozinka As System.Windows.Forms.Label
    Friend WithEvents txtLozinka As System.Windows.Forms.TextBox
    Friend WithEvents btnPrijava As System.Windows.Forms.Button
    Friend WithEvents btnOdustani As System.Windows.Forms.Button

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lblKonekcija = New System.Windows.Forms.Label()
        Me.cboKonekcija = New System.Windows.Forms.ComboBox()
        Me.lblKorisnik = New System.Windows.Forms.Label()
        Me.txtKorisnik = New System.Windows.Forms.TextBox()
        Me.lblLozinka = New System.Windows.Forms.Label()
        Me.txtLozinka = New System.Windows.Forms.TextBox()
        Me.btnPrijava = New System.Windows.Forms.Button()
        Me.btnOdustani = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lblKonekcija
        '
        Me.lblKonekcija.Location = New System.Drawing.Point(12, 18)
        Me.lblKonekcija.Name = "lblKonekcija"
        Me.lblKonekcija.Size = New System.Drawing.Size(110, 20)
        Me.lblKonekcija.Text = "Konekcija"
        '
        'cboKonekcija
        '
        Me.cboKonekcija.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboKonekcija.Location = New System.Drawing.Point(128, 15)
        Me.cboKonekcija.Name = "cboKonekcija"
        Me.cboKonekcija.Size = New System.Drawing.Size(220, 21)
        Me.cboKonekcija.TabIndex = 0
        '
        'lblKorisnik
        '
        Me.lblKorisnik.Location = New System.Drawing.Point(12, 52)
        Me.lblKorisnik.Name = "lblKorisnik"
        Me.lblKorisnik.Size = New System.Drawing.Size(110, 20)
        Me.lblKorisnik.Text = "Korisničko ime"
        '
        'txtKorisnik
        '
        Me.txtKorisnik.Location = New System.Drawing.Point(128, 49)
        Me.txtKorisnik.Name = "txtKorisnik"
        Me.txtKorisnik.Size = New System.Drawing.Size(220, 20)
        Me.txtKorisnik.TabIndex = 1
        '
        'lblLozinka
        '
        Me.lblLozinka.Location = New System.Drawing.Point(12, 84)
        Me.lblLozinka.Name = "lblLozinka"
        Me.lblLozinka.Size = New System.Drawing.Size(110, 20)
        Me.lblLozinka.Text = "Zaporka"
        '
        'txtLozinka
        '
        Me.txtLozinka.Location = New System.Drawing.Point(128, 81)
        Me.txtLozinka.Name = "txtLozinka"
        Me.txtLozinka.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtLozinka.Size = New System.Drawing.Size(220, 20)
        Me.txtLozinka.TabIndex = 2
        '
        'btnPrijava
        '
        Me.btnPrijava.Location = New System.Drawing.Point(128, 118)
        Me.btnPrijava.Name = "btnPrijava"
        Me.btnPrijava.Size = New System.Drawing.Size(105, 32)
        Me.btnPrijava.TabIndex = 3
        Me.btnPrijava.Text = "Prijava"
        '
        'btnOdustani
        '
        Me.btnOdustani.Location = New System.Drawing.Point(243, 118)
        Me.btnOdustani.Name = "btnOdustani"
        Me.btnOdustani.Size = New System.Drawing.Size(105, 32)
        Me.btnOdustani.TabIndex = 4
        Me.btnOdustani.Text = "Odustani"
        '
        'frmLogin
        '
        Me.AcceptButton = Me.btnPrijava
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(364, 166)
        Me.Controls.Add(Me.lblKonekcija)
        Me.Controls.Add(Me.cboKonekcija)
        Me.Controls.Add(Me.lblKorisnik)
        Me.Controls.Add(Me.txtKorisnik)
        Me.Controls.Add(Me.lblLozinka)
        Me.Controls.Add(Me.txtLozinka)
        Me.Controls.Add(Me.btnPrijava)
        Me.Controls.Add(Me.btnOdustani)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmLogin"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "SmartOffice - prijava"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
