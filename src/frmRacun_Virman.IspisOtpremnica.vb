' Builds and shows a Crystal Reports delivery note for the current form, after asking whether
' prices should be printed. The method reads the partner row and the document's item lines from
' the database. It optionally loads a logo and binds these tables to the report and its logo
' subreports. It then sets company-header, customer, label and footer parameters according to
' stored user settings. Several settings blocks run in sequence and each rewrites the same
' section-suppression flags, so a later block overrides an earlier one. Any failure after the busy
' message is shown ends up in one Catch, which clears the busy message and shows the error.
Imports System.Text
Imports DevExpress.XtraEditors

Partial Public Class frmRacun_Virman
    Inherits DevExpress.XtraEditors.XtraForm

#Region "ISPIS OTPREMNICA"
    ''' <summary>
    ''' Prints the delivery note for nudIDOtpremnice to partner nudIDPartner through frmCR. Any
    ''' exception below is caught, poruka_radim(True) runs and its message is shown, and no report is shown.
    ''' </summary>
    Private Sub IspisOtpremnica()
        ' The answer is kept until the end, where a No hides the discount and price columns by
        ' giving them zero width.
        Dim SaCijenom As Boolean = False
        If XtraMessageBox.Show(ml_string(5554, "ŽELITE LI ISPIS SA CIJENOM ?"), ml_string(5555, "ISPIS OTPREMNICE"), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.Yes Then
            SaCijenom = True
        Else
            SaCijenom = False
        End If
        Dim TabPartneri As DataTable = Nothing
        Dim TabStavke As DataTable = Nothing
        ' The busy message is shown and DoEvents lets it paint before the queries run; a failure
        ' here is swallowed so printing still goes on.
        Try : poruka_radim(False) : Application.DoEvents()
        Catch ex As Exception
        End Try
        Try
            ' The partner ID is taken from the numeric control's value and placed directly in the
            ' query text.
            TabPartneri = SelectResult("Select * from Adresar where ID=" & nudIDPartner.Value)
            ' With no matching partner row the busy message is cleared and no report is shown.
            If TabPartneri.Rows.Count = 0 Then poruka_radim(True) : Exit Sub
            ' CStr on a DBNull column value throws InvalidCastException, so a partner with an
            ' empty name, address, MB, PB or Drzava ends in the outer Catch and no report is
            ' shown.
            Dim NazivKupca As String = CStr(TabPartneri.Rows(0)("NazivTvrtke"))
            Dim AdresaKupca As String = CStr(TabPartneri.Rows(0)("Adresa"))
            ' Postal code and city are joined with one space, e.g. "21000" and "Split" give "21000
            ' Split".
            Dim GradKupca As String = CStr(TabPartneri.Rows(0)("PTT") & " " & TabPartneri.Rows(0)("Grad"))
            Dim MBKupca As String = CStr(TabPartneri.Rows(0)("MB"))
            Dim OIBKupca As String = CStr(TabPartneri.Rows(0)("PB"))
            Dim DrzavaKupca As String = CStr(TabPartneri.Rows(0)("Drzava"))
            ' The item name is the line's own NazivArtikla when it differs from the catalog name;
            ' otherwise it is the catalog name, followed by the code in parentheses when Sifra is
            ' non-empty. For example, Naziv "Vijak" with Sifra "V12" gives "Vijak( V12 )". The
            ' inner join drops lines whose IDArtikla has no Artikli row, and rows come out in
            ' BrStavke order.
            TabStavke = SelectResult(" Select OtpremnicaS.BrStavke, OtpremnicaS.EAN, " & _
                                     " case when OtpremnicaS.NazivArtikla<>Artikli.Naziv then OtpremnicaS.NazivArtikla else case when Artikli.Sifra <> '' then Artikli.Naziv + '( ' + Artikli.Sifra + ' )' else Artikli.Naziv end end as NazivArtikla, OtpremnicaS.JMJ," & _
                                     " OtpremnicaS.Kolicina,OtpremnicaS.Napomena,OtpremnicaS.Rabat,OtpremnicaS.VPC" & _
                                     " from OtpremnicaS  inner join Artikli on Artikli.ID = OtpremnicaS.IDArtikla" & _
                                     " where OtpremnicaS.ID=" & nudIDOtpremnice.Value & " Order by OtpremnicaS.BrStavke")
            ' Stays Nothing unless a logo setting is on and a logo is found, and Nothing is what
            ' both logo subreports then receive.
            Dim tblLogo As DataTable = Nothing
#Region "LOGOTIP NA DOKUMENT"
            ' Either LogoNaDok or LogoDokPlusTekst loads the logo, with LogoNaDok checked first;
            ' both paths read row 0 of Config, so an empty Config table throws into the outer
            ' Catch.
            If GetSetting("Bratenex", "OM", "LogoNaDok", "0") = "1" Then
                tblLogo = SelectResult("Select Logo from Config")
                ' The stored bytes are decoded as ASCII only to measure them, and a result exactly
                ' four characters long is treated as no logo.
                Dim mLogo As String = (New ASCIIEncoding).GetString(tblLogo.Rows(0)("Logo"))
                If Len(mLogo) = 4 Then tblLogo = Nothing
            Else
                If GetSetting("Bratenex", "OM", "LogoDokPlusTekst", "0") = "1" Then
                    tblLogo = SelectResult("Select Logo from Config")
                    Dim mLogo As String = (New ASCIIEncoding).GetString(tblLogo.Rows(0)("Logo"))
                    If Len(mLogo) = 4 Then tblLogo = Nothing
                End If
            End If
#End Region

            Dim CRrptOtpremnicaNew As New rptOtpremnicaNew
            ' Both logo subreports get the same table, and the main report gets the item lines.
            CRrptOtpremnicaNew.Subreports("subrptLogo").SetDataSource(tblLogo)
            CRrptOtpremnicaNew.Subreports("subrptMaliLogo").SetDataSource(tblLogo)
            CRrptOtpremnicaNew.SetDataSource(TabStavke)

            ' The viewer gets the report before its parameters are filled, but it is only
            ' displayed by frmCR.Show at the end.
            frmCR.CrystalReportViewer1.ReportSource = CRrptOtpremnicaNew
#Region "ISPIS NAZIVA FIRME NA DOKUMENT I MEMORANDUMA"
            ' Three cases decide the company header. With name-on-A4 on and logo-plus-text off,
            ' the company data is filled and all three header sections are suppressed. With
            ' name-on-A4 off and logo-plus-text on, the data is filled and PageHeaderSection4 is
            ' left visible. Any other combination, including both settings on, blanks every
            ' company parameter.
            If GetSetting("Bratenex", "OM", "IspisiNazivFirmeNaA4", "1") = "1" And GetSetting("Bratenex", "OM", "LogoDokPlusTekst", "0") = "0" Then
                CRrptOtpremnicaNew.PageHeaderSection5.SectionFormat.EnableSuppress = True
                CRrptOtpremnicaNew.Section2.SectionFormat.EnableSuppress = True
                CRrptOtpremnicaNew.PageHeaderSection4.SectionFormat.EnableSuppress = True
                CRrptOtpremnicaNew.SetParameterValue("NazivKorisnika", mNazivKorisnika)
                CRrptOtpremnicaNew.SetParameterValue("AdresaKorisnika", mAdresaKorisnika)
                CRrptOtpremnicaNew.SetParameterValue("Tel", mTelefon)
                CRrptOtpremnicaNew.SetParameterValue("Fax", mFax)
                ' Value and caption are blanked together, so an empty giro account prints no stray
                ' "Žiro račun:" label.
                If mZiro = "" Then
                    CRrptOtpremnicaNew.SetParameterValue("Ziro", "")
                    CRrptOtpremnicaNew.SetParameterValue("mZiro", "")
                Else
                    CRrptOtpremnicaNew.SetParameterValue("Ziro", mZiro)
                    CRrptOtpremnicaNew.SetParameterValue("mZiro", ml_string(1298, "Žiro račun:"))
                End If
                If mMB = "" Then
                    CRrptOtpremnicaNew.SetParameterValue("MB", "")
                    CRrptOtpremnicaNew.SetParameterValue("mMB", "")
                Else
                    CRrptOtpremnicaNew.SetParameterValue("MB", mMB)
                    CRrptOtpremnicaNew.SetParameterValue("mMB", ml_string(3393, "MB:"))
                End If
                CRrptOtpremnicaNew.SetParameterValue("OIB", mOIB)
                CRrptOtpremnicaNew.SetParameterValue("mTel", ml_string(89, "Telefon:"))
                CRrptOtpremnicaNew.SetParameterValue("mFax", ml_string(23, "Fax:"))
                CRrptOtpremnicaNew.SetParameterValue("mOIB", ml_string(15, "OIB:"))
                CRrptOtpremnicaNew.SetParameterValue("mIban", ml_string(1295, "IBAN:"))
                CRrptOtpremnicaNew.SetParameterValue("mSwift", ml_string(4211, "SWIFT:"))
                ' Extra IBANs are appended only when non-empty, e.g. mIban "A", mIban2 "" and
                ' mIban3 "C" give "A,C".
                CRrptOtpremnicaNew.SetParameterValue("Iban", mIban & IIf(Len(mIban2) > 0, "," & mIban2, "") & IIf(Len(mIban3) > 0, "," & mIban3, ""))
                CRrptOtpremnicaNew.SetParameterValue("Swift", mSwift & IIf(Len(mSwift2) > 0, "," & mSwift2, "") & IIf(Len(mSwift3) > 0, "," & mSwift3, ""))
                ' This overwrites the mOIB caption set a few lines above, because the last
                ' SetParameterValue for a name is the one the report uses.
                If GetSetting("Bratenex", "OM", "Drzava", "0") = "1" Then
                    CRrptOtpremnicaNew.SetParameterValue("mOIB", "PIB:")
                Else
                    CRrptOtpremnicaNew.SetParameterValue("mOIB", ml_string(15, "OIB:"))
                End If
            ElseIf GetSetting("Bratenex", "OM", "IspisiNazivFirmeNaA4", "1") = "0" And GetSetting("Bratenex", "OM", "LogoDokPlusTekst", "0") = "1" Then
                CRrptOtpremnicaNew.PageHeaderSection5.SectionFormat.EnableSuppress = True
                CRrptOtpremnicaNew.Section2.SectionFormat.EnableSuppress = True
                ' This branch sets the same parameters as the first one and differs only in
                ' leaving PageHeaderSection4 visible.
                CRrptOtpremnicaNew.PageHeaderSection4.SectionFormat.EnableSuppress = False


                CRrptOtpremnicaNew.SetParameterValue("NazivKorisnika", mNazivKorisnika)
                CRrptOtpremnicaNew.SetParameterValue("AdresaKorisnika", mAdresaKorisnika)
                CRrptOtpremnicaNew.SetParameterValue("Tel", mTelefon)
                CRrptOtpremnicaNew.SetParameterValue("Fax", mFax)
                If mZiro = "" Then
                    CRrptOtpremnicaNew.SetParameterValue("Ziro", "")
                    CRrptOtpremnicaNew.SetParameterValue("mZiro", "")
                Else
                    CRrptOtpremnicaNew.SetParameterValue("Ziro", mZiro)
                    CRrptOtpremnicaNew.SetParameterValue("mZiro", ml_string(1298, "Žiro račun:"))
                End If
                If mMB = "" Then
                    CRrptOtpremnicaNew.SetParameterValue("MB", "")
                    CRrptOtpremnicaNew.SetParameterValue("mMB", "")
                Else
                    CRrptOtpremnicaNew.SetParameterValue("MB", mMB)
                    CRrptOtpremnicaNew.SetParameterValue("mMB", ml_string(3393, "MB:"))
                End If
                CRrptOtpremnicaNew.SetParameterValue("OIB", mOIB)
                CRrptOtpremnicaNew.SetParameterValue("mTel", ml_string(89, "Telefon:"))
                CRrptOtpremnicaNew.SetParameterValue("mFax", ml_string(23, "Fax:"))
                CRrptOtpremnicaNew.SetParameterValue("mOIB", ml_string(15, "OIB:"))
                CRrptOtpremnicaNew.SetParameterValue("mIban", ml_string(1295, "IBAN:"))
                CRrptOtpremnicaNew.SetParameterValue("mSwift", ml_string(4211, "SWIFT:"))
                CRrptOtpremnicaNew.SetParameterValue("Iban", mIban & IIf(Len(mIban2) > 0, "," & mIban2, "") & IIf(Len(mIban3) > 0, "," & mIban3, ""))
                CRrptOtpremnicaNew.SetParameterValue("Swift", mSwift & IIf(Len(mSwift2) > 0, "," & mSwift2, "") & IIf(Len(mSwift3) > 0, "," & mSwift3, ""))
                If GetSetting("Bratenex", "OM", "Drzava", "0") = "1" Then
                    CRrptOtpremnicaNew.SetParameterValue("mOIB", ml_string(3302, "PIB:"))
                Else
                    CRrptOtpremnicaNew.SetParameterValue("mOIB", ml_string(15, "OIB:"))
                End If
            Else
                ' The caption chosen here is immediately replaced by an empty mOIB further down in
                ' this branch.
                If GetSetting("Bratenex", "OM", "Drzava", "0") = "1" Then
                    CRrptOtpremnicaNew.SetParameterValue("mOIB", ml_string(3302, "PIB:"))
                Else
                    CRrptOtpremnicaNew.SetParameterValue("mOIB", ml_string(15, "OIB:"))
                End If

                ' Every company field and caption is set to an empty string so the report has a
                ' value for each parameter it declares.
                CRrptOtpremnicaNew.SetParameterValue("NazivKorisnika", "")
                CRrptOtpremnicaNew.SetParameterValue("AdresaKorisnika", "")
                CRrptOtpremnicaNew.SetParameterValue("Tel", "")
                CRrptOtpremnicaNew.SetParameterValue("Fax", "")
                CRrptOtpremnicaNew.SetParameterValue("Ziro", "")
                CRrptOtpremnicaNew.SetParameterValue("MB", "")
                CRrptOtpremnicaNew.SetParameterValue("OIB", "")
                CRrptOtpremnicaNew.SetParameterValue("mTel", "")
                CRrptOtpremnicaNew.SetParameterValue("mFax", "")
                CRrptOtpremnicaNew.SetParameterValue("mZiro", "")
                CRrptOtpremnicaNew.SetParameterValue("mMB", "")
                CRrptOtpremnicaNew.SetParameterValue("mOIB", "")
                CRrptOtpremnicaNew.SetParameterValue("mIban", "")
                CRrptOtpremnicaNew.SetParameterValue("mSwift", "")
                CRrptOtpremnicaNew.SetParameterValue("Iban", "")
                CRrptOtpremnicaNew.SetParameterValue("Swift", "")
            End If
#End Region

            ' This block runs after the header block and resets all three suppression flags, so
            ' its choice wins over the one made above. With the memorandum setting on, only
            ' Section2 shows.
            If GetSetting("Bratenex", "OM", "IspisNaMemorandum", "0") = "1" Then
                CRrptOtpremnicaNew.PageHeaderSection5.SectionFormat.EnableSuppress = True
                CRrptOtpremnicaNew.Section2.SectionFormat.EnableSuppress = False
                CRrptOtpremnicaNew.PageHeaderSection4.SectionFormat.EnableSuppress = True
                ' The footer height is the stored setting times 566.929133858, rounded by CInt,
                ' e.g. "2" gives 1133.858, which becomes 1134. A non-integer setting makes
                ' Convert.ToInt32 throw into the outer Catch.
                CRrptOtpremnicaNew.PageFooterSection2.Height = CInt(Convert.ToInt32(GetSetting("Bratenex", "OM", "VisinaMemorandumaFooter", "0")) * 566.929133858)
            Else
                CRrptOtpremnicaNew.PageHeaderSection5.SectionFormat.EnableSuppress = True
                CRrptOtpremnicaNew.Section2.SectionFormat.EnableSuppress = True
                CRrptOtpremnicaNew.PageHeaderSection4.SectionFormat.EnableSuppress = True
                CRrptOtpremnicaNew.PageFooterSection2.Height = 0
            End If
            ' With LogoNaDok on, all three header sections end up suppressed whatever the
            ' memorandum block decided and whether or not tblLogo holds a logo.
            If GetSetting("Bratenex", "OM", "LogoNaDok", "0") = "1" Then
                CRrptOtpremnicaNew.PageHeaderSection5.SectionFormat.EnableSuppress = True
                CRrptOtpremnicaNew.Section2.SectionFormat.EnableSuppress = True
                CRrptOtpremnicaNew.PageHeaderSection4.SectionFormat.EnableSuppress = True
                If IsNothing(tblLogo) Then
                    CRrptOtpremnicaNew.PageHeaderSection5.SectionFormat.EnableSuppress = True
                Else
                    CRrptOtpremnicaNew.PageHeaderSection5.SectionFormat.EnableSuppress = True
                End If
            End If
#Region "POPUNA FORME OTPREMNICE"
            CRrptOtpremnicaNew.SetParameterValue("mBrojOtpremnice", ml_string(6767, "Broj otpremnice:"))
            CRrptOtpremnicaNew.SetParameterValue("mMT", ml_string(55, "Mjesto troška:"))

            CRrptOtpremnicaNew.SetParameterValue("mDatum", ml_string(96, "Datum:"))
            CRrptOtpremnicaNew.SetParameterValue("mDatumZakljucenja", ml_string(880, "Datum zaključenja:"))
            CRrptOtpremnicaNew.SetParameterValue("mRB", ml_string(57, "RB"))
            CRrptOtpremnicaNew.SetParameterValue("mNazivArtikla", ml_string(120, "Naziv artikla"))
            CRrptOtpremnicaNew.SetParameterValue("mRabat", ml_string(862, "Rabat %"))
            CRrptOtpremnicaNew.SetParameterValue("mVPC", ml_string(1036, "VPC"))
            CRrptOtpremnicaNew.SetParameterValue("mJMJ", ml_string(114, "JMJ"))
            CRrptOtpremnicaNew.SetParameterValue("mKolicina", ml_string(446, "Količina"))
            CRrptOtpremnicaNew.SetParameterValue("mUkupnoKolicina", ml_string(6768, "UKUPNO KOLIČINA:"))

            CRrptOtpremnicaNew.SetParameterValue("mPrimio", ml_string(6734, "Primio:"))
            CRrptOtpremnicaNew.SetParameterValue("mPredao", ml_string(6769, "Predao:"))
            CRrptOtpremnicaNew.SetParameterValue("MT", cboMT.Text)
            ' The footer info line is the version as major.minor.build, then the machine name, the
            ' Windows user and the current time in dd.MM.yyyy HH:mm:ss, separated by ", ".
            CRrptOtpremnicaNew.SetParameterValue("rptInfo", ml_string(3339, " SmartOffice Ver:") & My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor & "." & My.Application.Info.Version.Build _
                                        & ", " & My.Computer.Name _
                                        & ", " & My.User.Name _
                                        & ", " & Format(Date.Now, "dd.MM.yyyy HH:mm:ss"))

            CRrptOtpremnicaNew.SetParameterValue("Datum", dtpDatum.Value)
            CRrptOtpremnicaNew.SetParameterValue("DatumZaklj", dtpDatumZaklj.Value)
            ' The document number is printed as the number, " / " and the year control's value,
            ' e.g. 15 and year Y give "15 / Y".
            CRrptOtpremnicaNew.SetParameterValue("Broj", (nudBroj.Value.ToString & " / " & nudGodina.Value).ToString)

            CRrptOtpremnicaNew.SetParameterValue("ImeOperatera", gUserName)
            ' The title switches to the consignment variant when chkKonsignacija is checked.
            CRrptOtpremnicaNew.SetParameterValue("R1", IIf(chkKonsignacija.Checked = True, ml_string(5556, "OTPREMNICA - KONSIGNACIJA"), ml_string(5518, "OTPREMNICA")))
            CRrptOtpremnicaNew.SetParameterValue("NazivKupca", NazivKupca)
            CRrptOtpremnicaNew.SetParameterValue("AdresaKupca", AdresaKupca)
            CRrptOtpremnicaNew.SetParameterValue("GradKupca", GradKupca)
            CRrptOtpremnicaNew.SetParameterValue("MBKupca", MBKupca)
            CRrptOtpremnicaNew.SetParameterValue("OIBKupca", OIBKupca)
            CRrptOtpremnicaNew.SetParameterValue("kAdresa", ml_string(17, "Adresa:"))
            CRrptOtpremnicaNew.SetParameterValue("kMB", "MB:")
            CRrptOtpremnicaNew.SetParameterValue("DrzavaKupca", DrzavaKupca)
            ' Drzava "1" labels the customer's tax ID PIB and "2" labels it PDVID; "0", a missing
            ' setting or any other value falls back to OIB.
            If GetSetting("Bratenex", "OM", "Drzava", "0") = "1" Then
                CRrptOtpremnicaNew.SetParameterValue("kOIB", ml_string(3302, "PIB:"))
            ElseIf GetSetting("Bratenex", "OM", "Drzava", "0") = "2" Then
                CRrptOtpremnicaNew.SetParameterValue("kOIB", ml_string(5547, "PDVID:"))
            ElseIf GetSetting("Bratenex", "OM", "Drzava", "0") = "0" Then
                CRrptOtpremnicaNew.SetParameterValue("kOIB", ml_string(15, "OIB:"))
            Else
                CRrptOtpremnicaNew.SetParameterValue("kOIB", ml_string(15, "OIB:"))
            End If

            ' Delivery and the other-country cost centre print only while cboIsporuka is visible;
            ' otherwise both are blank.
            If cboIsporuka.Visible = True Then
                CRrptOtpremnicaNew.SetParameterValue("Isporuka", ml_string(5557, "Isporuka: ") & cboIsporuka.Text)
                CRrptOtpremnicaNew.SetParameterValue("MTDrugeDrzave", ml_string(3667, "MT: ") & cboMTDrugeDrzave.Text)
            Else
                CRrptOtpremnicaNew.SetParameterValue("Isporuka", "")
                CRrptOtpremnicaNew.SetParameterValue("MTDrugeDrzave", "")
            End If
            ' The status label is printed unless its text equals the closed-document text exactly,
            ' so any other wording prints as the status.
            If lblStatusDok.Text <> "DOKUMENT ZAKLJUČEN !" Then
                CRrptOtpremnicaNew.SetParameterValue("StatusDokumenta", lblStatusDok.Text)
            Else : CRrptOtpremnicaNew.SetParameterValue("StatusDokumenta", "")
            End If
            ' The two note boxes are joined with a CR LF, so the second note starts on a new line.
            CRrptOtpremnicaNew.SetParameterValue("NapomenaG", txtNapomena.Text & Chr(13) & Chr(10) & txtNapomena2.Text)
            If SaCijenom = False Then
                ' Price columns are hidden by setting their width to zero rather than by removing
                ' them, both in Section2 and in Section3.
                CRrptOtpremnicaNew.Section2.ReportObjects("txtRabat").Width = 0
                CRrptOtpremnicaNew.Section2.ReportObjects("txtVPC").Width = 0
                CRrptOtpremnicaNew.Section3.ReportObjects("Rabat1").Width = 0
                CRrptOtpremnicaNew.Section3.ReportObjects("VPC1").Width = 0
            End If
            ' The busy message is cleared before the viewer appears, matching the Catch path,
            ' which also clears it.
            poruka_radim(True)
            frmCR.WindowState = FormWindowState.Maximized
            ' Show is non-modal, so the method returns while the report stays open in frmCR.
            frmCR.Show()
#End Region
        Catch ex As Exception : poruka_radim(True) : XtraMessageBox.Show(ex.Message, ml_string(5555, "ISPIS OTPREMNICE"), MessageBoxButtons.OK, MessageBoxIcon.Error) : End Try
    End Sub
#End Region

End Class
