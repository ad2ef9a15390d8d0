' Builds and shows a Crystal Reports invoice for the current wholesale invoice (VPR) on this form.
' The data comes from four places: the buyer row from Adresar, the invoice header and line items
' from VPRGlava/VPRStavke, the cost-centre texts from MT, and an optional logo from Config. The
' form's own controls and module-level company values (mNazivKorisnika, mZiro, mIban, mDrzava and
' others) supply the rest. Several registry settings under "Bratenex"/"OM" choose which header
' sections are suppressed; the later checks can override what earlier ones set. The finished
' report is handed to frmCR's viewer, which is then shown maximized.
Imports SmartOffice.modSmartOffice
Imports System.Math
Imports Microsoft.Office.Interop
Imports CrystalDecisions.CrystalReports.Engine
Partial Public Class frmRacun_Virman
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Prints the open invoice selected by nudID for the partner in nudIDPartner. It reads the
    ''' database first, then fills the subreports, main data source and parameters, in that order.
    ''' Any exception after the first step is shown in a message box instead of being rethrown.
    ''' </summary>
    Private Sub IspisVPRacun_SLO()

        Dim dtAdresar As DataTable = Nothing
        Dim dtLogo As DataTable
        Dim dsZaglavlje As DataTable
        Dim dsBrojke As DataTable
        Dim VPRBroj As Long = 0
        Dim MT As String
        Dim Grad As String = ""
        Dim PTT As String = ""
        Dim TekstUVratima1, TekstUVratima2 As String
        Dim VozilaID, Filijala1, Filijala2, Filijala3 As String
        Dim NapomenaKKR As Integer
        Dim dtMT As DataTable
        Dim OslobodjenjeTekst As String = ""
        Dim PorukaRacun As String = ""
        Dim PodaciORegi As String = ""
        Dim Footer1 As String = ""
        Dim Footer2 As String = ""
        Dim Footer3 As String = ""
        Dim Ispisano As Boolean = False

        ' Any error from this first poruka_radim call is swallowed, so a failure there never stops
        ' the print.
        Try
            poruka_radim(False)
            Application.DoEvents()
        Catch ex As Exception
            ' Continue Execution
        End Try

        Try
            ' The partner ID is concatenated straight into the SQL from the numeric control's
            ' value. With no matching partner row, the method calls poruka_radim(True) and returns
            ' without building a report.
            dtAdresar = SelectResult("Select * from Adresar where ID=" & nudIDPartner.Value)

            If dtAdresar.Rows.Count = 0 Then
                poruka_radim(True)
                Exit Sub
            End If


            ' The header is left-joined to the VAT exemption and delivery tables, and isnull turns
            ' missing joins into '' or 0. OslobodjenjeTekst, BrojKoleta and Tezina therefore
            ' always hold a value even without an exemption or a delivery. If no VPRGlava row
            ' matches, Rows(0) throws and the outer Catch reports it.
            dsZaglavlje = SelectResult( _
                                    "Select VPRGlava.*,isnull(PDVOslobodjenja.Opis,'') OslobodjenjeTekst," & _
                                    "isnull(isporuke.BrojKoleta,0) BrojKoleta,isnull(Isporuke.Tezina,0) Tezina" & _
                                    " from VPRGlava left join PDVOslobodjenja on VPRGlava.PDVOslID=PDVOslobodjenja.ID" & _
                                    " left join Isporuke on VPRGlava.IDIsporuke=Isporuke.ID where VPRGlava.ID=" & nudID.Value)

            ' The invoice number read here is later used for InterniBroj, Broj and the PozivNaBroj
            ' reference.
            VPRBroj = dsZaglavlje.Rows(0).Item("Broj")
            OslobodjenjeTekst = dsZaglavlje.Rows(0).Item("OslobodjenjeTekst")

            ' Positive quantities come from the first half of the UNION ALL and negative
            ' quantities from the second half. Rows with zero quantity appear in neither, and the
            ' combined result is ordered by BrStavke. Iznos is quantity times (VPC minus
            ' RabatIznos): for 3 units at VPC 10 with RabatIznos 2 it gives 24. NazivArtikla keeps
            ' the stored line name when it differs from the article name. Otherwise it shows
            ' "Naziv( Sifra )", or the bare name when Sifra is empty.
            dsBrojke = (SelectResult(" Select VPRStavke.ID,VPRStavke.BrStavke,VPRStavke.IDArtikla,sum(VPRStavke.Kolicina) as Kolicina," _
                                & "VPRStavke.NC,VPRStavke.RabatIznos,VPRStavke.Marza,VPRStavke.MarzaIznos, " _
                                & " VPRStavke.PDVID,VPRStavke.PDVStopa,VPRStavke.PDVIznos,VPRStavke.Ambalaza,VPRStavke.MPC,VPRStavke.VPC,VPRStavke.Rabat, " _
                                & " VPRStavke.FakturnaCijena,VPRStavke.EAN,Vprstavke.Ambalaza, " _
                                & " case when max(VPRStavke.NazivArtikla)<>Artikli.Naziv then max(VPRStavke.NazivArtikla) else " _
                                & "case when Artikli.Sifra <> '' then Artikli.Naziv + '( ' + Artikli.Sifra + ' )' else Artikli.Naziv end end as NazivArtikla," _
                               & " VPRStavke.Napomena,VPRStavke.JMJ, sum((VPRStavke.Kolicina*VPRStavke.VPC)-(VPRStavke.Kolicina*VPRStavke.RabatIznos)) as Iznos from VPRStavke " _
                               & " inner join Artikli on Artikli.ID = VPRStavke.IDArtikla" _
                               & " where VPRStavke.ID = " & nudID.Value & " and VPRStavke.Kolicina > 0 " _
                               & " group by VPRStavke.ID,BrStavke,IDArtikla,MPC,VPC,PDVIznos,NC,Marza,MarzaIznos,PDVID,PDVStopa,Rabat,RabatIznos,FakturnaCijena, EAN, Vprstavke.Ambalaza, Artikli.Sifra, Artikli.Naziv, Napomena, VPRStavke.JMJ,VPRStavke.Ambalaza " _
                               & " UNION ALL " _
                               & " Select VPRStavke.ID,VPRStavke.BrStavke,VPRStavke.IDArtikla,sum(VPRStavke.Kolicina) as Kolicina," _
                               & "VPRStavke.NC,VPRStavke.RabatIznos,VPRStavke.Marza,VPRStavke.MarzaIznos, " _
                               & " VPRStavke.PDVID,VPRStavke.PDVStopa,VPRStavke.PDVIznos,VPRStavke.Ambalaza,VPRStavke.MPC,VPRStavke.VPC,VPRStavke.Rabat, " _
                               & " VPRStavke.FakturnaCijena,VPRStavke.EAN, Vprstavke.Ambalaza, " _
                               & " case when max(VPRStavke.NazivArtikla)<>Artikli.Naziv then max(VPRStavke.NazivArtikla) else " _
                               & "case when Artikli.Sifra <> '' then Artikli.Naziv + '( ' + Artikli.Sifra + ' )' else Artikli.Naziv end end as NazivArtikla," _
                               & " VPRStavke.Napomena,VPRStavke.JMJ, sum((VPRStavke.Kolicina*VPRStavke.VPC)-(VPRStavke.Kolicina*VPRStavke.RabatIznos)) as Iznos from VPRStavke " _
                               & " inner join Artikli on Artikli.ID = VPRStavke.IDArtikla" _
                               & " where VPRStavke.ID = " & nudID.Value & " and VPRStavke.Kolicina < 0 " _
                               & " group by VPRStavke.ID,BrStavke,IDArtikla,MPC,VPC,PDVIznos,NC,Marza,MarzaIznos,PDVID,PDVStopa,Rabat,RabatIznos,FakturnaCijena, EAN, Vprstavke.Ambalaza, Artikli.Sifra, Artikli.Naziv, Napomena, VPRStavke.JMJ,VPRStavke.Ambalaza" _
                                   & " order by BrStavke "))
            Ispisano = True

            ' These locals carry the buyer fields that become the report parameters: MT is the
            ' company name, TekstUVratima1 the address, TekstUVratima2 "PTT Grad", VozilaID the MB
            ' column, Filijala1 the PB column and Filijala2 the country.
            MT = dtAdresar.Rows(0).Item("NazivTvrtke")
            TekstUVratima1 = dtAdresar.Rows(0).Item("Adresa")
            TekstUVratima2 = dtAdresar.Rows(0).Item("PTT") & " " & dtAdresar.Rows(0).Item("Grad")
            VozilaID = dtAdresar.Rows(0).Item("MB")
            Filijala1 = dtAdresar.Rows(0).Item("PB")
            Filijala2 = dtAdresar.Rows(0).Item("Drzava")
            Filijala3 = ""
            NapomenaKKR = dtAdresar.Rows(0).Item("id_drzave")

            ' The cost-centre row supplies the place name used in MjestoIspisa and the free texts
            ' printed on the invoice: the message, the registration data and the three footers.
            ' The selected cost centre must exist in MT, or Rows(0) throws.
            dtMT = SelectResult("Select * from MT where MT=" & cboMT.SelectedValue)
            Grad = dtMT.Rows(0).Item("Grad")
            PTT = dtMT.Rows(0).Item("PTT")
            PorukaRacun = dtMT.Rows(0).Item("PorukaRacun")
            PodaciORegi = dtMT.Rows(0).Item("PodaciORegi")
            Footer1 = dtMT.Rows(0).Item("Footer1")
            Footer2 = dtMT.Rows(0).Item("Footer2")
            Footer3 = dtMT.Rows(0).Item("Footer3")

            dtLogo = Nothing
            ' The logo is loaded when either logo setting is "1", with LogoNaDok checked first. In
            ' both branches, a logo whose bytes decode to a four-character ASCII string is treated
            ' as absent and dtLogo is set back to Nothing. Later, that Nothing value decides
            ' whether the logo header section is shown.
            If GetSetting("Bratenex", "OM", "LogoNaDok", "0") = "1" Then

                dtLogo = SelectResult("Select Logo from Config")

                Dim Logotext As String = New System.Text.ASCIIEncoding().GetString(dtLogo.Rows(0).Item("Logo"))

                If Len(Logotext) = 4 Then
                    dtLogo = Nothing
                End If
            ElseIf GetSetting("Bratenex", "OM", "LogoDokPlusTekst", "0") = "1" Then

                ' This branch loads the same Config logo as the one above, so the logo-plus-text
                ' layout can also show the image.
                dtLogo = SelectResult("Select Logo from Config")

                Dim LogoDokPlusTekst As String = New System.Text.ASCIIEncoding().GetString(dtLogo.Rows(0).Item("Logo"))

                If Len(LogoDokPlusTekst) = 4 Then
                    dtLogo = Nothing
                End If
            End If

            ' The tax subreport is given a data source in both branches. When an exemption is
            ' selected it receives Nothing, so no VAT breakdown is printed.
            Dim rpt As New rptVPRacun_SLO
            Dim dtPorezi As DataTable = Nothing

            If cboOslobodjenja.SelectedValue <> 0 Then
                rpt.Subreports("subrptPorezi").SetDataSource(dtPorezi)
            Else
                ' Base and tax are summed per VAT rate over all lines of this invoice. For
                ' example, 2 units at VPC 10 with RabatIznos 1 and PDVIznos 2.2 give Osnovica 18
                ' and IznosPoreza 4.4.
                dtPorezi = SelectResult("select PDVStopa as Stopa, " & _
                                                  "sum(kolicina*(VPC-RabatIznos)) as Osnovica, " & _
                                                  "sum(kolicina*PDVIznos) as IznosPoreza from VPRStavke " & _
                                                  "where id=" & nudID.Value & " group by PDVStopa")

                rpt.Subreports("subrptPorezi").SetDataSource(dtPorezi)

            End If


            ' Both logo subreports share one table, which may be Nothing when no usable logo was
            ' found.
            rpt.Subreports("subrptLogo").SetDataSource(dtLogo)
            rpt.Subreports("subrptMaliLogo").SetDataSource(dtLogo)


            ' The main report is bound to the line-item table and attached to the viewer before
            ' its parameters are set.
            rpt.SetDataSource(dsBrojke)
            frmCR.CrystalReportViewer1.ReportSource = rpt
            With rpt

                ' Three mutually exclusive header modes follow. In the first, the company name
                ' prints as text, with IspisiNazivFirmeNaA4 defaulting to "1" and LogoDokPlusTekst
                ' to "0". In the second, logo plus text is used, which keeps PageHeaderSection4
                ' visible. Any other combination blanks every company parameter.
                If GetSetting("Bratenex", "OM", "IspisiNazivFirmeNaA4", "1") = "1" And GetSetting("Bratenex", "OM", "LogoDokPlusTekst", "0") = "0" Then

                    .PageHeaderSection5.SectionFormat.EnableSuppress = True
                    .Section2.SectionFormat.EnableSuppress = True
                    .PageHeaderSection4.SectionFormat.EnableSuppress = True

                    .SetParameterValue("NazivKorisnika", mNazivKorisnika)
                    .SetParameterValue("AdresaKorisnika", mAdresaKorisnika)
                    .SetParameterValue("Tel", mTelefon)
                    .SetParameterValue("Fax", mFax)
                    ' An empty mZiro leaves both the value and its label empty, so no dangling
                    ' label is printed.
                    If mZiro = "" Then
                        .SetParameterValue("Ziro", "")
                        .SetParameterValue("mZiro", "")
                    Else
                        ' When mDrzava is 2, the bank-account and MB labels use the alternative
                        ' translated captions.
                        If mDrzava = 2 Then
                            .SetParameterValue("mZiro", ml_string(5552, "TRR :"))
                        Else
                            .SetParameterValue("mZiro", ml_string(1298, "Žiro račun:"))
                        End If
                        .SetParameterValue("Ziro", mZiro)
                    End If

                    If mMB = "" Then
                        .SetParameterValue("MB", "")
                        .SetParameterValue("mMB", "")
                    Else
                        If mDrzava = 2 Then
                            .SetParameterValue("MB", mMB)
                            .SetParameterValue("mMB", ml_string(4853, "MŠ:"))
                        Else
                            .SetParameterValue("MB", mMB)
                            .SetParameterValue("mMB", ml_string(3393, "MB:"))
                        End If
                    End If

                    .SetParameterValue("OIB", mOIB)

                    .SetParameterValue("mTel", ml_string(89, "Telefon:"))
                    .SetParameterValue("mFax", ml_string(23, "Fax:"))
                    .SetParameterValue("mOIB", ml_string(15, "OIB:"))

                    .SetParameterValue("mIban", ml_string(5043, "TTR:"))
                    .SetParameterValue("mSwift", ml_string(4211, "SWIFT:"))


                    ' Up to three IBANs or SWIFT codes are joined with commas and the empty ones
                    ' are skipped. For example, mIban "A", mIban2 "" and mIban3 "C" give "A,C".
                    .SetParameterValue("Iban", mIban & IIf(Len(mIban2) > 0, "," & mIban2, "") & IIf(Len(mIban3) > 0, "," & mIban3, ""))
                    .SetParameterValue("Swift", mSwift & IIf(Len(mSwift2) > 0, "," & mSwift2, "") & IIf(Len(mSwift3) > 0, "," & mSwift3, ""))

                    ' This check runs after mOIB was set above, so it decides the final mOIB label
                    ' in this branch.
                    If mDrzava = 2 Then
                        .SetParameterValue("mOIB", ml_string(5553, "ID za DDV :"))
                    Else
                        .SetParameterValue("mOIB", ml_string(15, "OIB:"))
                    End If

                ElseIf GetSetting("Bratenex", "OM", "IspisiNazivFirmeNaA4", "1") = "0" And GetSetting("Bratenex", "OM", "LogoDokPlusTekst", "0") = "1" Then

                    ' In logo-plus-text mode, PageHeaderSection4 is the only one of these header
                    ' sections left visible.
                    .PageHeaderSection5.SectionFormat.EnableSuppress = True
                    .Section2.SectionFormat.EnableSuppress = True
                    .PageHeaderSection4.SectionFormat.EnableSuppress = False
                    ' PageHeaderSection1 is suppressed here only; the first branch leaves its
                    ' state unchanged.
                    .PageHeaderSection1.SectionFormat.EnableSuppress = True

                    .SetParameterValue("NazivKorisnika", mNazivKorisnika)
                    .SetParameterValue("AdresaKorisnika", mAdresaKorisnika)
                    .SetParameterValue("Tel", mTelefon)
                    .SetParameterValue("Fax", mFax)
                    If mZiro = "" Then
                        .SetParameterValue("Ziro", "")
                        .SetParameterValue("mZiro", "")
                    Else
                        .SetParameterValue("Ziro", mZiro)
                        .SetParameterValue("mZiro", ml_string(5043, "TTR:"))
                    End If

                    If mMB = "" Then
                        .SetParameterValue("MB", "")
                        .SetParameterValue("mMB", "")
                    Else
                        .SetParameterValue("MB", mMB)
                        .SetParameterValue("mMB", ml_string(4853, "MŠ:"))
                    End If

                    .SetParameterValue("OIB", mOIB)

                    .SetParameterValue("mTel", ml_string(89, "Telefon:"))
                    .SetParameterValue("mFax", ml_string(23, "Fax:"))
                    .SetParameterValue("mOIB", ml_string(5246, "ID za DDV:"))

                    .SetParameterValue("mIban", ml_string(5043, "TTR:"))

                    .SetParameterValue("mSwift", ml_string(4211, "SWIFT:"))

                    .SetParameterValue("Iban", mIban & IIf(Len(mIban2) > 0, "," & mIban2, "") & IIf(Len(mIban3) > 0, "," & mIban3, ""))
                    .SetParameterValue("Swift", mSwift & IIf(Len(mSwift2) > 0, "," & mSwift2, "") & IIf(Len(mSwift3) > 0, "," & mSwift3, ""))
                    If mDrzava = 2 Then
                        .SetParameterValue("mOIB", ml_string(5553, "ID za DDV :"))
                    Else
                        .SetParameterValue("mOIB", ml_string(15, "OIB:"))
                    End If
                Else
                    ' The mOIB label set here is cleared again a few lines below, because this
                    ' branch empties all company fields.
                    If mDrzava = 2 Then
                        .SetParameterValue("mOIB", ml_string(5553, "ID za DDV :"))
                    Else
                        .SetParameterValue("mOIB", ml_string(15, "OIB:"))
                    End If

                    .SetParameterValue("NazivKorisnika", "")
                    .SetParameterValue("AdresaKorisnika", "")
                    .SetParameterValue("Tel", "")
                    .SetParameterValue("Fax", "")

                    .SetParameterValue("Ziro", "")
                    .SetParameterValue("MB", "")
                    .SetParameterValue("OIB", "")

                    .SetParameterValue("mTel", "")
                    .SetParameterValue("mFax", "")
                    .SetParameterValue("mZiro", "")
                    .SetParameterValue("mMB", "")
                    .SetParameterValue("mOIB", "")

                    .SetParameterValue("mIban", "")
                    .SetParameterValue("mSwift", "")

                    .SetParameterValue("Iban", "")
                    .SetParameterValue("Swift", "")

                End If

                ' Memorandum printing is applied after the header mode and overrides its section
                ' flags. It shows only Section2 and sizes it and PageFooterSection2 from settings.
                ' A height setting of "2" gives 2 × 566.929133858 ≈ 1133.9 height units.
                If GetSetting("Bratenex", "OM", "IspisNaMemorandum", "0") = "1" Then

                    .PageHeaderSection5.SectionFormat.EnableSuppress = True
                    .Section2.SectionFormat.EnableSuppress = False
                    .PageHeaderSection4.SectionFormat.EnableSuppress = True
                    .PageHeaderSection1.SectionFormat.EnableSuppress = True

                    ' Convert.ToInt32 throws if the stored height setting is not an integer. The
                    ' outer Catch then reports the error.
                    .Section2.Height = Convert.ToInt32(GetSetting("Bratenex", "OM", "VisinaMemoranduma", "2")) * 566.929133858
                    .PageFooterSection2.Height = Convert.ToInt32(GetSetting("Bratenex", "OM", "VisinaMemorandumaFooter", "0")) * 566.929133858
                Else
                    ' Without a memorandum, the footer section is given zero height.
                    .Section2.SectionFormat.EnableSuppress = True
                    .PageFooterSection2.Height = 0
                End If


                ' The LogoNaDok check runs last, so it overrides the memorandum and header-mode
                ' flags. For example, with both memorandum and logo on, Section2 ends up
                ' suppressed.
                If GetSetting("Bratenex", "OM", "LogoNaDok", "0") = "1" Then
                    .Section2.SectionFormat.EnableSuppress = True
                    .PageHeaderSection4.SectionFormat.EnableSuppress = True
                    .PageHeaderSection1.SectionFormat.EnableSuppress = True
                    ' The logo header section is shown only when a usable logo was loaded above.
                    If IsNothing(dtLogo) = True Then
                        .PageHeaderSection5.SectionFormat.EnableSuppress = True
                    Else
                        .PageHeaderSection5.SectionFormat.EnableSuppress = False
                    End If
                End If
                ' When mSUSPDV is 0, a notice that the issuer is outside the VAT system is
                ' printed. The notice wording depends on whether the invoice date falls before the
                ' cutoff date in the code.
                If mSUSPDV = 0 Then

                    'fiksna oznaka da je korisnik firmi nije u sustavu PDV-a
                    If dtpDatum.Value < DateSerial(2013, 7, 1) Then
                        .SetParameterValue("NijeUSusPDV", MLString.ml_string(5136, "Obveznik nije u sustavu PDV-a sukladno članku 22.st.1. Zakona o PDV-u"))
                    Else
                        .SetParameterValue("NijeUSusPDV", MLString.ml_string(5137, "Poduzetnik nije u sustavu PDV-a prema čl. 90. Zakona o PDV-u, PDV nije obračunat"))
                    End If
                Else
                    .SetParameterValue("NijeUSusPDV", "")
                End If

                'postavi tekst u oba slučaja
                If dtpDatum.Value < DateSerial(2013, 7, 1) Then
                    .SetParameterValue("R1", ml_string(5158, "R - 1"))
                    .SetParameterValue("NapomenaR2", "")
                Else
                    ' From the cutoff date on, only mR12 = 2 prints the "R - 2" mark with its
                    ' note. Any other value prints neither.
                    If mR12 = 2 Then
                        .SetParameterValue("R1", ml_string(5159, "R - 2"))
                        .SetParameterValue("NapomenaR2", ml_string(5138, "Obračun prema naplaćenoj naknadi, po čl.197 st.4 Pravilnika o PDV-u"))
                    Else
                        .SetParameterValue("R1", "")
                        .SetParameterValue("NapomenaR2", "")
                    End If
                End If

                .SetParameterValue("VrstaRacuna", ml_string(5247, "R A Č U N"))
                .SetParameterValue("MT", cboMT.Text)

                ' The footer info line combines the application version (major.minor.build),
                ' machine name, Windows user and the current timestamp.
                .SetParameterValue("rptInfo", ml_string(3339, " SmartOffice Ver:") & My.Application.Info.Version.Major & "." _
                    & My.Application.Info.Version.Minor & "." & My.Application.Info.Version.Build & ", " & My.Computer.Name _
                    & ", " & My.User.Name & ", " & Format(Date.Now, "dd.MM.yyyy HH:mm:ss"))
                .SetParameterValue("DatumValute", Format(dtpDospijece.Value, "dd.MM.yyyy"))
                ' The internal number is the invoice number and the year, for example "123 / "
                ' followed by nudGodina's value.
                .SetParameterValue("InterniBroj", VPRBroj.ToString & " / " & nudGodina.Value)
                ' The printed invoice number is the invoice number, the cost centre's fiscal mark
                ' from MTFiskalOznaka and the fixed "-88888" suffix, joined by hyphens.
                .SetParameterValue("Broj", VPRBroj.ToString & "-" & MTFiskalOznaka(cboMT.SelectedValue) & "-88888")
                .SetParameterValue("DatumZaklj", dtpDatumZaklj.Value)
                .SetParameterValue("ImeOperatera", gUserName)

                .SetParameterValue("NazivKupca", MT)
                .SetParameterValue("AdresaKupca", TekstUVratima1)
                .SetParameterValue("GradKupca", TekstUVratima2)
                .SetParameterValue("MBKupca", VozilaID)
                .SetParameterValue("OIBKupca", Filijala1)
                .SetParameterValue("kAdresa", ml_string(17, "Adresa:"))
                .SetParameterValue("kMB", ml_string(4853, "MŠ:"))
                If mDrzava = 2 Then
                    .SetParameterValue("kOIB", ml_string(5246, "ID za DDV:"))
                Else
                    .SetParameterValue("kOIB", ml_string(15, "OIB:"))
                End If

                .SetParameterValue("DrzavaKupca", Filijala2)
                ' The payment reference is the two-digit year of the invoice date followed by the
                ' invoice number padded to nine digits. RacunCheckDigit is computed over that same
                ' string and appended. For number 123 the padded part is "000000123".
                .SetParameterValue("PozivNaBroj", Format(dtpDatum.Value, "yy") & Format(VPRBroj, "000000000") & RacunCheckDigit(Format(dtpDatum.Value, "yy") & Format(VPRBroj, "000000000")))
                ' The place of issue is the cost centre's Grad, followed by the closing date and
                ' time.
                .SetParameterValue("MjestoIspisa", Grad & ", " & Format(dtpDatumZaklj.Value, "dd.MM.yyyy HH:mm:ss"))
                .SetParameterValue("DatumIsporuke", Format(dtpDatum.Value, "dd.MM.yyyy"))

                .SetParameterValue("PorukaRacun", PorukaRacun)

                ' Parcel count and weight print only when a delivery is selected. The values come
                ' from the header join, where missing delivery data was already turned into 0.
                If cboIsporuka.SelectedValue <> 0 Then
                    .SetParameterValue("BrojKoleta", ml_string(5548, "Broj koleta  : ") & Format(dsZaglavlje.Rows(0).Item("BrojKoleta"), "##,##0"))
                    .SetParameterValue("UkupnaTezina", ml_string(5549, "Ukupna težina : ") & Format(dsZaglavlje.Rows(0).Item("Tezina"), "##,##0.00"))
                Else
                    .SetParameterValue("BrojKoleta", "")
                    .SetParameterValue("UkupnaTezina", "")
                End If

                ' For a foreign-currency invoice, the exchange rate is read from the header row's
                ' tecaj column and formatted to six decimals.
                If chkDevizni.Checked = True Then
                    .SetParameterValue("TecajIspis", ml_string(5550, "Tečaj : ") & Format(dsZaglavlje.Rows(0).Item("tecaj"), "##,##0.000000"))
                Else
                    .SetParameterValue("TecajIspis", "")
                End If

                ' Any status other than the closed-document text is printed on the invoice, so
                ' drafts and other states are visibly marked.
                If lblStatusDok.Text <> "DOKUMENT ZAKLJUČEN !" Then
                    .SetParameterValue("StatusDokumenta", lblStatusDok.Text)
                Else
                    .SetParameterValue("StatusDokumenta", "")
                End If

                ' The two note boxes are joined with a line break.
                .SetParameterValue("NapomenaG", txtNapomena.Text & vbCrLf & txtNapomena2.Text)
                .SetParameterValue("Footer1", Footer1)
                .SetParameterValue("Footer2", Footer2)
                .SetParameterValue("Footer3", Footer3)
                .SetParameterValue("PodaciORegi", PodaciORegi)
                .SetParameterValue("OslobodjenjeTekst", OslobodjenjeTekst)
                ' With no currency selected the rate is 1, and the TotalValuta1 object is given
                ' zero width so the currency total does not show.
                If cboValuta.SelectedValue <> 0 Then
                    .SetParameterValue("Valuta", cboValuta.Text & " :")
                    .SetParameterValue("Tecaj", nudTecaj.Value)
                Else
                    .SetParameterValue("Valuta", "")
                    .SetParameterValue("Tecaj", 1)
                    rpt.Section4.ReportObjects("TotalValuta1").Width = 0
                End If

            End With
            ' The viewer is shown only after every parameter is set. A parameter missing from the
            ' report would throw before this point and reach the Catch below.
            With frmCR
                .WindowState = FormWindowState.Maximized
                .Show()
            End With
        Catch ex As Exception
            ' On any failure poruka_radim(True) is called, matching the early exit above, and the
            ' exception text is shown under the translated "VP RAČUNI" title.
            poruka_radim(True)
            DevExpress.XtraEditors.XtraMessageBox.Show(ex.Message, ml_string(5517, "VP RAČUNI"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

End Class
