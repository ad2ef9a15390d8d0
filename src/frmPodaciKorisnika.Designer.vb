<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPodaciKorisnika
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
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lblNazivKorisnika = New System.Windows.Forms.Label()
        Me.txtNazivKorisnika = New System.Windows.Forms.TextBox()
        Me.lblAdresa = New System.Windows.Forms.Label()
        Me.txtAdresa = New System.Windows.Forms.TextBox()
        Me.lblKucniBroj = New System.Windows.Forms.Label()
        Me.txtKucniBroj = New System.Windows.Forms.TextBox()
        Me.lblMjesto = New System.Windows.Forms.Label()
        Me.txtMjesto = New System.Windows.Forms.TextBox()
        Me.lblTel1 = New System.Windows.Forms.Label()
        Me.txtTel1 = New System.Windows.Forms.TextBox()
        Me.lblTel2 = New System.Windows.Forms.Label()
        Me.txtTel2 = New System.Windows.Forms.TextBox()
        Me.lblFax = New System.Windows.Forms.Label()
        Me.txtFax = New System.Windows.Forms.TextBox()
        Me.lblMB = New System.Windows.Forms.Label()
        Me.txtMB = New System.Windows.Forms.TextBox()
        Me.lblPB = New System.Windows.Forms.Label()
        Me.txtPB = New System.Windows.Forms.TextBox()
        Me.lblEmailAdresa = New System.Windows.Forms.Label()
        Me.txtEmailAdresa = New System.Windows.Forms.TextBox()
        Me.lblSMTPServerPORT = New System.Windows.Forms.Label()
        Me.nudSMTPServerPORT = New System.Windows.Forms.NumericUpDown()
        Me.lblZiro = New System.Windows.Forms.Label()
        Me.txtZiro = New System.Windows.Forms.TextBox()
        Me.lblIban = New System.Windows.Forms.Label()
        Me.txtIban = New System.Windows.Forms.TextBox()
        Me.lblSwift = New System.Windows.Forms.Label()
        Me.txtSwift = New System.Windows.Forms.TextBox()
        Me.lblIban2 = New System.Windows.Forms.Label()
        Me.txtIban2 = New System.Windows.Forms.TextBox()
        Me.lblSwift2 = New System.Windows.Forms.Label()
        Me.txtSwift2 = New System.Windows.Forms.TextBox()
        Me.lblIban3 = New System.Windows.Forms.Label()
        Me.txtIban3 = New System.Windows.Forms.TextBox()
        Me.lblSwift3 = New System.Windows.Forms.Label()
        Me.txtSwift3 = New System.Windows.Forms.TextBox()
        Me.lblEori = New System.Windows.Forms.Label()
        Me.txtEori = New System.Windows.Forms.TextBox()
        Me.lblNadleznaPU = New System.Windows.Forms.Label()
        Me.txtNadleznaPU = New System.Windows.Forms.TextBox()
        Me.btnSpremi = New System.Windows.Forms.Button()
        Me.btnOdustani = New System.Windows.Forms.Button()
        CType(Me.nudSMTPServerPORT, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblNazivKorisnika
        '
        Me.lblNazivKorisnika.Location = New System.Drawing.Point(12, 12)
        Me.lblNazivKorisnika.Size = New System.Drawing.Size(120, 20)
        Me.lblNazivKorisnika.Name = "lblNazivKorisnika"
        Me.lblNazivKorisnika.Text = "Naziv korisnika"
        Me.lblNazivKorisnika.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtNazivKorisnika
        '
        Me.txtNazivKorisnika.Location = New System.Drawing.Point(136, 12)
        Me.txtNazivKorisnika.Size = New System.Drawing.Size(246, 20)
        Me.txtNazivKorisnika.Name = "txtNazivKorisnika"
        Me.txtNazivKorisnika.MaxLength = 100
        '
        'lblAdresa
        '
        Me.lblAdresa.Location = New System.Drawing.Point(12, 40)
        Me.lblAdresa.Size = New System.Drawing.Size(120, 20)
        Me.lblAdresa.Name = "lblAdresa"
        Me.lblAdresa.Text = "Adresa"
        Me.lblAdresa.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtAdresa
        '
        Me.txtAdresa.Location = New System.Drawing.Point(136, 40)
        Me.txtAdresa.Size = New System.Drawing.Size(246, 20)
        Me.txtAdresa.Name = "txtAdresa"
        Me.txtAdresa.MaxLength = 100
        '
        'lblKucniBroj
        '
        Me.lblKucniBroj.Location = New System.Drawing.Point(12, 68)
        Me.lblKucniBroj.Size = New System.Drawing.Size(120, 20)
        Me.lblKucniBroj.Name = "lblKucniBroj"
        Me.lblKucniBroj.Text = "Kućni broj"
        Me.lblKucniBroj.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtKucniBroj
        '
        Me.txtKucniBroj.Location = New System.Drawing.Point(136, 68)
        Me.txtKucniBroj.Size = New System.Drawing.Size(246, 20)
        Me.txtKucniBroj.Name = "txtKucniBroj"
        Me.txtKucniBroj.MaxLength = 10
        '
        'lblMjesto
        '
        Me.lblMjesto.Location = New System.Drawing.Point(12, 96)
        Me.lblMjesto.Size = New System.Drawing.Size(120, 20)
        Me.lblMjesto.Name = "lblMjesto"
        Me.lblMjesto.Text = "Mjesto"
        Me.lblMjesto.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtMjesto
        '
        Me.txtMjesto.Location = New System.Drawing.Point(136, 96)
        Me.txtMjesto.Size = New System.Drawing.Size(246, 20)
        Me.txtMjesto.Name = "txtMjesto"
        Me.txtMjesto.MaxLength = 50
        '
        'lblTel1
        '
        Me.lblTel1.Location = New System.Drawing.Point(12, 124)
        Me.lblTel1.Size = New System.Drawing.Size(120, 20)
        Me.lblTel1.Name = "lblTel1"
        Me.lblTel1.Text = "Telefon 1"
        Me.lblTel1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtTel1
        '
        Me.txtTel1.Location = New System.Drawing.Point(136, 124)
        Me.txtTel1.Size = New System.Drawing.Size(246, 20)
        Me.txtTel1.Name = "txtTel1"
        Me.txtTel1.MaxLength = 50
        '
        'lblTel2
        '
        Me.lblTel2.Location = New System.Drawing.Point(12, 152)
        Me.lblTel2.Size = New System.Drawing.Size(120, 20)
        Me.lblTel2.Name = "lblTel2"
        Me.lblTel2.Text = "Telefon 2"
        Me.lblTel2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtTel2
        '
        Me.txtTel2.Location = New System.Drawing.Point(136, 152)
        Me.txtTel2.Size = New System.Drawing.Size(246, 20)
        Me.txtTel2.Name = "txtTel2"
        Me.txtTel2.MaxLength = 50
        '
        'lblFax
        '
        Me.lblFax.Location = New System.Drawing.Point(12, 180)
        Me.lblFax.Size = New System.Drawing.Size(120, 20)
        Me.lblFax.Name = "lblFax"
        Me.lblFax.Text = "Fax"
        Me.lblFax.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtFax
        '
        Me.txtFax.Location = New System.Drawing.Point(136, 180)
        Me.txtFax.Size = New System.Drawing.Size(246, 20)
        Me.txtFax.Name = "txtFax"
        Me.txtFax.MaxLength = 50
        '
        'lblMB
        '
        Me.lblMB.Location = New System.Drawing.Point(12, 208)
        Me.lblMB.Size = New System.Drawing.Size(120, 20)
        Me.lblMB.Name = "lblMB"
        Me.lblMB.Text = "Matični broj"
        Me.lblMB.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtMB
        '
        Me.txtMB.Location = New System.Drawing.Point(136, 208)
        Me.txtMB.Size = New System.Drawing.Size(246, 20)
        Me.txtMB.Name = "txtMB"
        Me.txtMB.MaxLength = 50
        '
        'lblPB
        '
        Me.lblPB.Location = New System.Drawing.Point(12, 236)
        Me.lblPB.Size = New System.Drawing.Size(120, 20)
        Me.lblPB.Name = "lblPB"
        Me.lblPB.Text = "OIB"
        Me.lblPB.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtPB
        '
        Me.txtPB.Location = New System.Drawing.Point(136, 236)
        Me.txtPB.Size = New System.Drawing.Size(246, 20)
        Me.txtPB.Name = "txtPB"
        Me.txtPB.MaxLength = 50
        '
        'lblEmailAdresa
        '
        Me.lblEmailAdresa.Location = New System.Drawing.Point(12, 264)
        Me.lblEmailAdresa.Size = New System.Drawing.Size(120, 20)
        Me.lblEmailAdresa.Name = "lblEmailAdresa"
        Me.lblEmailAdresa.Text = "E-mail adresa"
        Me.lblEmailAdresa.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtEmailAdresa
        '
        Me.txtEmailAdresa.Location = New System.Drawing.Point(136, 264)
        Me.txtEmailAdresa.Size = New System.Drawing.Size(246, 20)
        Me.txtEmailAdresa.Name = "txtEmailAdresa"
        Me.txtEmailAdresa.MaxLength = 50
        '
        'lblSMTPServerPORT
        '
        Me.lblSMTPServerPORT.Location = New System.Drawing.Point(402, 12)
        Me.lblSMTPServerPORT.Size = New System.Drawing.Size(120, 20)
        Me.lblSMTPServerPORT.Name = "lblSMTPServerPORT"
        Me.lblSMTPServerPORT.Text = "SMTP port"
        Me.lblSMTPServerPORT.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'nudSMTPServerPORT
        '
        Me.nudSMTPServerPORT.Location = New System.Drawing.Point(526, 12)
        Me.nudSMTPServerPORT.Size = New System.Drawing.Size(100, 20)
        Me.nudSMTPServerPORT.Name = "nudSMTPServerPORT"
        Me.nudSMTPServerPORT.Maximum = New Decimal(65535)
        Me.nudSMTPServerPORT.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblZiro
        '
        Me.lblZiro.Location = New System.Drawing.Point(402, 40)
        Me.lblZiro.Size = New System.Drawing.Size(120, 20)
        Me.lblZiro.Name = "lblZiro"
        Me.lblZiro.Text = "Žiro račun"
        Me.lblZiro.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtZiro
        '
        Me.txtZiro.Location = New System.Drawing.Point(526, 40)
        Me.txtZiro.Size = New System.Drawing.Size(246, 20)
        Me.txtZiro.Name = "txtZiro"
        Me.txtZiro.MaxLength = 50
        '
        'lblIban
        '
        Me.lblIban.Location = New System.Drawing.Point(402, 68)
        Me.lblIban.Size = New System.Drawing.Size(120, 20)
        Me.lblIban.Name = "lblIban"
        Me.lblIban.Text = "IBAN 1"
        Me.lblIban.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtIban
        '
        Me.txtIban.Location = New System.Drawing.Point(526, 68)
        Me.txtIban.Size = New System.Drawing.Size(246, 20)
        Me.txtIban.Name = "txtIban"
        Me.txtIban.MaxLength = 100
        '
        'lblSwift
        '
        Me.lblSwift.Location = New System.Drawing.Point(402, 96)
        Me.lblSwift.Size = New System.Drawing.Size(120, 20)
        Me.lblSwift.Name = "lblSwift"
        Me.lblSwift.Text = "SWIFT 1"
        Me.lblSwift.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtSwift
        '
        Me.txtSwift.Location = New System.Drawing.Point(526, 96)
        Me.txtSwift.Size = New System.Drawing.Size(246, 20)
        Me.txtSwift.Name = "txtSwift"
        Me.txtSwift.MaxLength = 100
        '
        'lblIban2
        '
        Me.lblIban2.Location = New System.Drawing.Point(402, 124)
        Me.lblIban2.Size = New System.Drawing.Size(120, 20)
        Me.lblIban2.Name = "lblIban2"
        Me.lblIban2.Text = "IBAN 2"
        Me.lblIban2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtIban2
        '
        Me.txtIban2.Location = New System.Drawing.Point(526, 124)
        Me.txtIban2.Size = New System.Drawing.Size(246, 20)
        Me.txtIban2.Name = "txtIban2"
        Me.txtIban2.MaxLength = 100
        '
        'lblSwift2
        '
        Me.lblSwift2.Location = New System.Drawing.Point(402, 152)
        Me.lblSwift2.Size = New System.Drawing.Size(120, 20)
        Me.lblSwift2.Name = "lblSwift2"
        Me.lblSwift2.Text = "SWIFT 2"
        Me.lblSwift2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtSwift2
        '
        Me.txtSwift2.Location = New System.Drawing.Point(526, 152)
        Me.txtSwift2.Size = New System.Drawing.Size(246, 20)
        Me.txtSwift2.Name = "txtSwift2"
        Me.txtSwift2.MaxLength = 100
        '
        'lblIban3
        '
        Me.lblIban3.Location = New System.Drawing.Point(402, 180)
        Me.lblIban3.Size = New System.Drawing.Size(120, 20)
        Me.lblIban3.Name = "lblIban3"
        Me.lblIban3.Text = "IBAN 3"
        Me.lblIban3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtIban3
        '
        Me.txtIban3.Location = New System.Drawing.Point(526, 180)
        Me.txtIban3.Size = New System.Drawing.Size(246, 20)
        Me.txtIban3.Name = "txtIban3"
        Me.txtIban3.MaxLength = 100
        '
        'lblSwift3
        '
        Me.lblSwift3.Location = New System.Drawing.Point(402, 208)
        Me.lblSwift3.Size = New System.Drawing.Size(120, 20)
        Me.lblSwift3.Name = "lblSwift3"
        Me.lblSwift3.Text = "SWIFT 3"
        Me.lblSwift3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtSwift3
        '
        Me.txtSwift3.Location = New System.Drawing.Point(526, 208)
        Me.txtSwift3.Size = New System.Drawing.Size(246, 20)
        Me.txtSwift3.Name = "txtSwift3"
        Me.txtSwift3.MaxLength = 100
        '
        'lblEori
        '
        Me.lblEori.Location = New System.Drawing.Point(402, 236)
        Me.lblEori.Size = New System.Drawing.Size(120, 20)
        Me.lblEori.Name = "lblEori"
        Me.lblEori.Text = "EORI"
        Me.lblEori.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtEori
        '
        Me.txtEori.Location = New System.Drawing.Point(526, 236)
        Me.txtEori.Size = New System.Drawing.Size(246, 20)
        Me.txtEori.Name = "txtEori"
        Me.txtEori.MaxLength = 200
        '
        'lblNadleznaPU
        '
        Me.lblNadleznaPU.Location = New System.Drawing.Point(402, 264)
        Me.lblNadleznaPU.Size = New System.Drawing.Size(120, 20)
        Me.lblNadleznaPU.Name = "lblNadleznaPU"
        Me.lblNadleznaPU.Text = "Nadležna PU"
        Me.lblNadleznaPU.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtNadleznaPU
        '
        Me.txtNadleznaPU.Location = New System.Drawing.Point(526, 264)
        Me.txtNadleznaPU.Size = New System.Drawing.Size(246, 20)
        Me.txtNadleznaPU.Name = "txtNadleznaPU"
        Me.txtNadleznaPU.MaxLength = 100
        '
        'btnSpremi
        '
        Me.btnSpremi.Location = New System.Drawing.Point(12, 304)
        Me.btnSpremi.Size = New System.Drawing.Size(110, 32)
        Me.btnSpremi.Name = "btnSpremi"
        Me.btnSpremi.Text = "Spremi"
        Me.btnSpremi.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnSpremi.ForeColor = System.Drawing.Color.MidnightBlue
        Me.btnSpremi.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnSpremi.UseVisualStyleBackColor = True
        '
        'btnOdustani
        '
        Me.btnOdustani.Location = New System.Drawing.Point(682, 304)
        Me.btnOdustani.Size = New System.Drawing.Size(110, 32)
        Me.btnOdustani.Name = "btnOdustani"
        Me.btnOdustani.Text = "Izlaz"
        Me.btnOdustani.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnOdustani.ForeColor = System.Drawing.Color.MidnightBlue
        Me.btnOdustani.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnOdustani.UseVisualStyleBackColor = True
        '
        'frmPodaciKorisnika
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(804, 352)
        Me.Controls.Add(Me.btnOdustani)
        Me.Controls.Add(Me.btnSpremi)
        Me.Controls.Add(Me.txtNadleznaPU)
        Me.Controls.Add(Me.lblNadleznaPU)
        Me.Controls.Add(Me.txtEori)
        Me.Controls.Add(Me.lblEori)
        Me.Controls.Add(Me.txtSwift3)
        Me.Controls.Add(Me.lblSwift3)
        Me.Controls.Add(Me.txtIban3)
        Me.Controls.Add(Me.lblIban3)
        Me.Controls.Add(Me.txtSwift2)
        Me.Controls.Add(Me.lblSwift2)
        Me.Controls.Add(Me.txtIban2)
        Me.Controls.Add(Me.lblIban2)
        Me.Controls.Add(Me.txtSwift)
        Me.Controls.Add(Me.lblSwift)
        Me.Controls.Add(Me.txtIban)
        Me.Controls.Add(Me.lblIban)
        Me.Controls.Add(Me.txtZiro)
        Me.Controls.Add(Me.lblZiro)
        Me.Controls.Add(Me.nudSMTPServerPORT)
        Me.Controls.Add(Me.lblSMTPServerPORT)
        Me.Controls.Add(Me.txtEmailAdresa)
        Me.Controls.Add(Me.lblEmailAdresa)
        Me.Controls.Add(Me.txtPB)
        Me.Controls.Add(Me.lblPB)
        Me.Controls.Add(Me.txtMB)
        Me.Controls.Add(Me.lblMB)
        Me.Controls.Add(Me.txtFax)
        Me.Controls.Add(Me.lblFax)
        Me.Controls.Add(Me.txtTel2)
        Me.Controls.Add(Me.lblTel2)
        Me.Controls.Add(Me.txtTel1)
        Me.Controls.Add(Me.lblTel1)
        Me.Controls.Add(Me.txtMjesto)
        Me.Controls.Add(Me.lblMjesto)
        Me.Controls.Add(Me.txtKucniBroj)
        Me.Controls.Add(Me.lblKucniBroj)
        Me.Controls.Add(Me.txtAdresa)
        Me.Controls.Add(Me.lblAdresa)
        Me.Controls.Add(Me.txtNazivKorisnika)
        Me.Controls.Add(Me.lblNazivKorisnika)
        Me.KeyPreview = True
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Name = "frmPodaciKorisnika"
        Me.Text = "Osnovni podaci korisnika"
        CType(Me.nudSMTPServerPORT, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblNazivKorisnika As System.Windows.Forms.Label
    Friend WithEvents txtNazivKorisnika As System.Windows.Forms.TextBox
    Friend WithEvents lblAdresa As System.Windows.Forms.Label
    Friend WithEvents txtAdresa As System.Windows.Forms.TextBox
    Friend WithEvents lblKucniBroj As System.Windows.Forms.Label
    Friend WithEvents txtKucniBroj As System.Windows.Forms.TextBox
    Friend WithEvents lblMjesto As System.Windows.Forms.Label
    Friend WithEvents txtMjesto As System.Windows.Forms.TextBox
    Friend WithEvents lblTel1 As System.Windows.Forms.Label
    Friend WithEvents txtTel1 As System.Windows.Forms.TextBox
    Friend WithEvents lblTel2 As System.Windows.Forms.Label
    Friend WithEvents txtTel2 As System.Windows.Forms.TextBox
    Friend WithEvents lblFax As System.Windows.Forms.Label
    Friend WithEvents txtFax As System.Windows.Forms.TextBox
    Friend WithEvents lblMB As System.Windows.Forms.Label
    Friend WithEvents txtMB As System.Windows.Forms.TextBox
    Friend WithEvents lblPB As System.Windows.Forms.Label
    Friend WithEvents txtPB As System.Windows.Forms.TextBox
    Friend WithEvents lblEmailAdresa As System.Windows.Forms.Label
    Friend WithEvents txtEmailAdresa As System.Windows.Forms.TextBox
    Friend WithEvents lblSMTPServerPORT As System.Windows.Forms.Label
    Friend WithEvents nudSMTPServerPORT As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblZiro As System.Windows.Forms.Label
    Friend WithEvents txtZiro As System.Windows.Forms.TextBox
    Friend WithEvents lblIban As System.Windows.Forms.Label
    Friend WithEvents txtIban As System.Windows.Forms.TextBox
    Friend WithEvents lblSwift As System.Windows.Forms.Label
    Friend WithEvents txtSwift As System.Windows.Forms.TextBox
    Friend WithEvents lblIban2 As System.Windows.Forms.Label
    Friend WithEvents txtIban2 As System.Windows.Forms.TextBox
    Friend WithEvents lblSwift2 As System.Windows.Forms.Label
    Friend WithEvents txtSwift2 As System.Windows.Forms.TextBox
    Friend WithEvents lblIban3 As System.Windows.Forms.Label
    Friend WithEvents txtIban3 As System.Windows.Forms.TextBox
    Friend WithEvents lblSwift3 As System.Windows.Forms.Label
    Friend WithEvents txtSwift3 As System.Windows.Forms.TextBox
    Friend WithEvents lblEori As System.Windows.Forms.Label
    Friend WithEvents txtEori As System.Windows.Forms.TextBox
    Friend WithEvents lblNadleznaPU As System.Windows.Forms.Label
    Friend WithEvents txtNadleznaPU As System.Windows.Forms.TextBox
    Friend WithEvents btnSpremi As System.Windows.Forms.Button
    Friend WithEvents btnOdustani As System.Windows.Forms.Button
End Class
