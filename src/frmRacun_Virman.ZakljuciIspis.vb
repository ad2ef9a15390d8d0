Partial Public Class frmRacun_Virman
    Inherits DevExpress.XtraEditors.XtraForm

    Private Sub btnZakljuci_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnZakljuci.Click

        Dim mDatumVrijeme As DateTime
        Dim dt As DataTable
        Dim nekeKupciJoosUvijekAlaSlozeni As Boolean
        Dim datumCij As DateTime


        ' Closing stops unless SmijeDOK_NaBazi accepts the selected cboMT value for "IZLAZ".
        If Not SmijeDOK_NaBazi(cboMT.SelectedValue, "IZLAZ") Then
            Poruka(ml_string(3327, "DOKUMENT SE NE RADI NA OVOJ BAZI PODATAKA!"))
            Application.DoEvents()
            Exit Sub
        End If

        '------------------------------------
        '--  Provjerava da li korisnik ima dozvolu za archive dokumenata
        If Not DozvolaOK(262, gUserID, True) Then Exit Sub
        '------------------------------------

        If chkOtpremnica.Checked = True And lblAuto.Text = "1" Then
            ' A delivery note with lblAuto "1" cannot be closed on its own; as the message states,
            ' closing its invoice closes it too.
            XtraMessageBox.Show(ml_string(5541, "NIJE MOGUĆE ZAKLJUČITI OTPREMNICU KOJA JE AUTOMATSKI GENERIRANA S FAKTUROM !") & vbCrLf & vbCrLf & ml_string(5542, "ZAKLJUČENJE PRIPADAJUĆE FAKTURE AUTOMATSKI ĆE ZAKLJUČITI I OTPREMNICU"), ml_string(5518, "OTPREMNICA"), MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        '-------
        If (dgvRacuni.RowCount = 0 And btn_ambalaza.BackColor <> Color.Red) Or nudID.Value = 0 Then
            ' Only the message caption differs between the invoice and delivery note cases.
            If Not chkOtpremnica.Checked = True Then
                XtraMessageBox.Show(ml_string(3356, "DOKUMENT KOJI NE SADRŽI STAVKE NIJE MOGUĆE ZAKLJUČITI."), ml_string(5144, "RAČUN"), MessageBoxButtons.OK, MessageBoxIcon.Information)
            Else
                XtraMessageBox.Show(ml_string(3356, "DOKUMENT KOJI NE SADRŽI STAVKE NIJE MOGUĆE ZAKLJUČITI."), ml_string(5518, "OTPREMNICA"), MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If

        Else
            'Provjerava da li je otvoren fiskalni dan
            If ZBO_Z(cboMT.SelectedValue) = Nothing Then
                Poruka(ml_string(2954, "FISKALNI DAN NIJE OTVOREN !"))
            Else
                If chkOtpremnica.Checked = True Then
                    ' Delivery setup is checked only while cboIsporuka is shown. Both cboIsporuka
                    ' and cboMTDrugeDrzave need at least one item, and each failure returns focus
                    ' to txtEAN.
                    If cboIsporuka.Visible = True Then
                        If cboIsporuka.Items.Count = 0 Then
                            XtraMessageBox.Show(ml_string(5525, "NEMA DEFINIRANIH ISPORUKA - KREIRAJTE DOKUMENT ISPORUKE"), ml_string(5518, "OTPREMNICA"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                            txtEAN.Focus()
                            txtEAN.SelectAll()
                            Exit Sub
                        End If
                        If cboMTDrugeDrzave.Items.Count = 0 Then
                            XtraMessageBox.Show(ml_string(5526, "NEMA DEFINIRANIH MJESTA TROŠKA ZA UDALJENU LOKACIJU"), ml_string(5518, "OTPREMNICA"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                            txtEAN.Focus()
                            txtEAN.SelectAll()
                            Exit Sub
                        End If
                    End If

                End If

                '---------------------------------------------------------------------
                '--  Uzimanje datuma archiva
                If chkOtpremnica.Checked = True Then
                    ' The ID is concatenated into the SQL text, and only the Datum column is read
                    ' from whichever header table matches the document type.
                    dt = SelectResult("select Datum from OtpremnicaG where ID=" & nudIDOtpremnice.Value, Nothing, True)
                Else
                    dt = SelectResult("select Datum from VPRGlava where ID=" & nudID.Value, Nothing, True)
                End If

                ' No row means the ID is missing from the database; the handler shows an error and
                ' ends without closing.
                If dt.Rows.Count = 0 Then
                    If chkOtpremnica.Checked = True Then
                        XtraMessageBox.Show(ml_string(5543, "ID OTPREMNICE ") & nudIDOtpremnice.Value & ml_string(3358, " NE POSTOJI U BAZI."), ml_string(5518, "OTPREMNICA"), MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Else
                        XtraMessageBox.Show(ml_string(5544, "ID RAČUNA ") & nudID.Value & ml_string(3358, " NE POSTOJI U BAZI."), ml_string(5144, "RAČUN"), MessageBoxButtons.OK, MessageBoxIcon.Error)
                    End If

                Else
                    '---------------------------------------------------------------------
                    '--  Uzimanje datuma i vremena posljednje promjene stanja u Artiklima prije snimanja Inventure
                    datumCij = ZBO_Datum(cboMT.SelectedValue)
                    ' The registry default of "1" means that, with no stored value, the fiscal-day
                    ' date from ZBO_Datum is used rather than the document date.
                    If GetSetting("Bratenex", "OM", "FiskalniDan", "1") = "1" Then
                        nekeKupciJoosUvijekAlaSlozeni = True
                    Else
                        nekeKupciJoosUvijekAlaSlozeni = False
                    End If

                    ' The result is the chosen date followed by the current time, e.g. "...
                    ' 14:05:30", converted to a DateTime. IIf evaluates both branches, so
                    ' dt.Rows(0)("Datum") is formatted even when the fiscal-day date is chosen.
                    mDatumVrijeme = IIf(nekeKupciJoosUvijekAlaSlozeni = True, datumCij & " " & Format(Date.Now, "HH:mm:ss"), Format(dt.Rows(0)("Datum"), "yyyy-MM-dd") & " " & Format(Date.Now, "HH:mm:ss"))
                    ' As the message states, an already closed inventory ("T") stops closing at
                    ' this timestamp.
                    mPostojiInventura = PostojiInventura(mDatumVrijeme, cboMT.SelectedValue, "T")
                    If mPostojiInventura = True Then
                        XtraMessageBox.Show(ml_string(4167, "Datum zaključenja dokumenta ne može biti prije već zaključene inventure!"), ml_string(4168, "Provjera da li postoji zaključena inventura"), MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
                        Exit Sub
                    End If

                    ' This runs before the negative-stock check and before confirmation, so it has
                    ' already been called if the user later answers No.
                    DatumZakljDok(8, mDatumVrijeme, "U", cboMT.SelectedValue)

                    '------------------------------------
                    '--  Provjerava da li količina artikala nije u MINUSU' od datuma archiva
                    If Not ProvjeraMinusaDokumenta(cboMT.SelectedValue, Format(mDatumVrijeme, "yyyy-MM-dd HH:mm:ss"), "OTP", nudIDOtpremnice.Value, nudBroj.Value, "T") Then Exit Sub
                    '------------------------------------

                    If XtraMessageBox.Show(ml_string(3310, "JESTE LI SIGURNI ?"), ml_string(3359, "ZAKLJUČENJE DOKUMENTA"), MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then Exit Sub

                    ' poruka_radim is called with False before the close and with True after it in
                    ' both outcomes, bracketing the work. DoEvents lets the form repaint in
                    ' between.
                    poruka_radim(False, "", "")
                    Application.DoEvents()
                    ' The same call serves both document types. Its chkOtpremnica argument tells
                    ' it which one is being closed, and both IDs and numbers are always passed.
                    If ZakljuciRacunOtpremnicu(nudID.Value, nudIDOtpremnice.Value, False, chkOtpremnica.Checked, cboMT.SelectedValue, lblFakturaIzOtpremnice.Text, dtpDatum.Value, nudBroj.Value, nudBrojOtpremnice.Value, nudIDPartner.Value, txtNapomena.Text, dtpDospijece.Value, chkKonsignacija.Checked, nudSumaBrutto.Value) = True Then
                        poruka_radim(True, "", "")
                        Application.DoEvents()
                        PostaviRacun()
                    Else
                        poruka_radim(True, "", "")
                        Application.DoEvents()
                        XtraMessageBox.Show(ml_string(3360, "GREŠKA PRI ZAKLJUČENJU DOKUMENTA !"), ml_string(3359, "ZAKLJUČENJE DOKUMENTA"), MessageBoxButtons.OK, MessageBoxIcon.Error)
                    End If
                    ' txtEAN is re-enabled and lblOtpremnice reset whether the close succeeded or
                    ' failed.
                    txtEAN.Enabled = True
                    lblOtpremnice.Text = "0"
                End If
            End If
        End If
    End Sub

    Private Sub btnIspis_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnIspis.Click
        ' Printing is refused when the grid has no rows.
        If dgvRacuni.RowCount = 0 Then
            Poruka(ml_string(5545, "RAČUN NEMA STAVAKA"))
            Application.DoEvents()
            Exit Sub
        End If

        ' When mDrzava is 2, IspisVPRacun_SLO is called with no ID; otherwise IspisVPRacun
        ' receives the current nudID.
        If mDrzava = 2 Then
            IspisVPRacun_SLO()
        Else
            IspisVPRacun(nudID.Value)
        End If


    End Sub

End Class
