' Builds and shows the delivery attachment report for the delivery whose ID is in nudID, and
' checks the year entered on the form. The button handler reads the header joined to the delivery,
' then the item lines, then an optional logo from Config. It then switches report sections on or
' off from registry settings, fills every report parameter and hands the report to the viewer form
' frmCR. mFormLoaded stays False until the form is first shown, which keeps the year check quiet
' during loading. The constructor sets the colours and installs the DevExpress editor localizer.
Imports DevExpress.XtraBars
Imports OpenNETCF.Desktop.Communication
Imports System.IO.IsolatedStorage
Imports System.Text
Partial Public Class frmIsporuke
    Inherits DevExpress.XtraEditors.XtraForm

    Private mGridIndex As Integer = -1
    ''' <summary>
    ''' Set to True only in frmIsporuke_Shown. Until then nudGodina_ValueChanged returns at once, so
    ''' values assigned while the form loads raise no prompts.
    ''' </summary>
    Private mFormLoaded As Boolean = False

    ''' <summary>
    ''' Queries the header and item lines for the current delivery, picks the logo and header layout
    ''' from settings, then sets parameters and shows the report. poruka_radim is called with False
    ''' before the work and with True on every way out.
    ''' </summary>
    Private Sub btn_prilogRN_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_prilogRN.Click
        ' Errors from the first poruka_radim call or from DoEvents are swallowed, so the report is
        ' still built.
        Try
            poruka_radim(False, "", "")
            Application.DoEvents()
        Catch
        End Try
        Try
            Dim tDetailNew1 As System.Data.DataTable = Nothing
            tDetailNew1 = SelectResult("select * from VPRGlava rg inner join Isporuke i on rg.IDIsporuke =i.ID where i.id=" & nudID.Value, , True)
            ' With no header row there is nothing to print, so the handler leaves quietly. Later
            ' lines read header fields from Rows(0) of this table.
            If tDetailNew1.Rows.Count = 0 Then
                poruka_radim(True, "", "")
                Exit Sub
            End If

            Dim dtStavke As DataTable = Nothing
            ' Price per line is vpc divided by the header rate, rounded to 2 places, and the
            ' amount is quantity times that rounded price. For example, vpc 75.345 with rate
            ' 7.5345 gives 10.00, and quantity 3 gives 30.00. Only the EAN flagged GlavniEAN = 1
            ' is joined, so an article without one gets a null EAN. The inner join to
            ' Artikli_Dodatno drops lines whose article has no row there.
            dtStavke = SelectResult("select rs.BrStavke rb,ean.EAN ,rs.NazivArtikla ,s.Naziv sastav,rs.Kolicina ,round(rs.vpc/rg.tecaj,2) cijena_eur,rs.Kolicina * round(rs.vpc/rg.tecaj,2) iznos_eur from VPRGlava rg left join VPRStavke rs on rg.id=rs.id left join (select idartikla,ean from ean where GlavniEAN =1) ean on rs.IDArtikla =ean.IDArtikla  inner join Artikli_Dodatno ad on rs.IDArtikla =ad.IDArtikla  left join Sastav s on ad.SastavID =s.ID  inner join Isporuke i on rg.IDIsporuke =i.ID  where i.id =" & nudID.Value & "order by rs.BrStavke", , True)

            Dim dtLogo As DataTable = Nothing
            ' The logo is loaded when either LogoNaDok or LogoDokPlusTekst is "1", and LogoNaDok
            ' is tested first. The stored bytes are read as ASCII. A value that decodes to exactly
            ' four characters is treated as no logo, so dtLogo becomes Nothing. Rows(0) assumes
            ' Config holds a row.
            If (GetSetting("Bratenex", "OM", "LogoNaDok", "0") = "1") Then
                dtLogo = SelectResult("Select Logo from Config", , True)
                Dim sLogo As String = New ASCIIEncoding().GetString(CType(dtLogo.Rows(0).Item("Logo"), Byte()))
                If Len(sLogo) = 4 Then dtLogo = Nothing
            ElseIf (GetSetting("Bratenex", "OM", "LogoDokPlusTekst", "0") = "1") Then
                dtLogo = SelectResult("Select Logo from Config", , True)
                Dim sLogo As String = New ASCIIEncoding().GetString(CType(dtLogo.Rows(0).Item("Logo"), Byte()))
                If Len(sLogo) = 4 Then dtLogo = Nothing
            End If

            Dim ofrmPrilog As New rptIsporukaPrilog


            ' Both logo subreports get the same table, or Nothing when no logo was kept.
            ofrmPrilog.Subreports("subrptLogo").SetDataSource(dtLogo)
            ofrmPrilog.Subreports("subrptMaliLogo").SetDataSource(dtLogo)

            ofrmPrilog.SetDataSource(dtStavke)

            frmCR.CrystalReportViewer1.ReportSource = ofrmPrilog

            ' Three layouts follow. If company name on A4 is on and logo-plus-text is off, company
            ' data fills the header. If name is off and logo-plus-text is on, company data is
            ' filled too, and PageHeaderSection4 is shown while PageHeaderSection1 is hidden. Any
            ' other combination, including both on, blanks every company parameter.
            If (GetSetting("Bratenex", "OM", "IspisiNazivFirmeNaA4", "1") = "1") And (GetSetting("Bratenex", "OM", "LogoDokPlusTekst", "0") = "0") Then
                ofrmPrilog.PageHeaderSection5.SectionFormat.EnableSuppress = True
                ofrmPrilog.Section2.SectionFormat.EnableSuppress = True
                ofrmPrilog.PageHeaderSection4.SectionFormat.EnableSuppress = True

                ofrmPrilog.SetParameterValue("NazivKorisnika", mNazivKorisnika)
                ofrmPrilog.SetParameterValue("AdresaKorisnika", mAdresaKorisnika)
                ofrmPrilog.SetParameterValue("Tel", mTelefon)
                ofrmPrilog.SetParameterValue("Fax", mFax)

                ' When there is no giro account, the caption is blanked along with the value, so
                ' no caption prints without a number after it.
                If mZiro = "" Then
                    ofrmPrilog.SetParameterValue("Ziro", ("")) ' ovo vraca string jer imam polja u 2 tabele
                    ofrmPrilog.SetParameterValue("mZiro", ("")) ' ovo vraca string jer imam polja u 2 tabele
                Else
                    ofrmPrilog.SetParameterValue("Ziro", mZiro)
                    ofrmPrilog.SetParameterValue("mZiro", ml_string(1298, "Žiro račun:"))
                End If

                ' The same rule applies to MB: an empty value blanks its caption too.
                If mMB = "" Then
                    ofrmPrilog.SetParameterValue("MB", ("")) ' ovo vraca string jer imam polja u 2 tabele
                    ofrmPrilog.SetParameterValue("mMB", ("")) ' ovo vraca string jer imam polja u 2 tabele
                Else
                    ofrmPrilog.SetParameterValue("MB", mMB)
                    ofrmPrilog.SetParameterValue("mMB", ml_string(3393, "MB:"))
                End If

                ofrmPrilog.SetParameterValue("OIB", mOIB)

                ofrmPrilog.SetParameterValue("mTel", ml_string(89, "Telefon:"))
                ofrmPrilog.SetParameterValue("mFax", ml_string(23, "Fax:"))
                ' This caption is set again below from the Drzava setting, so the final mOIB
                ' caption is PIB when Drzava is "1" and OIB otherwise.
                ofrmPrilog.SetParameterValue("mOIB", ml_string(15, "OIB:"))


                ofrmPrilog.SetParameterValue("mIban", ml_string(1295, "IBAN:"))
                ofrmPrilog.SetParameterValue("mSwift", ml_string(4211, "SWIFT:"))

                ' Up to three IBANs are joined with commas, and an empty second or third is
                ' skipped. For example, "A", "" and "C" give "A,C". SWIFT codes are joined the
                ' same way.
                ofrmPrilog.SetParameterValue("Iban", mIban & IIf(Len(mIban2) > 0, "," & mIban2, "") & IIf(Len(mIban3) > 0, "," & mIban3, ""))
                ofrmPrilog.SetParameterValue("Swift", mSwift & IIf(Len(mSwift2) > 0, "," & mSwift2, "") & IIf(Len(mSwift3) > 0, "," & mSwift3, ""))

                If GetSetting("Bratenex", "OM", "Drzava", "0") = "1" Then
                    ofrmPrilog.SetParameterValue("mOIB", (ml_string(3302, "PIB:"))) ' ovo vraca string jer imam polja u 2 tabele
                Else
                    ofrmPrilog.SetParameterValue("mOIB", (ml_string(15, "OIB:"))) ' ovo vraca string jer imam polja u 2 tabele
                End If

            ElseIf (GetSetting("Bratenex", "OM", "IspisiNazivFirmeNaA4", "1") = "0") And (GetSetting("Bratenex", "OM", "LogoDokPlusTekst", "0") = "1") Then
                ofrmPrilog.PageHeaderSection5.SectionFormat.EnableSuppress = True
                ofrmPrilog.Section2.SectionFormat.EnableSuppress = True
                ofrmPrilog.PageHeaderSection4.SectionFormat.EnableSuppress = False
                ofrmPrilog.PageHeaderSection1.SectionFormat.EnableSuppress = True
                ofrmPrilog.SetParameterValue("NazivKorisnika", mNazivKorisnika)
                ofrmPrilog.SetParameterValue("AdresaKorisnika", mAdresaKorisnika)
                ofrmPrilog.SetParameterValue("Tel", mTelefon)
                ofrmPrilog.SetParameterValue("Fax", mFax)

                If mZiro = "" Then
                    ofrmPrilog.SetParameterValue("Ziro", ("")) ' ovo vraca string jer imam polja u 2 tabele
                    ofrmPrilog.SetParameterValue("mZiro", ("")) ' ovo vraca string jer imam polja u 2 tabele
                Else
                    ofrmPrilog.SetParameterValue("Ziro", mZiro)
                    ofrmPrilog.SetParameterValue("mZiro", ml_string(1298, "Žiro račun:"))
                End If

                If mMB = "" Then
                    ofrmPrilog.SetParameterValue("MB", ("")) ' ovo vraca string jer imam polja u 2 tabele
                    ofrmPrilog.SetParameterValue("mMB", ("")) ' ovo vraca string jer imam polja u 2 tabele
                Else
                    ofrmPrilog.SetParameterValue("MB", mMB)
                    ofrmPrilog.SetParameterValue("mMB", ml_string(3393, "MB:"))
                End If

                ofrmPrilog.SetParameterValue("OIB", mOIB)

                ofrmPrilog.SetParameterValue("mTel", ml_string(89, "Telefon:"))
                ofrmPrilog.SetParameterValue("mFax", ml_string(23, "Fax:"))
                ofrmPrilog.SetParameterValue("mOIB", ml_string(15, "OIB:"))


                ofrmPrilog.SetParameterValue("mIban", ml_string(1295, "IBAN:"))
                ofrmPrilog.SetParameterValue("mSwift", ml_string(4211, "SWIFT:"))

                ofrmPrilog.SetParameterValue("Iban", mIban & IIf(Len(mIban2) > 0, "," & mIban2, "") & IIf(Len(mIban3) > 0, "," & mIban3, ""))
                ofrmPrilog.SetParameterValue("Swift", mSwift & IIf(Len(mSwift2) > 0, "," & mSwift2, "") & IIf(Len(mSwift3) > 0, "," & mSwift3, ""))


                If GetSetting("Bratenex", "OM", "Drzava", "0") = "1" Then
                    ofrmPrilog.SetParameterValue("mOIB", (ml_string(3302, "PIB:"))) ' ovo vraca string jer imam polja u 2 tabele
                Else
                    ofrmPrilog.SetParameterValue("mOIB", (ml_string(15, "OIB:"))) ' ovo vraca string jer imam polja u 2 tabele
                End If

            Else
                ' In this branch mOIB is set here but overwritten with "" further down, so no
                ' tax-ID caption prints.
                If GetSetting("Bratenex", "OM", "Drzava", "0") = "1" Then
                    ofrmPrilog.SetParameterValue("mOIB", (ml_string(3302, "PIB:"))) ' ovo vraca string jer imam polja u 2 tabele
                Else
                    ofrmPrilog.SetParameterValue("mOIB", (ml_string(15, "OIB:"))) ' ovo vraca string jer imam polja u 2 tabele
                End If

                ' Every company parameter still gets a value, an empty string, so the report has
                ' values for the same set of parameters in all three branches.
                ofrmPrilog.SetParameterValue("NazivKorisnika", "")
                ofrmPrilog.SetParameterValue("AdresaKorisnika", "")
                ofrmPrilog.SetParameterValue("Tel", "")
                ofrmPrilog.SetParameterValue("Fax", "")
                ofrmPrilog.SetParameterValue("Ziro", "")
                ofrmPrilog.SetParameterValue("MB", "")
                ofrmPrilog.SetParameterValue("OIB", "")


                ofrmPrilog.SetParameterValue("mTel", "")
                ofrmPrilog.SetParameterValue("mFax", "")
                ofrmPrilog.SetParameterValue("mZiro", "")
                ofrmPrilog.SetParameterValue("mMB", "")
                ofrmPrilog.SetParameterValue("mOIB", "")

                ofrmPrilog.SetParameterValue("mIban", "")
                ofrmPrilog.SetParameterValue("mSwift", "")

                ofrmPrilog.SetParameterValue("Iban", "")
                ofrmPrilog.SetParameterValue("Swift", "")

            End If

            ' The memorandum setting runs after the layout branch and overrides its section
            ' visibility. Heights are stored in centimetres and turned into twips at 566.929133858
            ' per cm (1440 / 2.54). For example, "2" gives 1133.86, and CInt makes that 1134. A
            ' non-integer setting such as "2.5" makes Convert.ToInt32 throw, and the outer Catch
            ' reports it.
            If (GetSetting("Bratenex", "OM", "IspisNaMemorandum", "0") = "1") Then
                ofrmPrilog.PageHeaderSection5.SectionFormat.EnableSuppress = True
                ofrmPrilog.Section2.SectionFormat.EnableSuppress = False
                ofrmPrilog.PageHeaderSection4.SectionFormat.EnableSuppress = True
                ofrmPrilog.PageHeaderSection1.SectionFormat.EnableSuppress = True
                ofrmPrilog.Section2.Height = CInt(Convert.ToInt32(GetSetting("Bratenex", "OM", "VisinaMemoranduma", "2")) * 566.929133858)
                ofrmPrilog.PageFooterSection2.Height = CInt(Convert.ToInt32(GetSetting("Bratenex", "OM", "VisinaMemorandumaFooter", "0")) * 566.929133858)
            Else
                ' Without memorandum printing, the memorandum header is hidden and the footer
                ' height is set to 0.
                ofrmPrilog.Section2.SectionFormat.EnableSuppress = True
                ofrmPrilog.PageFooterSection2.Height = 0
            End If

            ' LogoNaDok is applied last and wins over both earlier blocks. All header sections are
            ' hidden except PageHeaderSection5, which shows only if a logo table survived the
            ' four-character check.
            If GetSetting("Bratenex", "OM", "LogoNaDok", "0") = "1" Then
                ofrmPrilog.Section2.SectionFormat.EnableSuppress = True
                ofrmPrilog.PageHeaderSection4.SectionFormat.EnableSuppress = True
                ofrmPrilog.PageHeaderSection1.SectionFormat.EnableSuppress = True
                If IsNothing(dtLogo) Then
                    ofrmPrilog.PageHeaderSection5.SectionFormat.EnableSuppress = True
                Else
                    ofrmPrilog.PageHeaderSection5.SectionFormat.EnableSuppress = False
                End If
            End If

            ' Captions come from ml_string as an id plus default text, so the report follows the
            ' active language.
            ofrmPrilog.SetParameterValue("NaslovDokumenta", ml_string(6416, "ISPORUKA ROBE - PRILOG RAČUNU"))
            ofrmPrilog.SetParameterValue("mOpisIsporuke", ml_string(1008, "Opis isporuke:"))
            ofrmPrilog.SetParameterValue("mBrojIsporuke", ml_string(6405, "Broj isporuke:"))
            ofrmPrilog.SetParameterValue("mDatumIsporuke", ml_string(1628, "Datum isporuke:"))
            ofrmPrilog.SetParameterValue("mGodinaIsporuke", ml_string(6406, "Godina isporuke:"))
            ofrmPrilog.SetParameterValue("mIsporukaZa", ml_string(6407, "Isporuka za:"))
            ofrmPrilog.SetParameterValue("mRegVozila", ml_string(1012, "Registracija vozila:"))
            ofrmPrilog.SetParameterValue("mDatumIspisa", ml_string(6369, "Datum ispisa:"))
            ofrmPrilog.SetParameterValue("mRB", ml_string(57, "RB"))
            ofrmPrilog.SetParameterValue("mEAN", ml_string(6417, "EAN/Šifra"))
            ofrmPrilog.SetParameterValue("mNazivArtiklaSastav", ml_string(120, "Naziv artikla") & vbNewLine & ml_string(2696, "Sastav"))
            ofrmPrilog.SetParameterValue("mKolicina", ml_string(446, "Količina"))
            ofrmPrilog.SetParameterValue("mCijenaEUR", ml_string(6418, "Cijena EUR :"))
            ofrmPrilog.SetParameterValue("mIznosEUR", ml_string(6419, "Iznos EUR :"))
            ofrmPrilog.SetParameterValue("mBrojRacuna", ml_string(6420, "Broj računa :"))

            ofrmPrilog.SetParameterValue("Opis", txtOpis.Text)
            ofrmPrilog.SetParameterValue("Godina", nudGodina.Value)
            ' The delivery date is passed as text in dd.MM.yyyy form, not as a date value.
            ofrmPrilog.SetParameterValue("Datum", Format(dtpDatum.Value, "dd.MM.yyyy"))
            ofrmPrilog.SetParameterValue("Broj", nudBroj.Value)
            ofrmPrilog.SetParameterValue("Drzava", cboDrzava.Text)
            ofrmPrilog.SetParameterValue("Registracija", txtRegistracija.Text)
            ofrmPrilog.SetParameterValue("DatumIspisa", Format(Date.Now, "dd.MM.yyyy HH:mm:ss"))
            ofrmPrilog.SetParameterValue("ImeOperatera", gUserName)
            ' Gives the delivery number and the year joined by " / ".
            ofrmPrilog.SetParameterValue("BrojGodina", nudBroj.Value & " / " & nudGodina.Value)
            ' The footer info string holds the application's major.minor.build version, the
            ' machine name, the user name and the print time.
            ofrmPrilog.SetParameterValue("rptInfo", ml_string(3339, " SmartOffice Ver:") & My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor & "." & My.Application.Info.Version.Build & ", " & My.Computer.Name & ", " & My.User.Name & ", " & Format(Date.Now, "dd.MM.yyyy HH:mm:ss"))
            ' Freight cost, rate, package count, weight and invoice number come from the first
            ' header row only.
            ofrmPrilog.SetParameterValue("ZavTrosak", tDetailNew1.Rows(0).Item("ZavisniTrosak"))
            ofrmPrilog.SetParameterValue("tecajKN", tDetailNew1.Rows(0).Item("TecajHRK"))
            ofrmPrilog.SetParameterValue("nKoleta", tDetailNew1.Rows(0).Item("BrojKoleta"))
            ofrmPrilog.SetParameterValue("nTezina", tDetailNew1.Rows(0).Item("Tezina"))
            ' The invoice number is passed as a string via ToString.
            ofrmPrilog.SetParameterValue("BrojRacuna", tDetailNew1.Rows(0).Item("Broj").ToString)

            ' The status label is printed unless it equals the localized closed-document text, so
            ' a closed document prints no status.
            If lblStatusDok.Text <> ml_string(3337, "DOKUMENT ZAKLJUČEN !") Then
                ofrmPrilog.SetParameterValue("StatusDokumenta", lblStatusDok.Text)
            Else
                ofrmPrilog.SetParameterValue("StatusDokumenta", "")
            End If

            ' The viewer is maximized and shown only after all parameters are set.
            frmCR.WindowState = FormWindowState.Maximized
            frmCR.Show()
            poruka_radim(True, "", "")
        Catch ex As Exception
            poruka_radim(True, "", "")
            DevExpress.XtraEditors.XtraMessageBox.Show(ex.Message, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    Private Sub GroupBox4_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GroupBox4.Enter

    End Sub
    ''' <summary>
    ''' Runs only after the form has been shown. A year other than the current one asks for
    ''' confirmation. Answering No puts focus back on nudGodina but keeps the new value. A date
    ''' whose year differs from the chosen year gets an information message only and blocks nothing.
    ''' </summary>
    Private Sub nudGodina_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudGodina.ValueChanged
        If mFormLoaded = False Then
            Exit Sub
        End If
        If nudGodina.Value <> Date.Now.Year Then
            If DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(3328, "Odabrana godina različita je od trenutne !!! ") & vbLf & ml_string(3329, "Želite li nastaviti ?"), ml_string(3330, "OPREZ"), MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation) = System.Windows.Forms.DialogResult.No Then
                nudGodina.Select()
                Exit Sub
            End If
        End If
        If Year(dtpDatum.Value) <> nudGodina.Value Then
            DevExpress.XtraEditors.XtraMessageBox.Show(ml_string(3331, "UPISANI DATUM NE ODGOVARA UPISANOJ GODINI!"), ml_string(3332, "NAPOMENA"), MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub
    ''' <summary>
    ''' This is the first point at which year changes come from the user and not from loading.
    ''' </summary>
    Private Sub frmIsporuke_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        mFormLoaded = True
    End Sub
    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()
        ' Must follow InitializeComponent, because postavi_boje receives the form after its
        ' controls exist.
        Me.BackColor = postavi_boje(Me)

        ' Add any initialization after the InitializeComponent() call.
        DevExpress.XtraEditors.Controls.Localizer.Active = New MsgBoxLocalizer()

    End Sub

End Class
