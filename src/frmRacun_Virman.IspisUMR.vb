' Builds and shows a material-consumption report for the current delivery note in the shared
' Crystal viewer form frmCR. It reads the partner's address row, the note's items joined to their
' consumed-material rows, and, depending on registry settings, the company logo from Config. These
' feed a new rptUMR: the item rows become the main data source and the logo goes to both logo
' subreports. Registry settings then decide which header sections are hidden and whether the
' issuing company's details are filled or blanked. The viewer is shown only after every parameter
' is set; any failure ends in poruka_radim(True, ...) and an error box instead.
Imports System.Text
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.ReportSource
Imports CrystalDecisions.Shared
Imports DevExpress.XtraEditors
Imports System.Data.SqlServerCe

Partial Public Class frmRacun_Virman
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' poruka_radim is called with False before the work starts and with True on each early or
    ''' failing exit.
    ''' </summary>
    Private Sub IspisUMR()
        Try
            poruka_radim(False, "", "")
            ' Lets pending UI messages run before the queries block the thread; errors in this
            ' preparation step are ignored.
            Application.DoEvents()
        Catch ex As Exception
        End Try
        ' Both tables are declared outside the Try block so they exist before any query runs.
        Dim DT As DataTable = Nothing
        Dim DT_N As DataTable = Nothing

        Try
            DT = SelectResult("Select * from Adresar where ID=" & nudIDPartner.Value, Nothing, True)
            ' With no matching partner the method stops before building a report, so no viewer is
            ' shown.
            If DT.Rows.Count = 0 Then
                poruka_radim(True, "", "")
                Exit Sub
            End If
            ' These direct String conversions throw if a column holds DBNull, and the outer Catch
            ' then reports the error.
            Dim NazivTvrtke As String = DT.Rows(0).Item("NazivTvrtke")
            Dim Adresa As String = DT.Rows(0).Item("Adresa")
            Dim GradKupca As String = DT.Rows(0).Item("PTT") & " " & DT.Rows(0).Item("Grad")
            Dim MBkupca As String = DT.Rows(0).Item("MB")
            Dim OIBKupca As String = DT.Rows(0).Item("PB")
            Dim Drzava As String = DT.Rows(0).Item("Drzava")

            ' The inner join keeps only items that have a matching OtpremnicaN row on ID, BrStavke
            ' and IDArtikla, and an item repeats once per matching row. Derived columns: NV =
            ' Kolicina*NC (2 × 10.50 = 21.00), Utroseno = material Kolicina*NormativNetto (4 ×
            ' 0.25 = 1.00), and NVN = material Kolicina*NC*NormativNetto (4 × 3.00 × 0.25 = 3.00).
            DT_N = SelectResult(" Select Otps.idartikla,OtpS.EAN,Otps.NazivArtikla,OtpS.Kolicina,Otps.NC,(otps.Kolicina*otps.NC) as NV,otps.VPC,(otps.Kolicina*otps.VPC) as VPV,otps.MPC,(otps.Kolicina*otps.MPC) as MPV," & _
            " otpn.IDArtikla as IDArtiklaN,otpn.NazivSastojka,otpn.Kolicina as KolicinaN,otpn.NC as NCN,otpn.NormativNetto,(otpn.Kolicina*otpn.NormativNetto) as Utroseno," & _
            " (otpn.Kolicina*otpn.NC*otpn.NormativNetto) as NVN from OtpremnicaS as OtpS inner join OtpremnicaN OtpN on OtpN.ID=OtpS.ID and otpn.BrStavke=otps.BrStavke and OtpN.IDArtikla=otps.IDArtikla where otps.ID=" & nudIDOtpremnice.Value & " Order by otps.BrStavke", Nothing, True)
            Dim DTLogo As DataTable = Nothing
            ' LogoNaDok is checked first, so LogoDokPlusTekst is considered only when LogoNaDok is
            ' not "1"; both branches load the logo the same way.
            If GetSetting("Bratenex", "OM", "LogoNaDok", "0") = "1" Then
                DTLogo = SelectResult("Select Logo from Config", Nothing, True)
                Dim myString As String
                ' ASCII decoding yields one character per byte, so the length equals the stored
                ' byte count; a 4-byte Logo value is treated as no logo and DTLogo becomes
                ' Nothing.
                myString = New ASCIIEncoding().GetString(DTLogo.Rows(0).Item("Logo"))
                If Len(myString) = 4 Then DTLogo = Nothing
            ElseIf GetSetting("Bratenex", "OM", "LogoDokPlusTekst", "0") = "1" Then
                DTLogo = SelectResult("Select Logo from Config", Nothing, True)
                Dim myString As String
                myString = New ASCIIEncoding().GetString(DTLogo.Rows(0).Item("Logo"))
                If Len(myString) = 4 Then DTLogo = Nothing
            End If

            Dim rpt As New rptUMR
            ' Both logo subreports receive the same table, which is Nothing when no logo was
            ' loaded.
            rpt.Subreports("subrptLogo").SetDataSource(DTLogo)
            rpt.Subreports("subrptMaliLogo").SetDataSource(DTLogo)
            rpt.SetDataSource(DT_N)

            ' The report is attached to the viewer before its parameters are set; the viewer is
            ' displayed only at the end.
            frmCR.CrystalReportViewer1.ReportSource = rpt

            ' And evaluates both settings. A4 name on with text-logo off takes this branch, A4
            ' name off with text-logo on takes the next one, and every other combination blanks
            ' all company fields.
            If GetSetting("Bratenex", "OM", "IspisiNazivFirmeNaA4", "1") = "1" And GetSetting("Bratenex", "OM", "LogoDokPlusTekst", "0") = "0" Then
                rpt.PageHeaderSection5.SectionFormat.EnableSuppress = True
                rpt.Section2.SectionFormat.EnableSuppress = True
                rpt.PageHeaderSection4.SectionFormat.EnableSuppress = True
                rpt.SetParameterValue("NazivKorisnika", mNazivKorisnika)
                rpt.SetParameterValue("AdresaKorisnika", mAdresaKorisnika)
                rpt.SetParameterValue("Tel", mTelefon)
                rpt.SetParameterValue("Fax", mFax)
                ' An empty account number also blanks its caption, so no label is printed without
                ' a value.
                If mZiro = "" Then
                    rpt.SetParameterValue("Ziro", "")
                    rpt.SetParameterValue("mZiro", "")
                Else
                    rpt.SetParameterValue("Ziro", mZiro)
                    rpt.SetParameterValue("mZiro", MLString.ml_string(1298, "Žiro račun:"))
                End If
                If mMB = "" Then
                    rpt.SetParameterValue("MB", "")
                    rpt.SetParameterValue("mMB", "")
                Else
                    rpt.SetParameterValue("MB", mMB)
                    rpt.SetParameterValue("mMB", MLString.ml_string(3393, "MB:"))
                End If
                rpt.SetParameterValue("OIB", mOIB)
                rpt.SetParameterValue("mTel", MLString.ml_string(89, "Telefon:"))
                rpt.SetParameterValue("mFax", MLString.ml_string(23, "Fax:"))
                rpt.SetParameterValue("mOIB", MLString.ml_string(15, "OIB:"))
                rpt.SetParameterValue("mIban", MLString.ml_string(1295, "IBAN:"))
                rpt.SetParameterValue("mSwift", MLString.ml_string(4211, "SWIFT:"))
                ' Joins up to three IBANs with commas and skips empty ones, e.g. "A", "", "C"
                ' gives "A,C"; SWIFT codes are joined the same way.
                rpt.SetParameterValue("Iban", mIban & IIf(Len(mIban2) > 0, "," & mIban2, "") & IIf(Len(mIban3) > 0, "," & mIban3, ""))
                rpt.SetParameterValue("Swift", mSwift & IIf(Len(mSwift2) > 0, "," & mSwift2, "") & IIf(Len(mSwift3) > 0, "," & mSwift3, ""))
                ' This line sets the final mOIB caption, replacing the one set a few lines above.
                If GetSetting("Bratenex", "OM", "Drzava", "0") = "1" Then rpt.SetParameterValue("mOIB", MLString.ml_string(3302, "PIB:")) Else rpt.SetParameterValue("mOIB", MLString.ml_string(15, "OIB:"))
            ElseIf GetSetting("Bratenex", "OM", "IspisiNazivFirmeNaA4", "1") = "0" And GetSetting("Bratenex", "OM", "LogoDokPlusTekst", "0") = "1" Then
                rpt.PageHeaderSection5.SectionFormat.EnableSuppress = True
                rpt.Section2.SectionFormat.EnableSuppress = True
                ' Unlike the first branch, this one leaves PageHeaderSection4 visible.
                rpt.PageHeaderSection4.SectionFormat.EnableSuppress = False
                rpt.SetParameterValue("NazivKorisnika", mNazivKorisnika)
                rpt.SetParameterValue("AdresaKorisnika", mAdresaKorisnika)
                rpt.SetParameterValue("Tel", mTelefon)
                rpt.SetParameterValue("Fax", mFax)
                If mZiro = "" Then
                    rpt.SetParameterValue("Ziro", "")
                    rpt.SetParameterValue("mZiro", "")
                Else
                    rpt.SetParameterValue("Ziro", mZiro)
                    rpt.SetParameterValue("mZiro", MLString.ml_string(1298, "Žiro račun:"))
                End If
                If mMB = "" Then
                    rpt.SetParameterValue("MB", "")
                    rpt.SetParameterValue("mMB", "")
                Else
                    rpt.SetParameterValue("MB", mMB)
                    rpt.SetParameterValue("mMB", MLString.ml_string(3393, "MB:"))
                End If
                rpt.SetParameterValue("OIB", mOIB)
                rpt.SetParameterValue("mTel", MLString.ml_string(89, "Telefon:"))
                rpt.SetParameterValue("mFax", MLString.ml_string(23, "Fax:"))
                rpt.SetParameterValue("mOIB", MLString.ml_string(15, "OIB:"))
                rpt.SetParameterValue("mIban", MLString.ml_string(1295, "IBAN:"))
                rpt.SetParameterValue("mSwift", MLString.ml_string(4211, "SWIFT:"))
                rpt.SetParameterValue("Iban", mIban & IIf(Len(mIban2) > 0, "," & mIban2, "") & IIf(Len(mIban3) > 0, "," & mIban3, ""))
                rpt.SetParameterValue("Swift", mSwift & IIf(Len(mSwift2) > 0, "," & mSwift2, "") & IIf(Len(mSwift3) > 0, "," & mSwift3, ""))
                If GetSetting("Bratenex", "OM", "Drzava", "0") = "1" Then rpt.SetParameterValue("mOIB", MLString.ml_string(3302, "PIB:")) Else rpt.SetParameterValue("mOIB", MLString.ml_string(15, "OIB:"))
            Else
                ' The mOIB caption set here is overwritten by the blank value set below.
                If GetSetting("Bratenex", "OM", "Drzava", "0") = "1" Then rpt.SetParameterValue("mOIB", MLString.ml_string(3302, "PIB:")) Else rpt.SetParameterValue("mOIB", MLString.ml_string(15, "OIB:"))
                rpt.SetParameterValue("NazivKorisnika", "")
                rpt.SetParameterValue("AdresaKorisnika", "")
                rpt.SetParameterValue("Tel", "")
                rpt.SetParameterValue("Fax", "")
                rpt.SetParameterValue("Ziro", "")
                rpt.SetParameterValue("MB", "")
                rpt.SetParameterValue("OIB", "")
                rpt.SetParameterValue("mTel", "")
                rpt.SetParameterValue("mFax", "")
                rpt.SetParameterValue("mZiro", "")
                rpt.SetParameterValue("mMB", "")
                rpt.SetParameterValue("mOIB", "")
                rpt.SetParameterValue("mIban", "")
                rpt.SetParameterValue("mSwift", "")
                rpt.SetParameterValue("Iban", "")
                rpt.SetParameterValue("Swift", "")
            End If

            ' This block runs after the company-details branches and overrides their section
            ' visibility; with memorandum printing on, only Section2 stays visible.
            If GetSetting("Bratenex", "OM", "IspisNaMemorandum", "0") = "1" Then
                rpt.PageHeaderSection5.SectionFormat.EnableSuppress = True
                rpt.Section2.SectionFormat.EnableSuppress = False
                rpt.PageHeaderSection4.SectionFormat.EnableSuppress = True
                ' The footer height setting is parsed as an integer and multiplied by
                ' 566.929133858; a setting of "3" gives 1700.787…, stored as 1701.
                rpt.PageFooterSection2.Height = Convert.ToInt32(GetSetting("Bratenex", "OM", "VisinaMemorandumaFooter", "0")) * 566.929133858
            Else
                rpt.PageHeaderSection5.SectionFormat.EnableSuppress = True
                rpt.Section2.SectionFormat.EnableSuppress = True
                rpt.PageHeaderSection4.SectionFormat.EnableSuppress = True
                rpt.PageFooterSection2.Height = 0
            End If
            ' With LogoNaDok on, all three header sections end up suppressed whether or not a logo
            ' was found, overriding the memorandum choice above.
            If GetSetting("Bratenex", "OM", "LogoNaDok", "0") = "1" Then
                rpt.PageHeaderSection5.SectionFormat.EnableSuppress = True
                rpt.Section2.SectionFormat.EnableSuppress = True
                rpt.PageHeaderSection4.SectionFormat.EnableSuppress = True
                If IsNothing(DTLogo) Then
                    rpt.PageHeaderSection5.SectionFormat.EnableSuppress = True
                Else
                    rpt.PageHeaderSection5.SectionFormat.EnableSuppress = True
                End If
            End If
            rpt.SetParameterValue("mBrOtpr", MLString.ml_string(6767, "Broj otpremnice:"))
            rpt.SetParameterValue("mMT", MLString.ml_string(55, "Mjesto troška:"))
            rpt.SetParameterValue("mDatum", MLString.ml_string(96, "Datum:"))
            rpt.SetParameterValue("mDatumZakljucenja", MLString.ml_string(880, "Datum zaključenja:"))
            rpt.SetParameterValue("mEAN", MLString.ml_string(6774, "EAN / Barcode"))
            rpt.SetParameterValue("mNazivArtikla", MLString.ml_string(6775, "Naziv artikla / utrošenog materijala"))
            ' The quantity column header spans three lines: quantity, norm, and consumed amount.
            rpt.SetParameterValue("mKolicina", MLString.ml_string(446, "Količina") & vbNewLine & MLString.ml_string(138, "Normativ") & vbNewLine & _
                                  MLString.ml_string(2207, "Utrošeno"))
            rpt.SetParameterValue("mNC", MLString.ml_string(117, "NC"))
            rpt.SetParameterValue("mNV", MLString.ml_string(2709, "NV"))
            rpt.SetParameterValue("mVPC", MLString.ml_string(1036, "VPC"))
            rpt.SetParameterValue("mVPV", MLString.ml_string(6776, "VPV"))
            rpt.SetParameterValue("mMPC", MLString.ml_string(118, "MPC"))
            rpt.SetParameterValue("mMPV", MLString.ml_string(472, "MPV"))
            rpt.SetParameterValue("mNabVrMat", MLString.ml_string(6777, "Nabavna vrijednost materijala:"))
            rpt.SetParameterValue("mUkupnaNabVrMat", MLString.ml_string(6778, "Ukupna nabavna vrijednost utrošenog materijala:"))
            rpt.SetParameterValue("mNabVrArtikla", MLString.ml_string(6779, "Nabavna vrijednost artikla/usluge:"))


            rpt.SetParameterValue("MT", cboMT.Text)
            ' The footer info line combines the localized program label, the major.minor.build
            ' version, machine name, Windows user, and the current time formatted as dd.MM.yyyy
            ' HH:mm:ss.
            rpt.SetParameterValue("rptInfo", MLString.ml_string(3339, " SmartOffice Ver:") & My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor & "." & My.Application.Info.Version.Build & ", " & My.Computer.Name & ", " & My.User.Name & ", " & Format(DateTime.Now, "dd.MM.yyyy HH:mm:ss"))

            rpt.SetParameterValue("Datum", dtpDatum.Value)

            rpt.SetParameterValue("DatumZaklj", dtpDatumZaklj.Value)

            ' The document number 15 with year value Y prints as "15 / Y".
            rpt.SetParameterValue("Broj", (nudBroj.Value.ToString & " / " & nudGodina.Value).ToString)
            rpt.SetParameterValue("R1", MLString.ml_string(5588, "UTROŠAK MATERIJALA"))


            rpt.SetParameterValue("NazivKupca", NazivTvrtke)
            rpt.SetParameterValue("AdresaKupca", Adresa)
            rpt.SetParameterValue("GradKupca", GradKupca)
            rpt.SetParameterValue("MBKupca", MBkupca)
            rpt.SetParameterValue("OIBKupca", OIBKupca)

            ' This caption is passed as a literal and is not localized like the others.
            rpt.SetParameterValue("kMB", "MB:")

            rpt.SetParameterValue("DrzavaKupca", Drzava)
            ' Country setting "1" labels the partner's tax number PIB, "2" labels it PDVID, and
            ' any other value, including "0", labels it OIB.
            If GetSetting("Bratenex", "OM", "Drzava", "0") = "1" Then
                rpt.SetParameterValue("kOIB", MLString.ml_string(3302, "PIB:"))
            ElseIf GetSetting("Bratenex", "OM", "Drzava", "0") = "2" Then
                rpt.SetParameterValue("kOIB", MLString.ml_string(5547, "PDVID:"))
            ElseIf GetSetting("Bratenex", "OM", "Drzava", "0") = "0" Then
                rpt.SetParameterValue("kOIB", MLString.ml_string(15, "OIB:"))
            Else
                rpt.SetParameterValue("kOIB", MLString.ml_string(15, "OIB:"))
            End If

            ' Only a status other than the closed-document text is printed; a closed document gets
            ' an empty status.
            If lblStatusDok.Text <> "DOKUMENT ZAKLJUČEN !" Then
                rpt.SetParameterValue("StatusDokumenta", lblStatusDok.Text)
            Else
                rpt.SetParameterValue("StatusDokumenta", "")
            End If
            ' The viewer is shown only when every step above has succeeded.
            frmCR.WindowState = FormWindowState.Maximized
            frmCR.Show()
        Catch ex As Exception
            ' Any failure in the queries or the report setup lands here, so the viewer stays
            ' hidden and the exception message is shown.
            poruka_radim(True, "", "")
            XtraMessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub
End Class
