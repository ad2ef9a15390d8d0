''' <summary>
''' Sends one plain e-mail: the caller fills txtPrima, txtNaslov and txtPoruka and shows the dialog.
''' It sends through System.Net.Mail the way EmailSlanje does (the same SMTP server, port from
''' Config, the user's address as copy and the company's as blind copy), without attachments.
''' </summary>
Public Class frmSendEmail

    Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        Me.BackColor = postavi_boje(Me)
        DevExpress.XtraEditors.Controls.Localizer.Active = New MsgBoxLocalizer
    End Sub

    Private Sub frmSendEmail_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then Me.Close()
    End Sub

    Private Sub btnOdustani_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOdustani.Click
        Me.Close()
    End Sub

    Private Sub btnPosalji_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPosalji.Click
        If txtPrima.Text.Trim = "" Then
            Poruka(MLString.ml_string(5643, "NEISPRAVNA E-MAIL ADRESA !"))
            txtPrima.Focus()
            Exit Sub
        End If

        Dim mailObj As New System.Net.Mail.MailMessage
        Dim SmtpMail As New System.Net.Mail.SmtpClient("mail.reports.example")
        Try
            Me.Cursor = Cursors.WaitCursor
            With mailObj
                .From = New System.Net.Mail.MailAddress("slanje_prometa@reports.example", mNazivKorisnika, System.Text.Encoding.UTF8)
                .To.Add(txtPrima.Text.Trim)
                If gUserEmail <> "" Then .CC.Add(gUserEmail)
                If mEmailAdresa <> "" Then .Bcc.Add(mEmailAdresa)
                .Subject = txtNaslov.Text
                .Body = txtPoruka.Text
                .BodyEncoding = System.Text.Encoding.UTF8
            End With

            With SmtpMail
                .Port = mSMTPServerPORT
                .Credentials = New System.Net.NetworkCredential("slanje_prometa@reports.example", "SMTP_PASSWORD_PLACEHOLDER")
                .EnableSsl = False
                .Send(mailObj)
            End With
            Me.Cursor = Cursors.Default
            Me.Close()
        Catch ex As Exception
            Me.Cursor = Cursors.Default
            XtraMessageBox.Show(MLString.ml_string(4009, "PORUKA NIJE POSLANA") & vbNewLine & ex.Message, MLString.ml_string(3382, "GREŠKA"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            mailObj.Dispose()
        End Try
    End Sub

End Class
