' Builds a goods-shipment overview for a date range as a Crystal report shown in frmCR, and closes
' a single shipment document from the form. IspisSve queries shipments joined to their country and
' picks a logo and a company header from saved settings. It then hides or shows report header
' sections, fills every report parameter, and maximizes and shows frmCR. Settings are read with
' GetSetting under the Bratenex/OM keys, and later blocks overwrite section flags set by earlier
' ones, so their order matters. btnZakljuci_Click runs a fixed chain of checks and a confirmation
' before setting the shipment's Status to 2 and reloading it through Postavi.
Option Strict Off
Imports DevExpress.XtraEditors
Imports System.Data.SqlClient

Partial Public Class frmIsporuke
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Builds the goods shipment overview for the date range and shows it in frmCR. An empty result
    ''' ends the method without a report; an error shows its message.
    ''' </summary>
    Private Sub IspisSve(ByVal DatumOd As Date, ByVal DatumDo As Date)
        ' poruka_radim is called with False here and with True on each later exit of the method; a
        ' failure in this first call is ignored, so the report is still built.
        Try
            Call poruka_radim(False, "", "")
            System.Windows.Forms.Application.DoEvents()
        Catch ex As Exception
        End Try

        Try
            ' dtLogo stays Nothing unless one of the logo settings is on, and a Nothing source is
            ' then passed to both logo subreports below.
            Dim dtb As DataTable = Nothing
            Dim dtLogo As DataTable = Nothing
            Dim Logo As String
            Dim MaliLogo As String
            Dim rp As rptIsporukaSve
            ' The range is inclusive by day: DatumOd is widened to 00:00:00 and DatumDo to
            ' 23:59:59, so equal start and end dates select that whole day. Status 1, 2 and 3
            ' become text, and any other value matches no WHEN and comes back as NULL. Rows are
            ' sorted by year, then number.
            dtb = SelectResult(" Select Isporuke.Godina,Isporuke.Broj,Isporuke.Datum,Isporuke.Registracija,Isporuke.ZavisniTrosak,Isporuke.TecajHRK,Isporuke.BrojKoleta, Isporuke.Tezina, " & _
                               "case when Isporuke.Status = 1 then " & _
                               "'Otvoren' when Isporuke.Status = 2 then 'Zaključen' when Isporuke.Status = 3 then 'Storno' end as Status,Isporuke.Opis,Drzave.Drzava " & _
                               "from Isporuke inner join Drzave on Isporuke.IDDrzave=Drzave.ID " & _
                               "where Isporuke.Datum between '" & Format(DatumOd, "yyyy-MM-dd 00:00:00") & "' and '" & Format(DatumDo, "yyyy-MM-dd 23:59:59") & "' " & _
                               "order by Isporuke.Godina,Isporuke.Broj", Nothing, True)
            ' When no shipment matches, the busy indicator is reset and the method ends with no
            ' report and no message.
            If dtb.Rows.Count = 0 Then
                Call poruka_radim(True, "", "")
                Exit Sub
            End If
            ' LogoNaDok is checked first, so when both logo settings are 1 only this branch runs.
            ' Both branches read the same Config.Logo column, and the first row's bytes are
            ' decoded as ASCII only to measure their length.
            If GetSetting("Bratenex", "OM", "LogoNaDok", "0") = "1" Then
                dtLogo = SelectResult("Select Logo from Config", Nothing, True)
                Logo = System.Text.Encoding.ASCII.GetString(dtLogo.Rows(0).Item("Logo"))
                ' A decoded logo of exactly four characters counts as no logo: dtLogo is cleared,
                ' which later suppresses PageHeaderSection5 when LogoNaDok is on.
                If Len(Logo) = 4 Then
                    dtLogo = Nothing
                End If
            ElseIf GetSetting("Bratenex", "OM", "LogoDokPlusTekst", "0") = "1" Then
                dtLogo = SelectResult("Select Logo from Config", Nothing, True)
                MaliLogo = System.Text.Encoding.ASCII.GetString(dtLogo.Rows(0).Item("Logo"))
                If Len(MaliLogo) = 4 Then
                    dtLogo = Nothing
                End If
            End If
            rp = New rptIsporukaSve
            ' Both subreports get the same table, whichever logo setting loaded it.
            rp.Subreports("subrptLogo").SetDataSource(dtLogo)
            rp.Subreports("subrptMaliLogo").SetDataSource(dtLogo)
            rp.SetDataSource(dtb)
            frmCR.CrystalReportViewer1.ReportSource = rp
            ' There are three header modes: company name on A4 without logo text, logo text
            ' without company name, and otherwise an empty header. The empty header also applies
            ' when both settings are 1 or both are 0.
            If GetSetting("Bratenex", "OM", "IspisiNazivFirmeNaA4", "1") = "1" And GetSetting("Bratenex", "OM", "LogoDokPlusTekst", "0") = "0" Then
                rp.PageHeaderSection5.SectionFormat.EnableSuppress = True
                rp.Section2.SectionFormat.EnableSuppress = True
                rp.PageHeaderSection4.SectionFormat.EnableSuppress = True
                rp.SetParameterValue("NazivKorisnika", mNazivKorisnika)
                rp.SetParameterValue("AdresaKorisnika", mAdresaKorisnika)
                rp.SetParameterValue("Tel", mTelefon)
                rp.SetParameterValue("Fax", mFax)
                ' An empty account or registration number also blanks its caption, so the report
                ' shows neither label nor value.
                If mZiro = "" Then
                    rp.SetParameterValue("Ziro", "")
                    rp.SetParameterValue("mZiro", "")
                Else
                    rp.SetParameterValue("Ziro", mZiro)
                    rp.SetParameterValue("mZiro", ml_string(1298, "Žiro račun:"))
                End If
                If mMB = "" Then
                    rp.SetParameterValue("MB", "")
                    rp.SetParameterValue("mMB", "")
                Else
                    rp.SetParameterValue("MB", mMB)
                    rp.SetParameterValue("mMB", ml_string(3393, "MB:"))
                End If
                rp.SetParameterValue("OIB", mOIB)
                rp.SetParameterValue("mTel", ml_string(89, "Telefon:"))
                rp.SetParameterValue("mFax", ml_string(23, "Fax:"))
                rp.SetParameterValue("mOIB", ml_string(15, "OIB:"))
                rp.SetParameterValue("mIban", ml_string(1295, "IBAN:"))
                rp.SetParameterValue("mSwift", ml_string(4211, "SWIFT:"))
                ' Up to three IBANs are joined with commas, skipping empty ones; for example,
                ' mIban A, an empty mIban2 and mIban3 C give A,C. SWIFT codes follow the same
                ' rule.
                rp.SetParameterValue("Iban", mIban & IIf(Len(mIban2) > 0, "," & mIban2, "") & IIf(Len(mIban3) > 0, "," & mIban3, ""))
                rp.SetParameterValue("Swift", mSwift & IIf(Len(mSwift2) > 0, "," & mSwift2, "") & IIf(Len(mSwift3) > 0, "," & mSwift3, ""))
                ' This choice overwrites the mOIB caption set a few lines above, so the Drzava
                ' setting decides between the PIB and OIB captions.
                If GetSetting("Bratenex", "OM", "Drzava", "0") = "1" Then
                    rp.SetParameterValue("mOIB", ml_string(3302, "PIB:"))
                Else
                    rp.SetParameterValue("mOIB", ml_string(15, "OIB:"))
                End If
            ElseIf GetSetting("Bratenex", "OM", "IspisiNazivFirmeNaA4", "1") = "0" And GetSetting("Bratenex", "OM", "LogoDokPlusTekst", "0") = "1" Then
                rp.PageHeaderSection5.SectionFormat.EnableSuppress = True
                rp.Section2.SectionFormat.EnableSuppress = True
                ' Unlike the first mode, this mode explicitly shows PageHeaderSection4 and hides
                ' PageHeaderSection1.
                rp.PageHeaderSection4.SectionFormat.EnableSuppress = False
                rp.PageHeaderSection1.SectionFormat.EnableSuppress = True
                rp.SetParameterValue("NazivKorisnika", mNazivKorisnika)
                rp.SetParameterValue("AdresaKorisnika", mAdresaKorisnika)
                rp.SetParameterValue("Tel", mTelefon)
                rp.SetParameterValue("Fax", mFax)
                If mZiro = "" Then
                    rp.SetParameterValue("Ziro", "")
                    rp.SetParameterValue("mZiro", "")
                Else
                    rp.SetParameterValue("Ziro", mZiro)
                    rp.SetParameterValue("mZiro", ml_string(1298, "Žiro račun:"))
                End If
                If mMB = "" Then
                    rp.SetParameterValue("MB", "")
                    rp.SetParameterValue("mMB", "")
                Else
                    rp.SetParameterValue("MB", mMB)
                    rp.SetParameterValue("mMB", ml_string(3393, "MB:"))
                End If
                rp.SetParameterValue("OIB", mOIB)
                rp.SetParameterValue("mTel", ml_string(89, "Telefon:"))
                rp.SetParameterValue("mFax", ml_string(23, "Fax:"))
                rp.SetParameterValue("mOIB", ml_string(15, "OIB:"))
                rp.SetParameterValue("mIban", ml_string(1295, "IBAN:"))
                rp.SetParameterValue("mSwift", ml_string(4211, "SWIFT:"))
                rp.SetParameterValue("Iban", mIban & IIf(Len(mIban2) > 0, "," & mIban2, "") & IIf(Len(mIban3) > 0, "," & mIban3, ""))
                rp.SetParameterValue("Swift", mSwift & IIf(Len(mSwift2) > 0, "," & mSwift2, "") & IIf(Len(mSwift3) > 0, "," & mSwift3, ""))
                If GetSetting("Bratenex", "OM", "Drzava", "0") = "1" Then
                    rp.SetParameterValue("mOIB", ml_string(3302, "PIB:"))
                Else
                    rp.SetParameterValue("mOIB", ml_string(15, "OIB:"))
                End If
            Else
                ' mOIB is picked here but reset to empty below, so in this mode every header
                ' caption and value ends empty.
                If GetSetting("Bratenex", "OM", "Drzava", "0") = "1" Then
                    rp.SetParameterValue("mOIB", ml_string(3302, "PIB:"))
                Else
                    rp.SetParameterValue("mOIB", ml_string(15, "OIB:"))
                End If
                rp.SetParameterValue("NazivKorisnika", "")
                rp.SetParameterValue("AdresaKorisnika", "")
                rp.SetParameterValue("Tel", "")
                rp.SetParameterValue("Fax", "")
                rp.SetParameterValue("Ziro", "")
                rp.SetParameterValue("MB", "")
                rp.SetParameterValue("OIB", "")
                rp.SetParameterValue("mTel", "")
                rp.SetParameterValue("mFax", "")
                rp.SetParameterValue("mZiro", "")
                rp.SetParameterValue("mMB", "")
                rp.SetParameterValue("mOIB", "")
                rp.SetParameterValue("mIban", "")
                rp.SetParameterValue("mSwift", "")
                rp.SetParameterValue("Iban", "")
                rp.SetParameterValue("Swift", "")
            End If
            ' The memorandum block runs after the header modes and overrides their section flags.
            ' The LogoNaDok block after it overrides them again, so with both settings on,
            ' Section2 ends suppressed.
            If GetSetting("Bratenex", "OM", "IspisNaMemorandum", "0") = "1" Then
                rp.PageHeaderSection5.SectionFormat.EnableSuppress = True
                rp.Section2.SectionFormat.EnableSuppress = False
                rp.PageHeaderSection4.SectionFormat.EnableSuppress = True
                rp.PageHeaderSection1.SectionFormat.EnableSuppress = True
                ' Heights are stored in whole centimetres and multiplied by twips per centimetre;
                ' the default 2 gives 1133.86, which CInt rounds to 1134 twips. A non-numeric
                ' setting throws and lands in the Catch.
                rp.Section2.Height = CInt(Convert.ToInt32(GetSetting("Bratenex", "OM", "VisinaMemoranduma", "2")) * 566.929133858) 'cm u twips
                rp.PageFooterSection2.Height = CInt(Convert.ToInt32(GetSetting("Bratenex", "OM", "VisinaMemorandumaFooter", "0")) * 566.929133858) 'cm u twips
            Else
                rp.Section2.SectionFormat.EnableSuppress = True
                ' Without a memorandum, the footer space is removed as well as the header section.
                rp.PageFooterSection2.Height = 0
            End If
            If GetSetting("Bratenex", "OM", "LogoNaDok", "0") = "1" Then
                rp.Section2.SectionFormat.EnableSuppress = True
                rp.PageHeaderSection4.SectionFormat.EnableSuppress = True
                rp.PageHeaderSection1.SectionFormat.EnableSuppress = True
                ' The logo section is shown only when a logo survived the length check above.
                If IsNothing(dtLogo) Then
                    rp.PageHeaderSection5.SectionFormat.EnableSuppress = True
                Else
                    rp.PageHeaderSection5.SectionFormat.EnableSuppress = False
                End If
            End If

            rp.SetParameterValue("NaslovDokumenta", ml_string(6414, "PREGLED ISPORUKA ROBE"))
            rp.SetParameterValue("mDatumIspisa", ml_string(6369, "Datum ispisa:"))
            rp.SetParameterValue("mGodina", ml_string(705, "Godina"))
            rp.SetParameterValue("mBroj", ml_string(443, "Broj"))
            rp.SetParameterValue("mDatum", ml_string(445, "Datum"))
            rp.SetParameterValue("mOpis", ml_string(719, "Opis"))
            rp.SetParameterValue("mIsporukaZa", ml_string(6415, "Isporuka za - država"))
            rp.SetParameterValue("mRegistracija", ml_string(1013, "Registracija"))
            rp.SetParameterValue("mZavisniTrosak", ml_string(6408, "Zavisni trošak"))
            rp.SetParameterValue("mTecajHRK", ml_string(6409, "Tečaj HRK"))
            rp.SetParameterValue("mBrojKoleta", ml_string(6410, "Broj koleta"))
            rp.SetParameterValue("mTezina", ml_string(1015, "Težina"))
            rp.SetParameterValue("mStatus", ml_string(436, "Status"))

            ' The period label is built from fixed text and dd.MM.yyyy dates, not from ml_string.
            rp.SetParameterValue("Period", "Period od " & Format(DatumOd, "dd.MM.yyyy") & " do " & Format(DatumDo, "dd.MM.yyyy"))
            rp.SetParameterValue("DatumIspisa", Format(Date.Now, "dd.MM.yyyy HH:mm:ss"))
            ' The footer info joins the major, minor and build parts of the application version,
            ' the machine name, the user name and the print time.
            rp.SetParameterValue("rptInfo", ml_string(3339, " SmartOffice Ver:") & My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor & "." & My.Application.Info.Version.Build & ", " & My.Computer.Name & ", " & My.User.Name & ", " & Format(Date.Now, "dd.MM.yyyy HH:mm:ss"))
            frmCR.WindowState = FormWindowState.Maximized
            ' frmCR is used as the shared form instance and is maximized before it is shown.
            frmCR.Show()
            Call poruka_radim(True, "", "")
        Catch ex As Exception
            ' On any error the busy indicator is reset before the message box, and frmCR is not
            ' shown.
            Call poruka_radim(True, "", "")
            MsgBox(ex.Message)
        End Try

    End Sub

    Private Sub txtOpis_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtOpis.TextChanged

    End Sub

    Private Sub btnZakljuci_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnZakljuci.Click
        ' The checks run in this order and each can end the click: main database, permission 367
        ' for gUserID, user confirmation, then ZakljuciIsporuku.
        If Not OvaBaza.IsGlavna Then
            Call Poruka(ml_string(4199, "DOKUMENT SE DEFINIRA NA GLAVNOJ BAZI PODATAKA!"))
            System.Windows.Forms.Application.DoEvents()
            Exit Sub
        End If

        If Not DozvolaOK(367, gUserID, True) Then
            Exit Sub
        End If

        ' A zero extra cost only warns, and closing continues to the confirmation.
        If nudZavisniTrosak.Value = 0 Then
            XtraMessageBox.Show(ml_string(4200, "NAPOMENA !") & vbNewLine & vbNewLine & _
                                ml_string(4201, "NEDOSTAJE VRIJEDNOST ZAVISNIH TROŠKOVA !!!"), ml_string(4202, "VAŽNO !"), _
                                MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If

        If XtraMessageBox.Show(ml_string(3310, "JESTE LI SIGURNI ?"), ml_string(4212, "ZAKLJUČENJE"), _
                                MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If

        ' ZakljuciIsporuku must return True before the status is written; on False, nothing
        ' further happens here.
        If Not ZakljuciIsporuku() Then Exit Sub

        Dim sSQL As String = ""
        Dim myCommand As New SqlClient.SqlCommand("", myConnection)
        Try
            ' Status 2 is the value the overview query shows as Zaključen.
            sSQL = "UPDATE Isporuke SET Status=2, UserZaklj=@UserZaklj, DatumZaklj=@DatumZaklj where ID=@ID"
            myCommand.CommandText = sSQL
            ' A Nothing gUserName is stored as an empty string, and the close date is sent as
            ' formatted text rather than as a Date.
            myCommand.Parameters.AddWithValue("@UserZaklj", If(gUserName, ""))
            myCommand.Parameters.AddWithValue("@DatumZaklj", Format(Date.Now, "yyyy-MM-dd HH:mm:ss"))
            myCommand.Parameters.AddWithValue("@ID", nudID.Value)
            myCommand.ExecuteNonQuery()
            ' Postavi reloads the form from the same ID so the closed status shows; it is skipped
            ' if the UPDATE throws.
            Postavi(CType(nudID.Value, Integer))
            Call Poruka(ml_string(4213, "DOKUMENT USPJEŠNO ZAKLJUČEN"))
            System.Windows.Forms.Application.DoEvents()
        Catch ex As Exception
            XtraMessageBox.Show(ml_string(4214, "GREŠKA PRI ZAKLJUČENJU DOKUMENTA ISPORUKE") & vbNewLine & vbNewLine & _
                                ex.Message, _
                                ml_string(4212, "ZAKLJUČENJE"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

End Class
