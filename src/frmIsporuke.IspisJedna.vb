' Builds and shows a Crystal Reports printout of the single Isporuke row whose ID is in nudID. It
' reads that row, plus columns from any linked otpremnicag rows, and can also load a logo from
' Config. Both tables are bound to rptIsporuka and its two logo subreports. Registry settings then
' decide, in a fixed order, which header, memorandum and company-data sections are suppressed, and
' later blocks override earlier ones. Captions, form control values and a few row columns are
' passed as report parameters before frmCR is maximized and shown.
Imports CrystalDecisions.CrystalReports.Engine
Imports System.Text
Imports CrystalDecisions.Shared
Imports CrystalDecisions.ReportSource
Partial Public Class frmIsporuke
    Inherits DevExpress.XtraEditors.XtraForm

    'iako se zove Isporuka, ovdje se ispisuje samo jedna: '
#Region "Zasto?"
    ''' <summary>
    ''' The method runs in two stages. The first guarded block calls poruka_radim(False) and pumps
    ''' pending window messages, and any error there is ignored. In the main block, any exception
    ''' ends the print with poruka_radim(True) and a message box. poruka_radim(True) is called on
    ''' every exit path: an empty result, success and failure.
    ''' </summary>
    Private Sub IspisJedna()
        Try
            Call poruka_radim(False)
            ' DoEvents lets the form handle queued messages, so screen changes from the previous
            ' call can appear before the blocking database query starts.
            Application.DoEvents()
        Catch ex As Exception
        End Try

        Try

            Dim dt As DataTable = Nothing
            ' The left join keeps the Isporuke row even when no otpremnicag row matches, and those
            ' columns are then null. Several matching otpremnicag rows give one result row each.
            ' The whole table feeds the report, but the parameters further down read only the
            ' first row.
            dt = SelectResult("Select i.*,o.Broj BrojOtp,o.Datum DatumOtp,o.DatumZaklj DatumZakOtp,o.MTIsporuke MTIsporuke  from Isporuke i left join otpremnicag o on i.id=o.IDIsporuke where i.ID=" & nudID.Value)

            ' When no row has this ID, the method leaves quietly, without opening the viewer or
            ' showing a message.
            If dt.Rows.Count = 0 Then
                Call poruka_radim(True)
                Exit Sub
            End If

            'Logo:
            Dim dtLogo As DataTable = Nothing
            ' LogoNaDok is tested first, so when both logo settings are 1 only this branch runs.
            ' When neither is 1, dtLogo stays Nothing and both logo subreports receive Nothing as
            ' their data source.
            If GetSetting("Bratenex", "OM", "LogoNaDok", "0") = "1" Then
                dtLogo = SelectResult("Select Logo from Config")
                ' Rows(0) needs at least one Config row; with none, the indexer throws and the
                ' outer Catch shows the error. The Logo value is read as bytes and turned into
                ' ASCII text only to measure its length.
                Dim sLogo As String = (New ASCIIEncoding).GetString(dtLogo.Rows(0).Item("Logo"))
                'ako ima si postavio logo onda neka radi to što hoče
                If Len(sLogo) = 4 Then
                    ' A Logo whose ASCII text is exactly 4 characters long counts as no logo.
                    ' Clearing dtLogo here later keeps PageHeaderSection5 suppressed when
                    ' LogoNaDok is 1.
                    dtLogo = Nothing
                End If

            ElseIf GetSetting("Bratenex", "OM", "LogoDokPlusTekst", "0") = "1" Then
                dtLogo = SelectResult("Select Logo from Config")
                Dim sLogo As String = (New ASCIIEncoding).GetString(dtLogo.Rows(0).Item("Logo"))
                'ako ima si postavio logo onda neka radi to što hoće
                If Len(sLogo) = 4 Then
                    dtLogo = Nothing
                End If
            End If

            Dim rpt As rptIsporuka
            rpt = New rptIsporuka
            ' Both subreports share the same logo table. The data sources are bound before any
            ' section format or parameter is set on rpt.
            rpt.Subreports("subrptLogo").SetDataSource(dtLogo)
            rpt.Subreports("subrptMaliLogo").SetDataSource(dtLogo)
            rpt.SetDataSource(dt)
            ' The viewer receives the report object itself, so the suppress flags and parameters
            ' set on rpt below still apply when frmCR is shown at the end.
            frmCR.CrystalReportViewer1.ReportSource = rpt

            'Ako je uključeno obje opcije: logo + podaci o tvrtki ispiši samo logo:
            'ako nije uključeno niti jedno, onda nema podataka o tvrtki:
            If GetSetting("Bratenex", "OM", "IspisiNazivFirmeNaA4", "1") = "1" And GetSetting("Bratenex", "OM", "LogoDokPlusTekst", "0") = "0" Then
                ' This branch fills company data when IspisiNazivFirmeNaA4 is 1 and
                ' LogoDokPlusTekst is 0, which are both their defaults. Sections 5, 2 and 4 are
                ' suppressed here, but the memorandum and logo blocks that follow may change them
                ' again.
                rpt.PageHeaderSection5.SectionFormat.EnableSuppress = True 'Memorandum ne ispisuj
                rpt.Section2.SectionFormat.EnableSuppress = True 'memorandum footer ne ispisuj
                rpt.PageHeaderSection4.SectionFormat.EnableSuppress = True  'Podaci o tvrtki ne ispisuj 
                rpt.SetParameterValue("NazivKorisnika", mNazivKorisnika)
                rpt.SetParameterValue("AdresaKorisnika", mAdresaKorisnika)
                rpt.SetParameterValue("Tel", mTelefon)
                rpt.SetParameterValue("Fax", mFax)
                ' An empty mZiro blanks both the value and its caption. Parameters prefixed with m
                ' hold captions and the others hold values; MB below follows the same pairing.
                If mZiro = "" Then
                    rpt.SetParameterValue("Ziro", "")
                    rpt.SetParameterValue("mZiro", "")
                Else
                    rpt.SetParameterValue("Ziro", mZiro)
                    rpt.SetParameterValue("mZiro", ml_string(1298, "Žiro račun:"))
                End If

                If mMB = "" Then
                    rpt.SetParameterValue("MB", "")
                    rpt.SetParameterValue("mMB", "")
                Else
                    rpt.SetParameterValue("MB", mMB)
                    rpt.SetParameterValue("mMB", ml_string(3393, "MB:"))
                End If

                rpt.SetParameterValue("OIB", mOIB)
                rpt.SetParameterValue("mTel", ml_string(89, "Telefon:"))
                rpt.SetParameterValue("mFax", ml_string(23, "Fax:"))
                rpt.SetParameterValue("mOIB", ml_string(15, "OIB:"))
                rpt.SetParameterValue("mIban", ml_string(1295, "IBAN:"))
                rpt.SetParameterValue("mSwift", ml_string(4211, "SWIFT:"))
                ' Up to three IBANs are joined with commas, and empty extras are skipped. For
                ' example, mIban "A", mIban2 "" and mIban3 "C" give "A,C". SWIFT codes on the next
                ' line are joined the same way.
                rpt.SetParameterValue("Iban", mIban & IIf(Len(mIban2) > 0, "," & mIban2, "") & IIf(Len(mIban3) > 0, "," & mIban3, ""))
                rpt.SetParameterValue("Swift", mSwift & IIf(Len(mSwift2) > 0, "," & mSwift2, "") & IIf(Len(mSwift3) > 0, "," & mSwift3, ""))
                ' This replaces the mOIB caption set a few lines above. Drzava 1 gives the fixed
                ' text "PIB:" and any other value gives "OIB:"; neither goes through ml_string in
                ' this branch.
                If GetSetting("Bratenex", "OM", "Drzava", "0") = "1" Then rpt.SetParameterValue("mOIB", "PIB:") Else rpt.SetParameterValue("mOIB", "OIB:")
            ElseIf GetSetting("Bratenex", "OM", "IspisiNazivFirmeNaA4", "1") = "0" And GetSetting("Bratenex", "OM", "LogoDokPlusTekst", "0") = "1" Then
                ' This branch is reached only when IspisiNazivFirmeNaA4 is 0 and LogoDokPlusTekst
                ' is 1. The same company parameters are filled, but PageHeaderSection4 is shown
                ' and PageHeaderSection1 is suppressed.
                rpt.PageHeaderSection5.SectionFormat.EnableSuppress = True 'Memorandum ne ispisuj
                rpt.Section2.SectionFormat.EnableSuppress = True 'memorandum footer ne ispisuj
                rpt.PageHeaderSection4.SectionFormat.EnableSuppress = False  'Podaci o tvrtki ispisuj 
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
                    rpt.SetParameterValue("mZiro", ml_string(1298, "Žiro račun:"))
                End If

                If mMB = "" Then
                    rpt.SetParameterValue("MB", "")
                    rpt.SetParameterValue("mMB", "")
                Else
                    rpt.SetParameterValue("MB", mMB)
                    rpt.SetParameterValue("mMB", ml_string(3393, "MB:"))
                End If

                rpt.SetParameterValue("OIB", mOIB)
                rpt.SetParameterValue("mTel", ml_string(89, "Telefon:"))
                rpt.SetParameterValue("mFax", ml_string(23, "Fax:"))
                rpt.SetParameterValue("mOIB", ml_string(15, "OIB:"))
                rpt.SetParameterValue("mIban", ml_string(1295, "IBAN:"))
                rpt.SetParameterValue("mSwift", ml_string(4211, "SWIFT:"))
                rpt.SetParameterValue("Iban", mIban & IIf(Len(mIban2) > 0, "," & mIban2, "") & IIf(Len(mIban3) > 0, "," & mIban3, ""))
                rpt.SetParameterValue("Swift", mSwift & IIf(Len(mSwift2) > 0, "," & mSwift2, "") & IIf(Len(mSwift3) > 0, "," & mSwift3, ""))
                ' Unlike the first branch, both the PIB and OIB captions here go through
                ' ml_string.
                If GetSetting("Bratenex", "OM", "Drzava", "0") = "1" Then rpt.SetParameterValue("mOIB", ml_string(3302, "PIB:")) Else rpt.SetParameterValue("mOIB", ml_string(15, "OIB:"))
            Else
                ' The mOIB caption chosen here is cleared again with the other captions below, so
                ' in this branch every company parameter ends up empty.
                If GetSetting("Bratenex", "OM", "Drzava", "0") = "1" Then rpt.SetParameterValue("mOIB", "PIB:") Else rpt.SetParameterValue("mOIB", ml_string(15, "OIB:"))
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

            '------------------
            'Ovo se odnosi na ispis memoranduma na dnu:
            If GetSetting("Bratenex", "OM", "IspisNaMemorandum", "0") = "1" Then
                ' Memorandum printing overrides the company-data block: Section2 is shown, and
                ' sections 5, 4 and 1 are suppressed.
                rpt.PageHeaderSection5.SectionFormat.EnableSuppress = True
                rpt.Section2.SectionFormat.EnableSuppress = False
                rpt.PageHeaderSection4.SectionFormat.EnableSuppress = True  'Podaci o tvrtki ne ispisuj 
                rpt.PageHeaderSection1.SectionFormat.EnableSuppress = True
                ' Heights are whole numbers from settings, scaled by 566.929133858, which is 1440
                ' / 2.54. For example, VisinaMemoranduma "2" gives about 1133.86. A setting that
                ' is not an integer string makes Convert.ToInt32 throw, and the outer Catch then
                ' ends the print.
                rpt.Section2.Height = (Convert.ToInt32(GetSetting("Bratenex", "OM", "VisinaMemoranduma", "2")) * 566.929133858) 'Secondary header
                rpt.PageFooterSection2.Height = Convert.ToInt32(GetSetting("Bratenex", "OM", "VisinaMemorandumaFooter", "0")) * 566.929133858
            Else
                ' Without memorandum printing, Section2 stays hidden and PageFooterSection2 gets
                ' zero height, whatever the company-data block set.
                rpt.Section2.SectionFormat.EnableSuppress = True 'memorandum footer ne ispisuj
                rpt.PageFooterSection2.Height = 0
            End If

            'Ako je ispis LOGO na dok. odznači:
            If GetSetting("Bratenex", "OM", "LogoNaDok", "0") = "1" Then
                ' This block runs last among the section rules, so LogoNaDok 1 wins over both
                ' earlier blocks. Section2, PageHeaderSection4 and PageHeaderSection1 are hidden,
                ' and PageHeaderSection5 is shown only when a logo table survived the length
                ' check.
                rpt.Section2.SectionFormat.EnableSuppress = True 'memorandum footer ne ispisuj
                rpt.PageHeaderSection4.SectionFormat.EnableSuppress = True  'Podaci o tvrtki ne ispisuj 
                rpt.PageHeaderSection1.SectionFormat.EnableSuppress = True

                If IsNothing(dtLogo) Then
                    rpt.PageHeaderSection5.SectionFormat.EnableSuppress = True
                Else
                    rpt.PageHeaderSection5.SectionFormat.EnableSuppress = False

                End If
            End If

            ' Caption parameters for the fixed report labels, each passed through ml_string with
            ' an id and a default text.
            rpt.SetParameterValue("NaslovDokumenta", ml_string(6404, "ISPORUKA ROBE"))
            rpt.SetParameterValue("mOpisIsporuke", ml_string(1008, "Opis isporuke:"))
            rpt.SetParameterValue("mBrojIsporuke", ml_string(6405, "Broj isporuke:"))
            rpt.SetParameterValue("mDatumIsporuke", ml_string(1628, "Datum isporuke:"))
            rpt.SetParameterValue("mGodinaIsporuke", ml_string(6406, "Godina isporuke:"))
            rpt.SetParameterValue("mIsporukaZa", ml_string(6407, "Isporuka za:"))
            rpt.SetParameterValue("mRegVozila", ml_string(1012, "Registracija vozila:"))
            rpt.SetParameterValue("mDatumIspisa", ml_string(6369, "Datum ispisa:"))
            rpt.SetParameterValue("mZavisniTrosak", ml_string(6408, "Zavisni trošak"))
            rpt.SetParameterValue("mTecajHRK", ml_string(6409, "Tečaj HRK"))
            rpt.SetParameterValue("mBrojKoleta", ml_string(6410, "Broj koleta"))
            rpt.SetParameterValue("mUkupnaTezina", ml_string(6411, "Ukupna težina:"))
            rpt.SetParameterValue("mIsporucio", ml_string(6412, "Isporučio:"))
            rpt.SetParameterValue("mMP", ml_string(6413, "M.P"))

            '-----------------------------
            rpt.SetParameterValue("Opis", txtOpis.Text)
            ' Header values come from the form's controls rather than from dt, so the printout
            ' reflects what the controls hold at the moment of printing.
            rpt.SetParameterValue("Godina", nudGodina.Value)
            rpt.SetParameterValue("Datum", Format(dtpDatum.Value, "dd.MM.yyyy"))
            rpt.SetParameterValue("Broj", nudBroj.Value)
            rpt.SetParameterValue("Drzava", cboDrzava.Text)
            rpt.SetParameterValue("Registracija", txtRegistracija.Text)

            rpt.SetParameterValue("DatumIspisa", Format(Date.Now, "dd.MM.yyyy HH:mm:ss"))
            rpt.SetParameterValue("ImeOperatera", gUserName)
            ' The number and the year are joined with " / " between them.
            rpt.SetParameterValue("BrojGodina", nudBroj.Value & " / " & nudGodina.Value)
            ' The footer info line is the ml_string caption followed by the application's
            ' major.minor.build version, the machine name, the current user name and the current
            ' timestamp, separated by commas.
            rpt.SetParameterValue("rptInfo", MLString.ml_string(3339, " SmartOffice Ver:") & My.Application.Info.Version.Major & "." &
                                             My.Application.Info.Version.Minor & "." & My.Application.Info.Version.Build & ", " & My.Computer.Name & ", " & My.User.Name & ", " &
                                             Format(Date.Now, "dd.MM.yyyy HH:mm:ss"))

            'Zavisni trošak:
            rpt.SetParameterValue("ZavTrosak", dt.Rows(0).Item("ZavisniTrosak"))

            'Ovo je tečaj HRK:
            rpt.SetParameterValue("tecajKN", dt.Rows(0).Item("TecajHRK"))

            'Ovo je broj koleta (tablica):
            rpt.SetParameterValue("nKoleta", dt.Rows(0).Item("BrojKoleta"))

            'Ukupna težina:
            rpt.SetParameterValue("nTezina", dt.Rows(0).Item("Tezina"))

            'Status dokumenta:
            If lblStatusDok.Text <> ml_string(3337, "DOKUMENT ZAKLJUČEN !") Then
                ' The status label is printed unless it equals the ml_string 3337 text, in which
                ' case the parameter is left blank.
                rpt.SetParameterValue("StatusDokumenta", lblStatusDok.Text)
            Else
                rpt.SetParameterValue("StatusDokumenta", "")
            End If


            ' The viewer opens only after all report setup has finished without an exception;
            ' after that the busy indication is ended.
            frmCR.WindowState = FormWindowState.Maximized
            frmCR.Show()
            Call poruka_radim(True)

        Catch ex As Exception
            ' Any error ends the print and shows its message to the user.
            Call poruka_radim(True)
            MsgBox(ex.Message)
        End Try
    End Sub
#End Region


End Class
