' Builds and shows a printable offer as a Crystal Reports document. It reads the customer from
' Adresar, the offer header from PonudaG, and the offer lines from either PonudaS or PonudaValuta.
' It then reads the cost-centre row from MT and, if a setting asks for it, the logo from Config.
' These tables feed the rptPonuda report and its three subreports. Registry settings from
' GetSetting decide which header sections are visible and whether the issuer's details are
' printed. Form fields and module-level values fill the report parameters, and the finished report
' is shown maximized in frmCR.
Imports System.Text
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports System.Data.OracleClient
Imports System.Data.Odbc
Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports.Engine

Partial Public Class frmPonuda
    Inherits DevExpress.XtraEditors.XtraForm


#Region "Ispis"

    ''' <summary>
    ''' Builds and shows the offer report for the record in nudID. Any exception after the customer
    ''' check ends the method through the final Catch, which shows its message.
    ''' </summary>
    Private Sub IspisPonuda()
        Dim ds As DataTable = Nothing
        Dim ll_broj As Long
        Dim ls_nazivmt As String
        Dim ls_poslovnica As String
        Dim ls_PorukaRacun As String
        Dim dtRN As DataTable
        Dim dtTemp As DataTable
        Dim dtMT As DataTable
        Dim IspisUkune As Boolean
        ' True when the offer lines come from PonudaS. It picks the report title (lv_r1) and the
        ' table that feeds the tax subreport, so the lines and the tax summary always come from
        ' the same table.
        Dim pStopa As Boolean = False


        ll_broj = 0
        ls_nazivmt = ""
        ls_poslovnica = ""
        ls_PorukaRacun = ""

        ' Errors from this call and from DoEvents are swallowed, so the print goes on. Each exit
        ' path later calls poruka_radim with True before its message.
        Try
            poruka_radim(False, "", "")
            Application.DoEvents()
        Catch ex As Exception
        End Try
        Try
            ' Val turns non-numeric text into 0, so an empty or invalid partner field queries
            ' ID=0. That normally finds no row and takes the missing-partner exit below.
            ds = SelectResult("Select * from Adresar where ID=" & CLng(Val(txtPartnerID.Text)), Nothing, True)

            If ds.Rows.Count = 0 Then
                poruka_radim(True, "", "")
                Poruka(MLString.ml_string(4848, "NEDOSTAJE PARTNER !"))
                Application.DoEvents()
                Exit Sub
            End If

            ' If no PonudaG row exists, Rows(0) throws and the outer Catch ends the print with
            ' the error message.
            dtRN = SelectResult("Select * from PonudaG where ID=" & nudID.Value, Nothing, True)

            ' A DBNull Broj makes CLng throw, and the print ends in the Catch.
            ll_broj = CLng(dtRN.Rows(0).Item("Broj"))

            ' Only an offer whose Valuta is non-zero asks the question. Any other offer skips it
            ' and prints from PonudaS with pStopa True.
            If dtRN.Rows(0).Item("Valuta") <> 0 Then

                ' IspisUkune is True when the user answers No, and No is also the default button.
                ' No loads PonudaValuta lines and leaves pStopa False. Yes loads PonudaS lines and
                ' sets pStopa True.
                IspisUkune = DevExpress.XtraEditors.XtraMessageBox.Show(MLString.ml_string(4849, "ISPIS U KUNAMA ?"), MLString.ml_string(4850, "PONUDA U DEVIZAMA"), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No
                If IspisUkune = True Then
                    ' Both halves of the UNION ALL take only non-zero quantities: the first takes
                    ' quantities above 0, the second below 0, and lines with 0 are dropped.
                    ' Grouping by every non-summed column merges lines with equal article, prices,
                    ' tax, discount, note and unit. The inner join drops lines whose IDArtikla is
                    ' not in Artikli. Iznos sums Kolicina*VPC - Kolicina*RabatIznos; for two equal
                    ' lines of Kolicina 2, VPC 10 and RabatIznos 1, the result is Kolicina 4 and
                    ' Iznos 36.
                    dtTemp = SelectResult(" Select PonudaValuta.ID" & _
",PonudaValuta.IDArtikla" & _
",sum(PonudaValuta.Kolicina) as Kolicina" & _
",PonudaValuta.NC" & _
",PonudaValuta.RabatIznos" & _
",PonudaValuta.Marza" & _
",PonudaValuta.MarzaIznos" & _
",  PonudaValuta.PDVID" & _
",PonudaValuta.PDVStopa" & _
",PonudaValuta.PDVIznos" & _
",PonudaValuta.Ambalaza" & _
",PonudaValuta.MPC" & _
",PonudaValuta.VPC" & _
",PonudaValuta.Rabat" & _
",  PonudaValuta.FakturnaCijena" & _
",PonudaValuta.EAN" & _
", case when Artikli.Sifra <> '' then PonudaValuta.NazivArtikla + '( ' + Artikli.Sifra + ' )' else PonudaValuta.NazivArtikla end as NazivArtikla" & _
", PonudaValuta.Napomena" & _
",PonudaValuta.JMJ" & _
", sum((PonudaValuta.Kolicina*PonudaValuta.VPC)-(PonudaValuta.Kolicina*PonudaValuta.RabatIznos)) as Iznos" & _
" from PonudaValuta " & _
" inner join Artikli on Artikli.ID = PonudaValuta.IDArtikla" & _
" where PonudaValuta.ID = " & nudID.Value & _
" and PonudaValuta.Kolicina>0 " & _
" group by PonudaValuta.ID,IDArtikla,MPC,VPC,PDVIznos,NC,Marza,MarzaIznos,PDVID,PDVStopa,Rabat,RabatIznos,FakturnaCijena, EAN, Artikli.Sifra, PonudaValuta.NazivArtikla, Napomena, PonudaValuta.JMJ,PonudaValuta.Ambalaza " & _
" UNION ALL " & _
" Select PonudaValuta.ID" & _
",PonudaValuta.IDArtikla" & _
",sum(PonudaValuta.Kolicina) as Kolicina" & _
",PonudaValuta.NC" & _
",PonudaValuta.RabatIznos" & _
",PonudaValuta.Marza" & _
",PonudaValuta.MarzaIznos" & _
",  PonudaValuta.PDVID" & _
",PonudaValuta.PDVStopa" & _
",PonudaValuta.PDVIznos" & _
",PonudaValuta.Ambalaza" & _
",PonudaValuta.MPC" & _
",PonudaValuta.VPC" & _
",PonudaValuta.Rabat" & _
",  PonudaValuta.FakturnaCijena" & _
",PonudaValuta.EAN" & _
", case when Artikli.Sifra <> '' then PonudaValuta.NazivArtikla + '( ' + Artikli.Sifra + ' )' else PonudaValuta.NazivArtikla end as NazivArtikla" & _
", PonudaValuta.Napomena" & _
",PonudaValuta.JMJ" & _
", sum((PonudaValuta.Kolicina*PonudaValuta.VPC)-(PonudaValuta.Kolicina*PonudaValuta.RabatIznos)) as Iznos" & _
" from PonudaValuta " & _
" inner join Artikli on Artikli.ID = PonudaValuta.IDArtikla" & _
" where PonudaValuta.ID = " & nudID.Value & _
" and PonudaValuta.Kolicina<0 " & _
" group by PonudaValuta.ID,IDArtikla,MPC,VPC,PDVIznos,NC,Marza,MarzaIznos,PDVID,PDVStopa,Rabat,RabatIznos,FakturnaCijena, EAN, Artikli.Sifra, PonudaValuta.NazivArtikla, Napomena, PonudaValuta.JMJ,PonudaValuta.Ambalaza " _
, Nothing, True)
                Else
                    ' Same shape as the PonudaValuta query, read from PonudaS. When Sifra is
                    ' non-empty, the name gets the code in parentheses, so "Vijak" with Sifra "A1"
                    ' becomes "Vijak( A1 )". A NULL Sifra fails the <> test and leaves the bare
                    ' name.
                    dtTemp = SelectResult(" Select PonudaS.ID" & _
    ",PonudaS.IDArtikla" & _
    ",sum(PonudaS.Kolicina) as Kolicina" & _
    ",PonudaS.NC" & _
    ",PonudaS.RabatIznos" & _
    ",PonudaS.Marza" & _
    ",PonudaS.MarzaIznos" & _
    ",  PonudaS.PDVID" & _
    ",PonudaS.PDVStopa" & _
    ",PonudaS.PDVIznos" & _
    ",PonudaS.Ambalaza" & _
    ",PonudaS.MPC" & _
    ",PonudaS.VPC" & _
    ",PonudaS.Rabat" & _
    ",  PonudaS.FakturnaCijena" & _
    ",PonudaS.EAN" & _
    ", case when Artikli.Sifra <> '' then PonudaS.NazivArtikla + '( ' + Artikli.Sifra + ' )' else PonudaS.NazivArtikla end as NazivArtikla" & _
    ", PonudaS.Napomena" & _
    ",PonudaS.JMJ" & _
    ", sum((PonudaS.Kolicina*PonudaS.VPC)-(PonudaS.Kolicina*PonudaS.RabatIznos)) as Iznos" & _
    " from PonudaS " & _
    " inner join Artikli on Artikli.ID = PonudaS.IDArtikla" & _
     " where PonudaS.ID = " & nudID.Value & _
    " and PonudaS.Kolicina>0 " & _
    " group by PonudaS.ID,IDArtikla,MPC,VPC,PDVIznos,NC,Marza,MarzaIznos,PDVID,PDVStopa,Rabat,RabatIznos,FakturnaCijena, EAN, Artikli.Sifra, PonudaS.NazivArtikla, Napomena, PonudaS.JMJ,PonudaS.Ambalaza " & _
    " UNION ALL " & _
    " Select PonudaS.ID" & _
    ",PonudaS.IDArtikla" & _
    ",sum(PonudaS.Kolicina) as Kolicina" & _
    ",PonudaS.NC" & _
    ",PonudaS.RabatIznos" & _
    ",PonudaS.Marza" & _
    ",PonudaS.MarzaIznos" & _
    ",  PonudaS.PDVID" & _
    ",PonudaS.PDVStopa" & _
    ",PonudaS.PDVIznos" & _
    ",PonudaS.Ambalaza" & _
    ",PonudaS.MPC" & _
    ",PonudaS.VPC" & _
    ",PonudaS.Rabat" & _
    ",  PonudaS.FakturnaCijena" & _
    ",PonudaS.EAN" & _
    ", case when Artikli.Sifra <> '' then PonudaS.NazivArtikla + '( ' + Artikli.Sifra + ' )' else PonudaS.NazivArtikla end as NazivArtikla" & _
    ", PonudaS.Napomena" & _
    ",PonudaS.JMJ" & _
    ", sum((PonudaS.Kolicina*PonudaS.VPC)-(PonudaS.Kolicina*PonudaS.RabatIznos)) as Iznos" & _
    " from PonudaS " & _
    " inner join Artikli on Artikli.ID = PonudaS.IDArtikla" & _
     " where PonudaS.ID = " & nudID.Value & _
    " and PonudaS.Kolicina<0 " & _
    " group by PonudaS.ID,IDArtikla,MPC,VPC,PDVIznos,NC,Marza,MarzaIznos,PDVID,PDVStopa,Rabat,RabatIznos,FakturnaCijena, EAN, Artikli.Sifra, PonudaS.NazivArtikla, Napomena, PonudaS.JMJ,PonudaS.Ambalaza " _
    , Nothing, True)
                    ' Marks the lines as coming from PonudaS, for the title and tax subreport
                    ' choices below.
                    pStopa = True
                End If
            Else

                ' Taken when Valuta is 0: same PonudaS query as the Yes answer above, with no
                ' question asked.
                dtTemp = SelectResult(" Select PonudaS.ID" & _
",PonudaS.IDArtikla" & _
",sum(PonudaS.Kolicina) as Kolicina" & _
",PonudaS.NC" & _
",PonudaS.RabatIznos" & _
",PonudaS.Marza" & _
",PonudaS.MarzaIznos" & _
",  PonudaS.PDVID" & _
",PonudaS.PDVStopa" & _
",PonudaS.PDVIznos" & _
",PonudaS.Ambalaza" & _
",PonudaS.MPC" & _
",PonudaS.VPC" & _
",PonudaS.Rabat" & _
",  PonudaS.FakturnaCijena" & _
",PonudaS.EAN" & _
", case when Artikli.Sifra <> '' then PonudaS.NazivArtikla + '( ' + Artikli.Sifra + ' )' else PonudaS.NazivArtikla end as NazivArtikla" & _
", PonudaS.Napomena" & _
",PonudaS.JMJ" & _
", sum((PonudaS.Kolicina*PonudaS.VPC)-(PonudaS.Kolicina*PonudaS.RabatIznos)) as Iznos" & _
" from PonudaS " & _
" inner join Artikli on Artikli.ID = PonudaS.IDArtikla" & _
 " where PonudaS.ID = " & nudID.Value & _
" and PonudaS.Kolicina>0 " & _
" group by PonudaS.ID,IDArtikla,MPC,VPC,PDVIznos,NC,Marza,MarzaIznos,PDVID,PDVStopa,Rabat,RabatIznos,FakturnaCijena, EAN, Artikli.Sifra, PonudaS.NazivArtikla, Napomena, PonudaS.JMJ,PonudaS.Ambalaza " & _
" UNION ALL " & _
" Select PonudaS.ID" & _
",PonudaS.IDArtikla" & _
",sum(PonudaS.Kolicina) as Kolicina" & _
",PonudaS.NC" & _
",PonudaS.RabatIznos" & _
",PonudaS.Marza" & _
",PonudaS.MarzaIznos" & _
",  PonudaS.PDVID" & _
",PonudaS.PDVStopa" & _
",PonudaS.PDVIznos" & _
",PonudaS.Ambalaza" & _
",PonudaS.MPC" & _
",PonudaS.VPC" & _
",PonudaS.Rabat" & _
",  PonudaS.FakturnaCijena" & _
",PonudaS.EAN" & _
", case when Artikli.Sifra <> '' then PonudaS.NazivArtikla + '( ' + Artikli.Sifra + ' )' else PonudaS.NazivArtikla end as NazivArtikla" & _
", PonudaS.Napomena" & _
",PonudaS.JMJ" & _
", sum((PonudaS.Kolicina*PonudaS.VPC)-(PonudaS.Kolicina*PonudaS.RabatIznos)) as Iznos" & _
" from PonudaS " & _
" inner join Artikli on Artikli.ID = PonudaS.IDArtikla" & _
 " where PonudaS.ID = " & nudID.Value & _
" and PonudaS.Kolicina<0 " & _
" group by PonudaS.ID,IDArtikla,MPC,VPC,PDVIznos,NC,Marza,MarzaIznos,PDVID,PDVStopa,Rabat,RabatIznos,FakturnaCijena, EAN, Artikli.Sifra, PonudaS.NazivArtikla, Napomena, PonudaS.JMJ,PonudaS.Ambalaza " _
, Nothing, True)
                pStopa = True
            End If


            ' A NULL field prints as empty text.
            Dim lv_nazivkupca As String = CStr(ds.Rows(0).Item("NazivTvrtke").ToString)
            ' These values are read from the customer row and passed as report parameters further
            ' down.
            Dim lv_adresakupca As String = CStr(ds.Rows(0).Item("Adresa").ToString)
            ' Joins PTT and Grad with one space, so "21000" and "Split" give "21000 Split".
            Dim lv_gradkupca As String = CStr(ds.Rows(0).Item("PTT") & " " & ds.Rows(0).Item("Grad"))
            Dim lv_mbkupca As String = CStr(ds.Rows(0).Item("MB").ToString)
            Dim lv_oibkupca As String = CStr(ds.Rows(0).Item("PB").ToString)
            Dim lv_drzavakupca As String = CStr(ds.Rows(0).Item("Drzava").ToString)

            Dim lv_r1 As String = ""
            ' pStopa True gives the INFORMATIVNA PONUDA title. Only the PonudaValuta path leaves
            ' it False and gets the PONUDA U DEVIZAMA title.
            If pStopa = True Then
                lv_r1 = MLString.ml_string(4854, "INFORMATIVNA PONUDA")
            Else
                lv_r1 = MLString.ml_string(4850, "PONUDA U DEVIZAMA")
            End If


            ' A missing MT row makes Rows(0) throw and ends the print with the error message.
            dtMT = SelectResult("Select * from MT where MT=" & cboMT.SelectedValue, Nothing, True)

            ' CStr on a DBNull field throws. A NULL Grad, PTT or PorukaRacun therefore ends the
            ' print in the Catch.
            ls_nazivmt = CStr(dtMT.Rows(0).Item("Grad"))
            ls_poslovnica = CStr(dtMT.Rows(0).Item("PTT"))
            ls_PorukaRacun = CStr(dtMT.Rows(0).Item("PorukaRacun"))

            Dim dtLogo As DataTable = Nothing
            ' LogoNaDok is checked first. LogoDokPlusTekst loads the logo only when LogoNaDok is
            ' not "1". Both branches run the same steps. An empty Config table makes Rows(0)
            ' throw.
            If GetSetting("Bratenex", "OM", "LogoNaDok", "0") = "1" Then
                dtLogo = SelectResult("Select Logo from Config", Nothing, True)
                Dim encoding As New System.Text.ASCIIEncoding()
                ' ASCII decoding yields one character per byte, so Len(s) equals the stored byte
                ' count. A 4-byte Logo value is treated as no logo, and dtLogo becomes Nothing.
                Dim s As String = encoding.GetString(dtLogo.Rows(0).Item("Logo"))
                If Len(s) = 4 Then
                    dtLogo = Nothing
                End If
            ElseIf GetSetting("Bratenex", "OM", "LogoDokPlusTekst", "0") = "1" Then
                dtLogo = SelectResult("Select Logo from Config", Nothing, True)
                Dim encoding As New System.Text.ASCIIEncoding()
                Dim s As String = encoding.GetString(dtLogo.Rows(0).Item("Logo"))
                If Len(s) = 4 Then
                    dtLogo = Nothing
                End If
            End If

            ' Section and parameter names used below come from the rptPonuda design. Renaming a
            ' section or parameter there breaks the matching line here.
            Dim cr As New rptPonuda()

            Dim dtPDV As DataTable

            ' The tax summary groups by PDVStopa and reads the same table as the lines. Osnovica
            ' and IznosPoreza multiply each line's quantity by its unit base and unit tax. For
            ' example, 3 units with FakturnaCijena 10 and PDVIznos 2.5 add 30 and 7.5 to their
            ' rate's row.
            If pStopa = True Then

                dtPDV = SelectResult("select PDVStopa as Stopa, sum(kolicina*FakturnaCijena) as Osnovica, sum(kolicina*PDVIznos) as IznosPoreza from PonudaS where id=" & nudID.Value & " group by PDVStopa", Nothing, True)

            Else

                dtPDV = SelectResult("select PDVStopa as Stopa, sum(kolicina*FakturnaCijena) as Osnovica, sum(kolicina*PDVIznos) as IznosPoreza from PonudaValuta where id=" & nudID.Value & " group by PDVStopa", Nothing, True)

            End If

            ' Both logo subreports get the same table, which stays Nothing when no logo was loaded
            ' or the stored value was 4 bytes long.
            cr.Subreports("subrptLogo").SetDataSource(dtLogo)
            cr.Subreports("subrptMaliLogo").SetDataSource(dtLogo)
            cr.Subreports("subrptPorezi").SetDataSource(dtPDV)

            cr.SetDataSource(dtTemp)

            ' The viewer holds a reference to this report object, so the parameters set below
            ' still reach it before frmCR is shown at the end.
            frmCR.CrystalReportViewer1.ReportSource = cr

            ' Prints the issuer's details when IspisiNazivFirmeNaA4 is "1" (its default) and
            ' LogoDokPlusTekst is "0". The memorandum and LogoNaDok blocks further down can
            ' override the section visibility set here.
            If GetSetting("Bratenex", "OM", "IspisiNazivFirmeNaA4", "1") = "1" And GetSetting("Bratenex", "OM", "LogoDokPlusTekst", "0") = "0" Then
                cr.PageHeaderSection5.SectionFormat.EnableSuppress = True
                cr.Section2.SectionFormat.EnableSuppress = True
                cr.PageHeaderSection4.SectionFormat.EnableSuppress = True

                cr.SetParameterValue("NazivKorisnika", mNazivKorisnika)
                cr.SetParameterValue("AdresaKorisnika", mAdresaKorisnika)
                cr.SetParameterValue("Tel", mTelefon)
                cr.SetParameterValue("Fax", mFax)
                ' An empty giro account also blanks its label, so no label prints without a value.
                ' MB is handled the same way below.
                If mZiro = "" Then
                    cr.SetParameterValue("Ziro", "")
                    cr.SetParameterValue("mZiro", "")
                Else
                    cr.SetParameterValue("Ziro", mZiro)
                    cr.SetParameterValue("mZiro", MLString.ml_string(1298, "Žiro račun:"))
                End If
                If mMB = "" Then
                    cr.SetParameterValue("MB", "")
                    cr.SetParameterValue("mMB", "")
                Else
                    cr.SetParameterValue("MB", mMB)
                    cr.SetParameterValue("mMB", MLString.ml_string(3393, "MB:"))
                End If
                cr.SetParameterValue("OIB", mOIB)
                cr.SetParameterValue("mTel", MLString.ml_string(89, "Telefon:"))
                cr.SetParameterValue("mFax", MLString.ml_string(23, "Fax:"))
                cr.SetParameterValue("mOIB", MLString.ml_string(15, "OIB:"))
                cr.SetParameterValue("mIban", MLString.ml_string(1295, "IBAN:"))
                cr.SetParameterValue("mSwift", MLString.ml_string(4211, "SWIFT:"))
                ' Joins the non-empty extra IBANs with commas. mIban "A", an empty mIban2 and
                ' mIban3 "C" give "A,C". Swift is built the same way.
                cr.SetParameterValue("Iban", mIban & IIf(Len(mIban2) > 0, "," + mIban2, "") & IIf(Len(mIban3) > 0, "," + mIban3, ""))
                cr.SetParameterValue("Swift", mSwift & IIf(Len(mSwift2) > 0, "," + mSwift2, "") & IIf(Len(mSwift3) > 0, "," + mSwift3, ""))

                ' This later call replaces the mOIB label set just above. The Drzava setting
                ' therefore decides whether "PIB:" or "OIB:" prints.
                If GetSetting("Bratenex", "OM", "Drzava", "0") = "1" Then
                    cr.SetParameterValue("mOIB", "PIB:")
                Else
                    cr.SetParameterValue("mOIB", "OIB:")
                End If

            ElseIf GetSetting("Bratenex", "OM", "LogoDokPlusTekst", "0") = "1" Then
                cr.PageHeaderSection5.SectionFormat.EnableSuppress = True
                cr.Section2.SectionFormat.EnableSuppress = True
                cr.PageHeaderSection4.SectionFormat.EnableSuppress = False
                cr.PageHeaderSection1.SectionFormat.EnableSuppress = True

                cr.SetParameterValue("NazivKorisnika", mNazivKorisnika)
                cr.SetParameterValue("AdresaKorisnika", mAdresaKorisnika)
                cr.SetParameterValue("Tel", mTelefon)
                cr.SetParameterValue("Fax", mFax)
                If mZiro = "" Then
                    cr.SetParameterValue("Ziro", "")
                    cr.SetParameterValue("mZiro", "")
                Else
                    cr.SetParameterValue("Ziro", mZiro)
                    cr.SetParameterValue("mZiro", MLString.ml_string(1298, "Žiro račun:"))
                End If
                If mMB = "" Then
                    cr.SetParameterValue("MB", "")
                    cr.SetParameterValue("mMB", "")
                Else
                    cr.SetParameterValue("MB", mMB)
                    cr.SetParameterValue("mMB", MLString.ml_string(3393, "MB:"))
                End If
                cr.SetParameterValue("OIB", mOIB)
                cr.SetParameterValue("mTel", MLString.ml_string(89, "Telefon:"))
                cr.SetParameterValue("mFax", "Fax:")
                cr.SetParameterValue("mOIB", MLString.ml_string(15, "OIB:"))
                cr.SetParameterValue("mIban", MLString.ml_string(1295, "IBAN:"))
                cr.SetParameterValue("mSwift", MLString.ml_string(4211, "SWIFT:"))
                cr.SetParameterValue("Iban", mIban & IIf(Len(mIban2) > 0, "," + mIban2, "") & IIf(Len(mIban3) > 0, "," + mIban3, ""))
                cr.SetParameterValue("Swift", mSwift & IIf(Len(mSwift2) > 0, "," + mSwift2, "") & IIf(Len(mSwift3) > 0, "," + mSwift3, ""))

                If GetSetting("Bratenex", "OM", "Drzava", "0") = "1" Then
                    cr.SetParameterValue("mOIB", MLString.ml_string(3302, "PIB:"))
                Else
                    cr.SetParameterValue("mOIB", MLString.ml_string(15, "OIB:"))
                End If
            Else
                If GetSetting("Bratenex", "OM", "Drzava", "0") = "1" Then
                    cr.SetParameterValue("mOIB", MLString.ml_string(3302, "PIB:"))
                Else
                    cr.SetParameterValue("mOIB", MLString.ml_string(15, "OIB:"))
                End If
                cr.SetParameterValue("NazivKorisnika", "")
                cr.SetParameterValue("AdresaKorisnika", "")
                cr.SetParameterValue("Tel", "")
                cr.SetParameterValue("Fax", "")
                cr.SetParameterValue("Ziro", "")
                cr.SetParameterValue("MB", "")
                cr.SetParameterValue("OIB", "")
                cr.SetParameterValue("mTel", "")
                cr.SetParameterValue("mFax", "")
                cr.SetParameterValue("mZiro", "")
                cr.SetParameterValue("mMB", "")
                ' This call comes after the Drzava choice above, so mOIB ends up empty in this
                ' branch.
                cr.SetParameterValue("mOIB", "")
                cr.SetParameterValue("mIban", "")
                cr.SetParameterValue("mSwift", "")
                cr.SetParameterValue("Iban", "")
                cr.SetParameterValue("Swift", "")

            End If

            ' Runs after the issuer block and overrides its section choices. With
            ' IspisNaMemorandum on, only Section2 of these headers stays visible.
            If GetSetting("Bratenex", "OM", "IspisNaMemorandum", "0") = "1" Then
                cr.PageHeaderSection5.SectionFormat.EnableSuppress = True
                cr.Section2.SectionFormat.EnableSuppress = False
                cr.PageHeaderSection4.SectionFormat.EnableSuppress = True
                cr.PageHeaderSection1.SectionFormat.EnableSuppress = True
                ' Heights are set in twips; 566.929133858 is 1440/2.54, the twips in one
                ' centimetre. The default "2" gives about 1134 twips. A non-integer setting makes
                ' Convert.ToInt32 throw, and the print ends in the Catch.
                cr.Section2.Height = Convert.ToInt32(GetSetting("Bratenex", "OM", "VisinaMemoranduma", "2")) * 566.929133858
                cr.PageFooterSection2.Height = Convert.ToInt32(GetSetting("Bratenex", "OM", "VisinaMemorandumaFooter", "0")) * 566.929133858
            Else
                ' Without a memorandum, Section2 is hidden and the memorandum footer takes no
                ' space.
                cr.Section2.SectionFormat.EnableSuppress = True
                cr.PageFooterSection2.Height = 0
            End If
            ' This block runs last, so LogoNaDok overrides both blocks above. PageHeaderSection5
            ' is the only one of these headers left visible, and only when a logo was actually
            ' loaded.
            If GetSetting("Bratenex", "OM", "LogoNaDok", "0") = "1" Then
                cr.Section2.SectionFormat.EnableSuppress = True
                cr.PageHeaderSection4.SectionFormat.EnableSuppress = True
                cr.PageHeaderSection1.SectionFormat.EnableSuppress = True
                If IsNothing(dtLogo) Then
                    cr.PageHeaderSection5.SectionFormat.EnableSuppress = True
                Else
                    cr.PageHeaderSection5.SectionFormat.EnableSuppress = False
                End If
            End If


            ' Column and total captions are localized through MLString, which is given the default
            ' text for each caption.
            cr.SetParameterValue("mBrojPonude", MLString.ml_string(6454, "Broj ponude:"))
            cr.SetParameterValue("mMT", MLString.ml_string(55, "Mjesto troška:"))
            cr.SetParameterValue("mDatum", MLString.ml_string(96, "Datum:"))
            cr.SetParameterValue("mVrijediDo", MLString.ml_string(1432, "Vrijedi do:"))
            cr.SetParameterValue("mDatumZakljucenja", MLString.ml_string(880, "Datum zaključenja:"))


            cr.SetParameterValue("mRB", MLString.ml_string(57, "RB"))
            cr.SetParameterValue("mEAN", MLString.ml_string(6455, "Ean / šifra"))
            cr.SetParameterValue("mNazivArtikla", MLString.ml_string(120, "Naziv artikla"))
            cr.SetParameterValue("mKolicina", MLString.ml_string(446, "Količina"))
            cr.SetParameterValue("mPDV", MLString.ml_string(974, "PDV %"))
            cr.SetParameterValue("mVPC", MLString.ml_string(1036, "VPC"))
            cr.SetParameterValue("mPopust", MLString.ml_string(193, "Popust %"))
            cr.SetParameterValue("mIznos", MLString.ml_string(633, "Iznos"))
            cr.SetParameterValue("mPovratnaNaknada0", MLString.ml_string(2668, "Povratna naknada"))

            cr.SetParameterValue("mIznosBezPopusta", MLString.ml_string(6456, "Iznos bez popusta:"))
            cr.SetParameterValue("mIznosPopusta", MLString.ml_string(1835, "Iznos popusta:"))
            cr.SetParameterValue("mIznosBezPoreza", MLString.ml_string(6457, "Iznos bez poreza:"))
            cr.SetParameterValue("mIznosPoreza", MLString.ml_string(2849, "Iznos poreza:"))
            cr.SetParameterValue("mPovratnaNaknada", MLString.ml_string(2844, "Povratna naknada:"))
            cr.SetParameterValue("mSveukupno", MLString.ml_string(6363, "SVEUKUPNO:"))
            cr.SetParameterValue("mPriPlacanju", MLString.ml_string(6458, "Pri plaćanju navedite poziv na broj:"))
            cr.SetParameterValue("mRacunJeIzdan", MLString.ml_string(6459, "Račun je izdan elektroničkim putem, te je pravovaljan bez pečata i potpisa"))


            cr.SetParameterValue("MT", cboMT.Text)

            ' The footer line holds the Major.Minor.Build version, the machine name, the user name
            ' and the print time.
            cr.SetParameterValue("rptInfo",
                                  MLString.ml_string(3339, " SmartOffice Ver:") + CStr(My.Application.Info.Version.Major & ".") +
                                              CStr(My.Application.Info.Version.Minor & ".") + CStr(My.Application.Info.Version.Build) + ", " +
                                             My.Computer.Name + ", " +
                                             My.User.Name + ", " +
                                             Format(Date.Now, "dd.MM.yyyy HH:mm:ss"))
            cr.SetParameterValue("DatumValute", Format(dtpVrijediDo.Value, "dd.MM.yyyy"))

            ' Prints the stored Broj with the year field, so Broj 15 prints as "15 / " followed by
            ' the value of nudGodina.
            cr.SetParameterValue("Broj", (ll_broj.ToString & " / " & nudGodina.Value).ToString)
            cr.SetParameterValue("ImeOperatera", gUserName)
            cr.SetParameterValue("R1", lv_r1)
            cr.SetParameterValue("NazivKupca", lv_nazivkupca)
            cr.SetParameterValue("AdresaKupca", lv_adresakupca)
            cr.SetParameterValue("GradKupca", lv_gradkupca)
            cr.SetParameterValue("MBKupca", lv_mbkupca)
            cr.SetParameterValue("OIBKupca", lv_oibkupca)
            cr.SetParameterValue("kAdresa", MLString.ml_string(17, "Adresa:"))
            cr.SetParameterValue("kMB", MLString.ml_string(3393, "MB:"))
            cr.SetParameterValue("kOIB", MLString.ml_string(15, "OIB:"))
            cr.SetParameterValue("DrzavaKupca", lv_drzavakupca)
            ' Builds the payment reference from the two-digit year of dtpDatum and Broj padded to
            ' nine digits, then appends RacunCheckDigit of that 11-character string. Broj 15 gives
            ' the year digits, then "000000015", then the check digit. A Broj with more than nine
            ' digits makes the reference longer.
            cr.SetParameterValue("PozivNaBroj", Format(dtpDatum.Value, "yy") + Format(ll_broj, "000000000") & RacunCheckDigit(Format(dtpDatum.Value, "yy") + Format(ll_broj, "000000000")))
            ' The place of printing is the Grad column from the MT row, followed by the document
            ' date.
            cr.SetParameterValue("MjestoIspisa", ls_nazivmt + ", " + Format(dtpDatum.Value, "dd.MM.yyyy"))
            cr.SetParameterValue("DatumZaklj", dtpDatumZaklj.Value)
            cr.SetParameterValue("PorukaRacun", ls_PorukaRacun)

            ' The comparison is made against the localized locked-document text. A locked document
            ' prints no status, and any other status text is printed as it stands.
            If lblStatusDok.Text <> MLString.ml_string(3337, "DOKUMENT ZAKLJUČEN !") Then
                cr.SetParameterValue("StatusDokumenta", lblStatusDok.Text)
            Else
                cr.SetParameterValue("StatusDokumenta", "")
            End If

            ' The two note fields are joined by a line break, so the second note starts on a new
            ' line even when the first is empty.
            cr.SetParameterValue("NapomenaG", txtNapomena.Text + vbNewLine + txtNapomena2.Text)

            ' The viewer opens only after every data source and parameter has been set. Any
            ' earlier exception skips this step.
            frmCR.WindowState = FormWindowState.Maximized
            frmCR.Show()

        Catch ex As Exception
            ' Every failure after the customer check lands here and ends with its message to the
            ' user.
            poruka_radim(True, "", "")
            Poruka(ex.Message)
            Exit Sub
        End Try

    End Sub

#End Region


End Class
