' Prints the list of delivery notes linked to the current invoice and handles entry of the partner
' ID. IspisListeOtpremnica reads the customer row from Adresar and, per delivery note, sums its
' item rows. It then chooses which report header sections show, from stored settings, and passes
' issuer, customer and label values to rptListaOtpremnica as parameters before opening frmCR. The
' nudIDPartner handlers select the typed ID on focus, open a partner search on Enter when the ID
' is 0, and on leaving the field run PostaviPartnera, then FakturirajOtpremnice when chkOtpremnica
' is unchecked.
Partial Public Class frmRacun_Virman
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Builds the list of delivery notes attached to this invoice and shows it in frmCR. It uses
    ''' the issuer header, the logo or letterhead settings, the customer, the dates and the status.
    ''' Any failure clears the busy message and shows the error.
    ''' </summary>
    Private Sub IspisListeOtpremnica()
        Dim rsKupac As DataTable = Nothing
        Dim dt1 As DataTable = Nothing
        Try
            ' Errors from the first poruka_radim call are swallowed so printing still goes ahead.
            ' Every exit from the next Try calls poruka_radim(True): the early exit, the success
            ' path and the Catch.
            poruka_radim()
            Application.DoEvents()
        Catch ex As Exception
        End Try
        Try
            Dim cr1 As rptListaOtpremnica
            Dim Naziv_Komitenta As String, Adresa_Komitenta As String, Grad_Komitenta As String, Drzava_Komitenta As String
            Dim MB_Komitenta As String, OIB_Komitenta As String
            ' With no matching partner row the method ends quietly and no report is opened. A
            ' DBNull in any of the columns read below cannot be assigned to a String, and the
            ' Catch shows that exception's message.
            rsKupac = SelectResult("Select * from Adresar where ID=" & nudIDPartner.Value, Nothing, True)
            If rsKupac.Rows.Count = 0 Then poruka_radim(True) : Exit Sub
            Naziv_Komitenta = rsKupac.Rows(0)!NazivTvrtke
            Adresa_Komitenta = rsKupac.Rows(0)!Adresa
            Grad_Komitenta = rsKupac.Rows(0)!PTT & " " & rsKupac.Rows(0)!Grad
            MB_Komitenta = rsKupac.Rows(0)!MB
            OIB_Komitenta = rsKupac.Rows(0)!PB
            Drzava_Komitenta = rsKupac.Rows(0)!Drzava
            ' Each delivery note with VPRID equal to nudID is joined to per-note sums of its rows:
            ' nv from nc, mpv from MPC, and vpv from VPC less the rebate percent. For example,
            ' Kolicina 2, VPC 100 and Rabat 10 give 2*100*0.9 = 180. A note with no rows is kept
            ' by the LEFT JOIN, with NULL sums. Rows are sorted by broj.
            dt1 = SelectResult("SELECT broj,datum,os.* FROM dbo.OtpremnicaG og LEFT JOIN (SELECT id,SUM(Kolicina*nc) nv,SUM(kolicina*MPC) mpv,SUM(kolicina*VPC*(1-(Rabat/100))) vpv FROM dbo.OtpremnicaS GROUP BY id) os ON og.id=os.id WHERE VPRID=" & nudID.Value & " Order by broj", Nothing, True)

            Dim dtLogo As DataTable = Nothing
            ' Only one of the two logo settings is checked, LogoNaDok first. Both load the single
            ' Logo value from Config. An empty Config table makes Rows(0) throw, and the Catch
            ' reports it.
            If GetSetting("Bratenex", "OM", "LogoNaDok", "0") = "1" Then
                dtLogo = SelectResult("Select Logo from Config", Nothing, True)
                Dim sLogo As String
                sLogo = New System.Text.ASCIIEncoding().GetString(dtLogo.Rows(0).Item("Logo"))
                ' When the Logo bytes read as ASCII give exactly 4 characters, dtLogo is set to
                ' Nothing. Both logo subreports then get no data, and the LogoNaDok block below
                ' hides ReportHeaderSection1.
                If Len(sLogo) = 4 Then
                    dtLogo = Nothing
                End If
            ElseIf GetSetting("Bratenex", "OM", "LogoDokPlusTekst", "0") = "1" Then
                dtLogo = SelectResult("Select Logo from Config", Nothing, True)
                Dim sLogo As String
                sLogo = New System.Text.ASCIIEncoding().GetString(dtLogo.Rows(0).Item("Logo"))
                If Len(sLogo) = 4 Then
                    dtLogo = Nothing
                End If
            End If
            cr1 = New rptListaOtpremnica
            ' The same logo table feeds both subreports. It is Nothing when neither logo setting
            ' is on.
            cr1.Subreports.Item("subrptLogo").SetDataSource(dtLogo)
            cr1.Subreports.Item("subrptMaliLogo").SetDataSource(dtLogo)
            cr1.SetDataSource(dt1)
            frmCR.CrystalReportViewer1.ReportSource = cr1
            ' Three header layouts. Company name on A4 without logo text hides all three report
            ' headers but fills the issuer fields. Logo plus text shows only ReportHeaderSection3
            ' and hides Section1. Any other combination blanks every issuer parameter.
            If GetSetting("Bratenex", "OM", "IspisiNazivFirmeNaA4", "1") = "1" And GetSetting("Bratenex", "OM", "LogoDokPlusTekst", "0") = "0" Then
                cr1.ReportHeaderSection1.SectionFormat.EnableSuppress = True
                cr1.ReportHeaderSection2.SectionFormat.EnableSuppress = True
                cr1.ReportHeaderSection3.SectionFormat.EnableSuppress = True
                cr1.SetParameterValue("NazivKorisnika", mNazivKorisnika)
                cr1.SetParameterValue("AdresaKorisnika", mAdresaKorisnika)
                cr1.SetParameterValue("Tel", mTelefon)
                cr1.SetParameterValue("Fax", mFax)
                ' Each label parameter (mZiro, mMB) is emptied together with its value, so no
                ' caption prints beside an empty number.
                If mZiro = "" Then
                    cr1.SetParameterValue("Ziro", "")
                    cr1.SetParameterValue("mZiro", "")
                Else
                    cr1.SetParameterValue("Ziro", mZiro)
                    cr1.SetParameterValue("mZiro", ml_string(1298, "Žiro račun:"))
                End If
                If mMB = "" Then
                    cr1.SetParameterValue("MB", "")
                    cr1.SetParameterValue("mMB", "")
                Else
                    cr1.SetParameterValue("MB", mMB)
                    cr1.SetParameterValue("mMB", ml_string(3393, "MB:"))
                End If
                cr1.SetParameterValue("OIB", mOIB)
                cr1.SetParameterValue("mTel", ml_string(89, "Telefon:"))
                cr1.SetParameterValue("mFax", ml_string(23, "Fax:"))
                cr1.SetParameterValue("mOIB", ml_string(15, "OIB:"))
                cr1.SetParameterValue("mIban", ml_string(1295, "IBAN:"))
                cr1.SetParameterValue("mSwift", ml_string(4211, "SWIFT:"))
                ' IBANs are joined with commas, skipping empty extras. For example, mIban "A",
                ' mIban2 "" and mIban3 "C" give "A,C". SWIFT codes are joined the same way.
                cr1.SetParameterValue("Iban", mIban & IIf(Len(mIban2) > 0, "," & mIban2, "") & IIf(Len(mIban3) > 0, "," & mIban3, ""))
                cr1.SetParameterValue("Swift", mSwift & IIf(Len(mSwift2) > 0, "," & mSwift2, "") & IIf(Len(mSwift3) > 0, "," & mSwift3, ""))
                ' This overrides the mOIB set a few lines above. With Drzava = 1 the label becomes
                ' PIB, otherwise OIB.
                If GetSetting("Bratenex", "OM", "Drzava", "0") = "1" Then
                    cr1.SetParameterValue("mOIB", ml_string(3302, "PIB:"))
                Else
                    cr1.SetParameterValue("mOIB", ml_string(15, "OIB:"))
                End If
            ElseIf GetSetting("Bratenex", "OM", "IspisiNazivFirmeNaA4", "1") = "0" And GetSetting("Bratenex", "OM", "LogoDokPlusTekst", "0") = "1" Then
                cr1.ReportHeaderSection1.SectionFormat.EnableSuppress = True
                cr1.ReportHeaderSection2.SectionFormat.EnableSuppress = True
                cr1.ReportHeaderSection3.SectionFormat.EnableSuppress = False
                cr1.Section1.SectionFormat.EnableSuppress = True

                cr1.SetParameterValue("NazivKorisnika", mNazivKorisnika)
                cr1.SetParameterValue("AdresaKorisnika", mAdresaKorisnika)
                cr1.SetParameterValue("Tel", mTelefon)
                cr1.SetParameterValue("Fax", mFax)
                If mZiro = "" Then
                    cr1.SetParameterValue("Ziro", "")
                    cr1.SetParameterValue("mZiro", "")
                Else
                    cr1.SetParameterValue("Ziro", mZiro)
                    cr1.SetParameterValue("mZiro", ml_string(1298, "Žiro račun:"))
                End If
                If mMB = "" Then
                    cr1.SetParameterValue("MB", "")
                    cr1.SetParameterValue("mMB", "")
                Else
                    cr1.SetParameterValue("MB", mMB)
                    cr1.SetParameterValue("mMB", ml_string(3393, "MB:"))
                End If

                cr1.SetParameterValue("OIB", mOIB)
                cr1.SetParameterValue("mTel", ml_string(89, "Telefon:"))
                cr1.SetParameterValue("mFax", ml_string(23, "Fax:"))
                cr1.SetParameterValue("mOIB", ml_string(15, "OIB:"))
                cr1.SetParameterValue("mIban", ml_string(1295, "IBAN:"))
                cr1.SetParameterValue("mSwift", ml_string(4211, "SWIFT:"))
                cr1.SetParameterValue("Iban", mIban & IIf(Len(mIban2) > 0, "," & mIban2, "") & IIf(Len(mIban3) > 0, "," & mIban3, ""))
                cr1.SetParameterValue("Swift", mSwift & IIf(Len(mSwift2) > 0, "," & mSwift2, "") & IIf(Len(mSwift3) > 0, "," & mSwift3, ""))
                If GetSetting("Bratenex", "OM", "Drzava", "0") = "1" Then
                    cr1.SetParameterValue("mOIB", ml_string(3302, "PIB:"))
                Else
                    cr1.SetParameterValue("mOIB", ml_string(15, "OIB:"))
                End If

            Else
                If GetSetting("Bratenex", "OM", "Drzava", "0") = "1" Then
                    cr1.SetParameterValue("mOIB", ml_string(3302, "PIB:"))
                Else
                    cr1.SetParameterValue("mOIB", ml_string(15, "OIB:"))
                End If
                cr1.SetParameterValue("NazivKorisnika", "")
                cr1.SetParameterValue("AdresaKorisnika", "")
                cr1.SetParameterValue("Tel", "")
                cr1.SetParameterValue("Fax", "")
                cr1.SetParameterValue("Ziro", "")
                cr1.SetParameterValue("MB", "")
                cr1.SetParameterValue("OIB", "")
                cr1.SetParameterValue("mTel", "")
                cr1.SetParameterValue("mFax", "")
                cr1.SetParameterValue("mZiro", "")
                cr1.SetParameterValue("mMB", "")
                ' mOIB was set just above from the Drzava setting. Because this call comes later,
                ' the value passed in this branch is empty.
                cr1.SetParameterValue("mOIB", "")
                cr1.SetParameterValue("mIban", "")
                cr1.SetParameterValue("mSwift", "")
                cr1.SetParameterValue("Iban", "")
                cr1.SetParameterValue("Swift", "")
            End If
            ' Runs after the layout branches, so its suppress flags override theirs. The stored
            ' heights are whole numbers times 566.929133858, so a setting of 2 gives about
            ' 1133.86. A non-numeric setting makes Convert.ToInt32 throw into the Catch. Without
            ' the memorandum setting both sections get height 0.
            If GetSetting("Bratenex", "OM", "IspisNaMemorandum", "0") = "1" Then
                cr1.ReportHeaderSection1.SectionFormat.EnableSuppress = True
                cr1.ReportHeaderSection2.SectionFormat.EnableSuppress = False
                cr1.ReportHeaderSection3.SectionFormat.EnableSuppress = True
                cr1.Section1.SectionFormat.EnableSuppress = True
                cr1.ReportHeaderSection2.Height = (Convert.ToInt32(GetSetting("Bratenex", "OM", "VisinaMemoranduma", "2"))) * 566.929133858
                cr1.PageFooterSection2.Height = (Convert.ToInt32(GetSetting("Bratenex", "OM", "VisinaMemorandumaFooter", "0"))) * 566.929133858
            Else
                cr1.ReportHeaderSection2.SectionFormat.EnableSuppress = True
                cr1.ReportHeaderSection2.Height = 0
                cr1.PageFooterSection2.Height = 0
            End If
            ' Runs last, so with LogoNaDok on only ReportHeaderSection1 can show, and only when
            ' logo data was loaded.
            If GetSetting("Bratenex", "OM", "LogoNaDok", "0") = "1" Then
                cr1.ReportHeaderSection2.SectionFormat.EnableSuppress = True
                cr1.ReportHeaderSection3.SectionFormat.EnableSuppress = True
                cr1.Section1.SectionFormat.EnableSuppress = True
                If IsNothing(dtLogo) Then
                    cr1.ReportHeaderSection1.SectionFormat.EnableSuppress = True
                Else
                    cr1.ReportHeaderSection1.SectionFormat.EnableSuppress = False
                End If
            End If
            cr1.SetParameterValue("MT", cboMT.Text)
            ' Footer info joins the application version (major.minor.build), the machine name, the
            ' user name and the current time in dd.MM.yyyy HH:mm:ss form.
            cr1.SetParameterValue("rptInfo", ml_string(3339, " SmartOffice Ver:") & My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor & "." & My.Application.Info.Version.Build & ", " & My.Computer.Name & ", " & My.User.Name & ", " & Format(Date.Now, "dd.MM.yyyy HH:mm:ss"))
            cr1.SetParameterValue("Datum", Me.dtpDatum.Value)

            cr1.SetParameterValue("DatumZaklj", Me.dtpDatumZaklj.Value)
            ' The invoice number prints as nudBroj and nudGodina joined by " / ".
            cr1.SetParameterValue("Broj", (nudBroj.Value.ToString & " / " & nudGodina.Value).ToString)
            cr1.SetParameterValue("mBrojRacuna", ml_string(2167, "Broj računa:"))
            cr1.SetParameterValue("mMT", ml_string(55, "Mjesto troška:"))
            cr1.SetParameterValue("mDatum", ml_string(445, "Datum"))
            cr1.SetParameterValue("mDatumZakljucenja", ml_string(880, "Datum zaključenja:"))
            cr1.SetParameterValue("mListaOtpremnica", ml_string(6770, "Lista otpremnica uz račun"))
            cr1.SetParameterValue("mBrojOtpremnice", ml_string(6771, "Broj otpremnice"))
            cr1.SetParameterValue("mDatumCol", ml_string(445, "Datum"))
            cr1.SetParameterValue("mNBVVrijednost", ml_string(6772, "NBV vrijednost"))
            cr1.SetParameterValue("mMPVrijednost", ml_string(2155, "MP vrijednost"))
            cr1.SetParameterValue("mVPVrijednost", ml_string(6773, "VP vrijednost"))
            cr1.SetParameterValue("mPredao", ml_string(6769, "Predao:"))
            cr1.SetParameterValue("mPrimio", ml_string(6734, "Primio:"))
            cr1.SetParameterValue("ImeOperatera", gUserName)
            cr1.SetParameterValue("NazivKupca", Naziv_Komitenta)
            cr1.SetParameterValue("AdresaKupca", Adresa_Komitenta)
            cr1.SetParameterValue("GradKupca", Grad_Komitenta)
            cr1.SetParameterValue("MBKupca", MB_Komitenta)
            cr1.SetParameterValue("OIBKupca", OIB_Komitenta)
            cr1.SetParameterValue("kAdresa", ml_string(17, "Adresa:"))
            cr1.SetParameterValue("kMB", ml_string(3393, "MB:"))
            cr1.SetParameterValue("DrzavaKupca", Drzava_Komitenta)
            ' The customer tax label follows Drzava: 1 gives PIB and 2 gives PDVID. Value 0 and
            ' any other value both give OIB.
            If GetSetting("Bratenex", "OM", "Drzava", "0") = "1" Then
                cr1.SetParameterValue("kOIB", ml_string(3302, "PIB:"))
            ElseIf GetSetting("Bratenex", "OM", "Drzava", "0") = "2" Then
                cr1.SetParameterValue("kOIB", ml_string(5547, "PDVID:"))
            ElseIf GetSetting("Bratenex", "OM", "Drzava", "0") = "0" Then
                cr1.SetParameterValue("kOIB", ml_string(15, "OIB:"))
            Else
                cr1.SetParameterValue("kOIB", ml_string(15, "OIB:"))
            End If
            ' The delivery and cost-centre lines are filled only while cboIsporuka is visible.
            ' Otherwise they are passed empty.
            If cboIsporuka.Visible = True Then
                cr1.SetParameterValue("Isporuka", ml_string(5557, "Isporuka: ") & cboIsporuka.Text)
                cr1.SetParameterValue("MTDrugeDrzave", ml_string(3667, "MT: ") & cboMTDrugeDrzave.Text)
            Else
                cr1.SetParameterValue("Isporuka", "")
                cr1.SetParameterValue("MTDrugeDrzave", "")
            End If
            ' The status text prints unless it equals the exact closed-document text, so only
            ' other states appear on the report.
            If lblStatusDok.Text <> "DOKUMENT ZAKLJUČEN !" Then
                cr1.SetParameterValue("StatusDokumenta", lblStatusDok.Text)
            Else
                cr1.SetParameterValue("StatusDokumenta", "")
            End If
            ' Both remark boxes go to one parameter, separated by a line break.
            cr1.SetParameterValue("NapomenaG", txtNapomena.Text & vbCrLf & txtNapomena2.Text)
            poruka_radim(True)
            ' The report source was already assigned above. Here the viewer form is only maximised
            ' and shown.
            frmCR.WindowState = FormWindowState.Maximized
            frmCR.Show()
        Catch ex As Exception
            poruka_radim(True)
            XtraMessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub nudIDPartner_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudIDPartner.GotFocus
        ' Selects the field's text from the start, so a newly typed ID replaces the old one.
        Me.nudIDPartner.Select(0, 18)
    End Sub


    Private Sub nudIDPartner_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles nudIDPartner.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Enter on an ID of 0 opens the partner search and stores the ID it returns.
            If Me.nudIDPartner.Value = 0 Then
                Me.nudIDPartner.Value = frmFindKupac.FindPartner(Me.cboMT.SelectedValue, True, True, True, False)
            End If
            ' A non-zero ID moves on with a Tab keystroke. A 0 ID, for example after a cancelled
            ' search, keeps the focus here.
            If Me.nudIDPartner.Value <> 0 Then
                SendKeys.Send(vbTab)
            Else
                Me.nudIDPartner.Focus()
            End If
        End If

    End Sub

    Private Sub nudIDPartner_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudIDPartner.LostFocus
        ' PostaviPartnera runs first. FakturirajOtpremnice follows only when chkOtpremnica is not
        ' checked, and it runs on every focus loss, even if the ID did not change.
        PostaviPartnera()
        If Not chkOtpremnica.Checked Then
            FakturirajOtpremnice()
        End If
    End Sub

End Class
