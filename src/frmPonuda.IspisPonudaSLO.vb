' Builds and shows a printed quotation for the record currently on the form, using a Crystal
' Reports document of type rptPonuda_SLO and the frmCR viewer. It reads the partner, the quotation
' header, grouped item lines, per-rate tax totals, the MT row and an optional logo from the
' database. The header's Valuta field and a Yes/No prompt decide whether items and taxes come from
' PonudaValuta or PonudaS. Stored application settings then choose which page-header sections are
' suppressed, whether company details are filled or blanked, and the memorandum heights, and later
' setting blocks override section states set by earlier ones. Any failure clears the busy
' indicator and shows the exception message, and no report opens.
Imports System.Text
Imports ADODB
Imports DevExpress.XtraEditors

Partial Public Class frmPonuda
    Inherits XtraForm

    ''' <summary>
    ''' Takes no arguments and returns nothing: every input comes from form controls (nudID,
    ''' txtPartnerID, cboMT, nudGodina, the date pickers, lblStatusDok and both note boxes) and from
    ''' module-level company fields such as mNazivKorisnika, mZiro and mIban.
    ''' </summary>
    Private Sub IspisPonuda_SLO()
        'ovdje mogu biti dvije vrste ponude - devizna i kunska

        Dim Broj As Long = 0
        ' These three are filled from the MT row and feed the MjestoIspisa and PorukaRacun report
        ' parameters.
        Dim NazivMTRacuna As String = ""
        Dim PTTMTRacuna As String = ""
        Dim PorukaRacun As String = ""
        Dim dtPartner As DataTable = Nothing
        ' Set True by both branches that read PonudaS. It then picks the informative title for R1
        ' and makes the tax totals come from PonudaS instead of PonudaValuta.
        Dim informativna As Boolean = False 'flag koji predstavlja da li je to informativna ponuda ili devizna
        ' The busy indicator and DoEvents are wrapped separately with an empty Catch, so a failure
        ' there does not stop the printing.
        Try
            poruka_radim()
            Application.DoEvents()
        Catch ex As Exception
        End Try

        Try
            ' Val reads only the leading number of the text, so "12abc" gives ID 12, and text with
            ' no leading digits gives 0, which normally matches no partner.
            dtPartner = SelectResult("Select * from Adresar where ID=" & CLng(Val(txtPartnerID.Text)))
            If dtPartner.Rows.Count = 0 Then
                ' The busy indicator is cleared before the message so it does not stay up after
                ' the early exit.
                poruka_radim(True)
                Poruka(ml_string(4848, "NEDOSTAJE PARTNER !"))
                Application.DoEvents()
                Exit Sub
            End If
            ' Rows(0) throws if the quotation row is missing. The outer Catch then clears the
            ' busy indicator and shows the error message.
            Dim dt As DataTable = SelectResult("Select * from PonudaG where ID=" & nudID.Value)
            ' Broj is a Long, so a NULL Broj makes this assignment throw and ends in the error
            ' message.
            Broj = dt.Rows(0)("Broj")
            Dim dtStavke As DataTable 'stavke ili iz PonudaValuta ili iz stavki
            ' A nonzero Valuta marks a foreign-currency quotation. Only then is the user asked,
            ' and the default button is No. No prints the PonudaValuta lines, Yes prints the
            ' PonudaS lines as an informative quotation.
            If dt.Rows(0)("Valuta") <> 0 Then 'radi se o deviznoj ponudi
                ' Both halves of the UNION ALL take the same columns and grouping. Positive
                ' quantities are listed first, then negative ones, and zero-quantity lines appear
                ' in neither half. Iznos is Kolicina*VPC minus Kolicina*RabatIznos, so 3 units at
                ' VPC 10 with RabatIznos 1 give 30 - 3 = 27. A non-empty Sifra is appended to the
                ' name, so name "Vijak" with code "V1" prints "Vijak( V1 )".
                If XtraMessageBox.Show(ml_string(4849, "ISPIS U KUNAMA ?"), ml_string(4850, "PONUDA U DEVIZAMA"), MessageBoxButtons.YesNo, _
                                   MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
                    'ovdje radim realnu ponudu
                    dtStavke = SelectResult(" Select PonudaValuta.ID,PonudaValuta.IDArtikla,sum(PonudaValuta.Kolicina) as Kolicina,PonudaValuta.NC,PonudaValuta.RabatIznos,PonudaValuta.Marza,PonudaValuta.MarzaIznos, " & _
                           " PonudaValuta.PDVID,PonudaValuta.PDVStopa,PonudaValuta.PDVIznos,PonudaValuta.Ambalaza,PonudaValuta.MPC,PonudaValuta.VPC,PonudaValuta.Rabat, " & _
                           " PonudaValuta.FakturnaCijena,PonudaValuta.EAN, case when Artikli.Sifra <> '' then PonudaValuta.NazivArtikla + '( ' + Artikli.Sifra + ' )' else PonudaValuta.NazivArtikla end as NazivArtikla, PonudaValuta.Napomena,PonudaValuta.JMJ" & _
                           ", sum((PonudaValuta.Kolicina*PonudaValuta.VPC)-(PonudaValuta.Kolicina*PonudaValuta.RabatIznos)) as Iznos " & _
                           "from PonudaValuta  inner join Artikli on Artikli.ID = PonudaValuta.IDArtikla where PonudaValuta.ID = " & nudID.Value & " and PonudaValuta.Kolicina>0 " & _
                           " group by PonudaValuta.ID,IDArtikla,MPC,VPC,PDVIznos,NC,Marza,MarzaIznos,PDVID,PDVStopa,Rabat,RabatIznos,FakturnaCijena, EAN, Artikli.Sifra, PonudaValuta.NazivArtikla, Napomena, PonudaValuta.JMJ,PonudaValuta.Ambalaza " & _
                           " UNION ALL " & _
                           " Select PonudaValuta.ID,PonudaValuta.IDArtikla,sum(PonudaValuta.Kolicina) as Kolicina,PonudaValuta.NC,PonudaValuta.RabatIznos,PonudaValuta.Marza,PonudaValuta.MarzaIznos, " & _
                           " PonudaValuta.PDVID,PonudaValuta.PDVStopa,PonudaValuta.PDVIznos,PonudaValuta.Ambalaza,PonudaValuta.MPC,PonudaValuta.VPC,PonudaValuta.Rabat, " & _
                           " PonudaValuta.FakturnaCijena,PonudaValuta.EAN, case when Artikli.Sifra <> '' then PonudaValuta.NazivArtikla + '( ' + Artikli.Sifra + ' )' else PonudaValuta.NazivArtikla end as NazivArtikla, PonudaValuta.Napomena,PonudaValuta.JMJ" & _
                           ", sum((PonudaValuta.Kolicina*PonudaValuta.VPC)-(PonudaValuta.Kolicina*PonudaValuta.RabatIznos)) as Iznos " & _
                           "from PonudaValuta  inner join Artikli on Artikli.ID = PonudaValuta.IDArtikla where PonudaValuta.ID = " & nudID.Value & " and PonudaValuta.Kolicina<0 " & _
                           " group by PonudaValuta.ID,IDArtikla,MPC,VPC,PDVIznos,NC,Marza,MarzaIznos,PDVID,PDVStopa,Rabat,RabatIznos,FakturnaCijena, EAN, Artikli.Sifra, PonudaValuta.NazivArtikla, Napomena, PonudaValuta.JMJ,PonudaValuta.Ambalaza ")
                Else
                    'ponuda u eurima, ali informativna
                    dtStavke = SelectResult(" Select PonudaS.ID,PonudaS.IDArtikla,sum(PonudaS.Kolicina) as Kolicina,PonudaS.NC,PonudaS.RabatIznos,PonudaS.Marza,PonudaS.MarzaIznos, " & _
                           " PonudaS.PDVID,PonudaS.PDVStopa,PonudaS.PDVIznos,PonudaS.Ambalaza,PonudaS.MPC,PonudaS.VPC,PonudaS.Rabat, " & _
                           " PonudaS.FakturnaCijena,PonudaS.EAN, case when Artikli.Sifra <> '' then PonudaS.NazivArtikla + '( ' + Artikli.Sifra + ' )' else PonudaS.NazivArtikla end as NazivArtikla, PonudaS.Napomena,PonudaS.JMJ" & _
                           ", sum((PonudaS.Kolicina*PonudaS.VPC)-(PonudaS.Kolicina*PonudaS.RabatIznos)) as Iznos " & _
                           "from PonudaS  inner join Artikli on Artikli.ID = PonudaS.IDArtikla where PonudaS.ID = " & nudID.Value & " and PonudaS.Kolicina>0 " & _
                           " group by PonudaS.ID,IDArtikla,MPC,VPC,PDVIznos,NC,Marza,MarzaIznos,PDVID,PDVStopa,Rabat,RabatIznos,FakturnaCijena, EAN, Artikli.Sifra, PonudaS.NazivArtikla, Napomena, PonudaS.JMJ,PonudaS.Ambalaza " & _
                           " UNION ALL " & _
                           " Select PonudaS.ID,PonudaS.IDArtikla,sum(PonudaS.Kolicina) as Kolicina,PonudaS.NC,PonudaS.RabatIznos,PonudaS.Marza,PonudaS.MarzaIznos, " & _
                           " PonudaS.PDVID,PonudaS.PDVStopa,PonudaS.PDVIznos,PonudaS.Ambalaza,PonudaS.MPC,PonudaS.VPC,PonudaS.Rabat, " & _
                           " PonudaS.FakturnaCijena,PonudaS.EAN, case when Artikli.Sifra <> '' then PonudaS.NazivArtikla + '( ' + Artikli.Sifra + ' )' else PonudaS.NazivArtikla end as NazivArtikla, PonudaS.Napomena,PonudaS.JMJ" & _
                           ", sum((PonudaS.Kolicina*PonudaS.VPC)-(PonudaS.Kolicina*PonudaS.RabatIznos)) as Iznos " & _
                           "from PonudaS  inner join Artikli on Artikli.ID = PonudaS.IDArtikla where PonudaS.ID = " & nudID.Value & " and PonudaS.Kolicina<0 " & _
                           " group by PonudaS.ID,IDArtikla,MPC,VPC,PDVIznos,NC,Marza,MarzaIznos,PDVID,PDVStopa,Rabat,RabatIznos,FakturnaCijena, EAN, Artikli.Sifra, PonudaS.NazivArtikla, Artikli.Naziv, Napomena, PonudaS.JMJ,PonudaS.Ambalaza ")
                    ' Yes was chosen, so the PonudaS lines print as an informative quotation even
                    ' though the header has a currency.
                    informativna = True
                End If
            Else
                'samo kunska ponuda
                dtStavke = SelectResult(" Select PonudaS.ID,PonudaS.IDArtikla,sum(PonudaS.Kolicina) as Kolicina,PonudaS.NC,PonudaS.RabatIznos,PonudaS.Marza,PonudaS.MarzaIznos, " & _
                       " PonudaS.PDVID,PonudaS.PDVStopa,PonudaS.PDVIznos,PonudaS.Ambalaza,PonudaS.MPC,PonudaS.VPC,PonudaS.Rabat, " & _
                       " PonudaS.FakturnaCijena,PonudaS.EAN, case when Artikli.Sifra <> '' then PonudaS.NazivArtikla + '( ' + Artikli.Sifra + ' )' else PonudaS.NazivArtikla end as NazivArtikla, PonudaS.Napomena,PonudaS.JMJ" & _
                       ", sum((PonudaS.Kolicina*PonudaS.VPC)-(PonudaS.Kolicina*PonudaS.RabatIznos)) as Iznos " & _
                       "from PonudaS  inner join Artikli on Artikli.ID = PonudaS.IDArtikla where PonudaS.ID = " & nudID.Value & " and PonudaS.Kolicina>0 " & _
                       " group by PonudaS.ID,IDArtikla,MPC,VPC,PDVIznos,NC,Marza,MarzaIznos,PDVID,PDVStopa,Rabat,RabatIznos,FakturnaCijena, EAN, Artikli.Sifra, PonudaS.NazivArtikla, Napomena, PonudaS.JMJ,PonudaS.Ambalaza " & _
                       " UNION ALL " & _
                       " Select PonudaS.ID,PonudaS.IDArtikla,sum(PonudaS.Kolicina) as Kolicina,PonudaS.NC,PonudaS.RabatIznos,PonudaS.Marza,PonudaS.MarzaIznos, " & _
                       " PonudaS.PDVID,PonudaS.PDVStopa,PonudaS.PDVIznos,PonudaS.Ambalaza,PonudaS.MPC,PonudaS.VPC,PonudaS.Rabat, " & _
                       " PonudaS.FakturnaCijena,PonudaS.EAN, case when Artikli.Sifra <> '' then PonudaS.NazivArtikla + '( ' + Artikli.Sifra + ' )' else PonudaS.NazivArtikla end as NazivArtikla, PonudaS.Napomena,PonudaS.JMJ" & _
                       ", sum((PonudaS.Kolicina*PonudaS.VPC)-(PonudaS.Kolicina*PonudaS.RabatIznos)) as Iznos " & _
                       "from PonudaS  inner join Artikli on Artikli.ID = PonudaS.IDArtikla where PonudaS.ID = " & nudID.Value & " and PonudaS.Kolicina<0 " & _
                       " group by PonudaS.ID,IDArtikla,MPC,VPC,PDVIznos,NC,Marza,MarzaIznos,PDVID,PDVStopa,Rabat,RabatIznos,FakturnaCijena, EAN, Artikli.Sifra, PonudaS.NazivArtikla, Napomena, PonudaS.JMJ,PonudaS.Ambalaza ")
                ' The Valuta = 0 path also uses PonudaS, so it too gets the informative title and
                ' PonudaS tax totals.
                informativna = True
            End If
            ' A NULL field prints as empty text.
            Dim NazivKupca As String = dtPartner.Rows(0)("NazivTvrtke").ToString
            Dim AdresaKupca As String = dtPartner.Rows(0)("Adresa").ToString
            ' Postal code and city are joined with a single space.
            Dim GradKupca As String = dtPartner.Rows(0)("PTT") & " " & dtPartner.Rows(0)("Grad")
            Dim MBKupca As String = dtPartner.Rows(0)("MB").ToString
            Dim OIBKupca As String = dtPartner.Rows(0)("PB").ToString
            Dim DrzavaKupca As String = dtPartner.Rows(0)("Drzava").ToString

            ' R1 carries the title text into the report's R1 parameter.
            Dim R1 As String = ""
            If informativna Then
                R1 = ml_string(4851, "INFORMATIVNA PONUDBA")
            Else
                R1 = ml_string(4852, "PONUDBA U DEVIZAMA")
            End If

            ' The selected MT must have a matching row, or Rows(0) throws and the error message
            ' follows.
            Dim dtMT As DataTable = SelectResult("Select * from MT where MT=" & cboMT.SelectedValue)
            ' Grad, PTT and PorukaRacun are assigned straight to String variables, so a NULL in
            ' any of them throws here.
            NazivMTRacuna = dtMT.Rows(0)("Grad")
            PTTMTRacuna = dtMT.Rows(0)("PTT")
            PorukaRacun = dtMT.Rows(0)("PorukaRacun")

            Dim dtLogo As DataTable = Nothing
            ' The logo is loaded only when one of the two logo settings is "1". Otherwise dtLogo
            ' stays Nothing and both logo subreports get no data.
            If GetSetting("Bratenex", "OM", "LogoNaDok", "0") = "1" Then
                dtLogo = SelectResult("Select Logo from Config")
                Dim Logo2 As ASCIIEncoding = New ASCIIEncoding
                ' A logo column whose ASCII decoding is exactly four characters long is treated as
                ' no logo. dtLogo is then set back to Nothing, which later also suppresses
                ' PageHeaderSection5 when LogoNaDok is on.
                Dim sLogo As String = Logo2.GetString(dtLogo.Rows(0)("Logo"))
                If Len(sLogo) = 4 Then dtLogo = Nothing
            ElseIf GetSetting("Bratenex", "OM", "LogoDokPlusTekst", "0") = "1" Then
                ' The same load and length check as above, used when only the logo-plus-text
                ' layout is enabled.
                dtLogo = SelectResult("Select Logo from Config")
                Dim Logo2 As ASCIIEncoding = New ASCIIEncoding
                Dim sLogo As String = Logo2.GetString(dtLogo.Rows(0)("Logo"))
                If Len(sLogo) = 4 Then dtLogo = Nothing
            End If

            Dim rpt As New rptPonuda_SLO

            Dim dtPorezi As DataTable
            If informativna Then
                ' Tax totals group the same table the items came from by VAT rate. Osnovica is the
                ' sum of Kolicina*FakturnaCijena, so two lines of 2 x 50 and 1 x 100 at one rate
                ' give 200. These totals are not filtered by quantity sign or zero.
                dtPorezi = SelectResult("select PDVStopa as Stopa, sum(kolicina*FakturnaCijena) as Osnovica, sum(kolicina*PDVIznos) as IznosPoreza from PonudaS where id=" & nudID.Value & " group by PDVStopa")
            Else
                dtPorezi = SelectResult("select PDVStopa as Stopa, sum(kolicina*FakturnaCijena) as Osnovica, sum(kolicina*PDVIznos) as IznosPoreza from PonudaValuta where id=" & nudID.Value & " group by PDVStopa")
            End If

            ' Both logo subreports share the same table, which may be Nothing.
            rpt.Subreports("subrptLogo").SetDataSource(dtLogo)
            rpt.Subreports("subrptMaliLogo").SetDataSource(dtLogo)
            rpt.Subreports("subrptPorezi").SetDataSource(dtPorezi)

            rpt.SetDataSource(dtStavke)

            ' The viewer gets the report object now, but frmCR is shown only after every parameter
            ' below has been set.
            frmCR.CrystalReportViewer1.ReportSource = rpt
            ' Company text without logo-plus-text takes the first branch and logo-plus-text the
            ' second. Both off fall to the Else, which blanks all company fields.
            If GetSetting("Bratenex", "OM", "IspisiNazivFirmeNaA4", "1") = "1" And GetSetting("Bratenex", "OM", "LogoDokPlusTekst", "0") = "0" Then
                ' This layout hides the logo header (5), the memorandum section (2) and the
                ' logo-plus-text header (4) and leaves PageHeaderSection1 as designed. The
                ' memorandum and LogoNaDok blocks below can still change these states.
                rpt.PageHeaderSection5.SectionFormat.EnableSuppress = True
                rpt.Section2.SectionFormat.EnableSuppress = True
                rpt.PageHeaderSection4.SectionFormat.EnableSuppress = True

                rpt.SetParameterValue("NazivKorisnika", mNazivKorisnika)
                rpt.SetParameterValue("AdresaKorisnika", mAdresaKorisnika)
                rpt.SetParameterValue("Tel", mTelefon)
                rpt.SetParameterValue("Fax", mFax)
                ' An empty giro account blanks both the value and its label, so no bare "TRR:"
                ' label prints. The MB block below works the same way.
                If mZiro = "" Then
                    rpt.SetParameterValue("Ziro", "")
                    rpt.SetParameterValue("mZiro", "")
                Else
                    rpt.SetParameterValue("Ziro", mZiro)
                    rpt.SetParameterValue("mZiro", ml_string(4342, "TRR:"))
                End If
                If mMB = "" Then
                    rpt.SetParameterValue("MB", "")
                    rpt.SetParameterValue("mMB", "")
                Else
                    rpt.SetParameterValue("MB", mMB)
                    rpt.SetParameterValue("mMB", ml_string(4853, "MŠ:"))
                End If
                rpt.SetParameterValue("OIB", mOIB)
                rpt.SetParameterValue("mTel", ml_string(89, "Telefon:"))
                rpt.SetParameterValue("mFax", ml_string(23, "Fax:"))
                rpt.SetParameterValue("mOIB", ml_string(4343, "DŠ:"))

                rpt.SetParameterValue("mIban", ml_string(1295, "IBAN:"))
                rpt.SetParameterValue("mSwift", ml_string(4211, "SWIFT:"))


                ' Extra IBANs are appended only when non-empty and separated by commas, so IBANs
                ' "A", "" and "C" print "A,C". SWIFT codes on the next line are joined the same
                ' way.
                rpt.SetParameterValue("Iban", mIban & IIf(Len(mIban2) > 0, "," & mIban2, "") & IIf(Len(mIban3) > 0, "," & mIban3, ""))
                rpt.SetParameterValue("Swift", mSwift & IIf(Len(mSwift2) > 0, "," & mSwift2, "") & IIf(Len(mSwift3) > 0, "," & mSwift3, ""))

            ElseIf GetSetting("Bratenex", "OM", "LogoDokPlusTekst", "0") = "1" Then
                rpt.PageHeaderSection5.SectionFormat.EnableSuppress = True
                rpt.Section2.SectionFormat.EnableSuppress = True
                ' The logo-plus-text layout shows PageHeaderSection4 and hides 1, 2 and 5. The
                ' company fields below are filled as in the first branch.
                rpt.PageHeaderSection4.SectionFormat.EnableSuppress = False
                rpt.PageHeaderSection1.SectionFormat.EnableSuppress = True

                rpt.SetParameterValue("NazivKorisnika", mNazivKorisnika)
                rpt.SetParameterValue("AdresaKorisnika", mAdresaKorisnika)
                rpt.SetParameterValue("Tel", mTelefon)
                rpt.SetParameterValue("Fax", mFax)

                If mZiro = "" Then
                    rpt.SetParameterValue("Ziro", "")
                    rpt.SetParameterValue("mZiro", "")
                Else
                    rpt.SetParameterValue("Ziro", mZiro)
                    rpt.SetParameterValue("mZiro", ml_string(4342, "TRR:"))
                End If
                If mMB = "" Then
                    rpt.SetParameterValue("MB", "")
                    rpt.SetParameterValue("mMB", "")
                Else
                    rpt.SetParameterValue("MB", mMB)
                    rpt.SetParameterValue("mMB", ml_string(4853, "MŠ:"))
                End If
                rpt.SetParameterValue("OIB", mOIB)
                rpt.SetParameterValue("mTel", "Telefon:")
                rpt.SetParameterValue("mFax", ml_string(23, "Fax:"))
                rpt.SetParameterValue("mOIB", ml_string(4343, "DŠ:"))

                rpt.SetParameterValue("mIban", ml_string(1295, "IBAN:"))
                rpt.SetParameterValue("mSwift", ml_string(4211, "SWIFT:"))

                rpt.SetParameterValue("Iban", mIban & IIf(Len(mIban2) > 0, "," & mIban2, "") & IIf(Len(mIban3) > 0, "," & mIban3, ""))
                rpt.SetParameterValue("Swift", mSwift & IIf(Len(mSwift2) > 0, "," & mSwift2, "") & IIf(Len(mSwift3) > 0, "," & mSwift3, ""))

            Else
                ' Company text is turned off. Every company value and label is blanked, but no
                ' section suppression is changed here, so sections keep their designed state
                ' unless the blocks below change them.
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

            ' The memorandum block runs after the company-text blocks, so its suppression settings
            ' replace theirs. It shows only Section2 among sections 5, 2, 4 and 1, and that
            ' section reserves space for preprinted letterhead.
            If GetSetting("Bratenex", "OM", "IspisNaMemorandum", "0") = "1" Then
                rpt.PageHeaderSection5.SectionFormat.EnableSuppress = True
                rpt.Section2.SectionFormat.EnableSuppress = False
                rpt.PageHeaderSection4.SectionFormat.EnableSuppress = True
                rpt.PageHeaderSection1.SectionFormat.EnableSuppress = True
                ' The setting is in centimetres, and 566.929133858 is twips per cm (1440 / 2.54).
                ' For example, 2 cm gives 1133 twips. A non-integer setting such as "2.5" makes
                ' Convert.ToInt32 throw, which ends in the error message.
                rpt.Section2.Height = CInt(Convert.ToInt32(GetSetting("Bratenex", "OM", "VisinaMemoranduma", "2")) * 566.929133858)
                ' The footer height uses the same centimetre-to-twips conversion, and its default
                ' of "0" gives no footer space.
                rpt.PageFooterSection2.Height = CInt(Convert.ToInt32(GetSetting("Bratenex", "OM", "VisinaMemorandumaFooter", "0")) * 566.929133858)
            Else
                ' Without memorandum, Section2 is hidden and the footer reserve is set to zero.
                rpt.Section2.SectionFormat.EnableSuppress = True
                rpt.PageFooterSection2.Height = 0
            End If

            ' This block runs last, so with LogoNaDok on it overrides the memorandum layout by
            ' hiding Section2, 4 and 1. PageHeaderSection5 then shows only if a logo was loaded
            ' and passed the length check. With memorandum also on, the memorandum heights set
            ' above are kept.
            If GetSetting("Bratenex", "OM", "LogoNaDok", "0") = "1" Then
                rpt.Section2.SectionFormat.EnableSuppress = True
                rpt.PageHeaderSection4.SectionFormat.EnableSuppress = True
                rpt.PageHeaderSection1.SectionFormat.EnableSuppress = True

                If IsNothing(dtLogo) Then
                    rpt.PageHeaderSection5.SectionFormat.EnableSuppress = True
                Else
                    rpt.PageHeaderSection5.SectionFormat.EnableSuppress = False
                End If
            End If

            ' cboMT.Text, the displayed text of the combo, is printed here, while
            ' cboMT.SelectedValue was used for the MT query.
            rpt.SetParameterValue("MT", cboMT.Text)
            ' The footer info combines the program version (major.minor.build), machine name,
            ' Windows user and print time.
            rpt.SetParameterValue("rptInfo", ml_string(3339, " SmartOffice Ver:") & My.Application.Info.Version.Major & "." & _
                              My.Application.Info.Version.Minor & "." & My.Application.Info.Version.Build & ", " & _
                              My.Computer.Name & ", " & My.User.Name & ", " & Format(Date.Now, "dd.MM.yyyy HH:mm:ss"))
            rpt.SetParameterValue("DatumValute", Format(dtpVrijediDo.Value, "dd.MM.yyyy"))
            ' The quotation number prints as "Broj / year", so Broj 57 prints as "57 / " followed
            ' by the year field.
            rpt.SetParameterValue("Broj", (Broj.ToString & " / " & nudGodina.Value).ToString)
            rpt.SetParameterValue("ImeOperatera", gUserName)
            rpt.SetParameterValue("R1", R1)
            rpt.SetParameterValue("NazivKupca", NazivKupca)
            rpt.SetParameterValue("AdresaKupca", AdresaKupca)
            rpt.SetParameterValue("GradKupca", GradKupca)
            rpt.SetParameterValue("MBKupca", MBKupca)
            rpt.SetParameterValue("OIBKupca", OIBKupca)
            rpt.SetParameterValue("kAdresa", ml_string(17, "Adresa:"))
            rpt.SetParameterValue("kMB", ml_string(4853, "MŠ:"))
            rpt.SetParameterValue("kOIB", ml_string(4343, "DŠ:"))
            rpt.SetParameterValue("DrzavaKupca", DrzavaKupca)
            ' The payment reference is the two-digit year of dtpDatum plus Broj padded to nine
            ' digits, for example "24" & "000000057". RacunCheckDigit is computed on that same
            ' string and appended at the end.
            rpt.SetParameterValue("PozivNaBroj", Format(dtpDatum.Value, "yy") & Format(Broj, "000000000") & RacunCheckDigit(Format(dtpDatum.Value, "yy") & Format(Broj, "000000000")))
            ' The MT city and the document date form the place-and-date line.
            rpt.SetParameterValue("MjestoIspisa", NazivMTRacuna & ", " & Format(dtpDatum.Value, "dd.MM.yyyy"))
            rpt.SetParameterValue("DatumZaklj", dtpDatumZaklj.Value)


            rpt.SetParameterValue("PorukaRacun", PorukaRacun)
            ' A closed document prints no status. Any other status text on the label is printed as
            ' is.
            If lblStatusDok.Text <> ml_string(3337, "DOKUMENT ZAKLJUČEN !") Then
                rpt.SetParameterValue("StatusDokumenta", lblStatusDok.Text)
            Else
                rpt.SetParameterValue("StatusDokumenta", "")
            End If

            ' The two note boxes are joined by a line break, so two empty boxes still pass a
            ' single newline.
            rpt.SetParameterValue("NapomenaG", txtNapomena.Text & vbNewLine & txtNapomena2.Text)

            ' The viewer is opened maximized only after all parameters are set, and only if
            ' nothing above threw.
            frmCR.WindowState = FormWindowState.Maximized
            frmCR.Show()

        Catch ex As Exception
            ' Any failure above clears the busy indicator and shows the error message. No report
            ' opens.
            poruka_radim(True)
            ' Exit Sub ends the routine here, so frmCR is not shown after an error.
            Poruka(ex.Message)
            Exit Sub
        End Try


    End Sub

End Class
