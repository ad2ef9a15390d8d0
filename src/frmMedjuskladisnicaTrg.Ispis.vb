' Builds and shows the print preview of an inter-warehouse transfer document of trade goods on the
' button click. It loads the document's line items and a per-VAT-rate summary for the header ID in
' nudIDMed, and picks one of two Crystal reports by mDrzava. It then fills the report parameters
' with localized labels, company details, form field values and a document title. The finished
' report goes to the shared frmCR viewer. poruka_radim is called with False before the work and
' with True after it, on both the success and the error path.
Imports CrystalDecisions.CrystalReports.Engine
Imports SmartOffice_Cs
Imports SmartOffice.Helper
Partial Public Class frmMedjuskladisnicaTrg
    Inherits DevExpress.XtraEditors.XtraForm

    Private Sub btnIspis_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnIspis.Click
        ' This separate Try swallows any error from the indicator call or DoEvents, so a failure
        ' there never stops the printing.
        Try
            poruka_radim(False, "", "")
            ' Lets pending window messages run so the poruka_radim(False) call can take effect
            ' before the queries start.
            Application.DoEvents()
        Catch ex As Exception

        End Try
        Try

            Dim dt As DataTable
            dt = Nothing
            ' Line items ordered by BrStavke. Naziv gets the article code in brackets only when
            ' Sifra is not empty, and Iznos is Kolicina times MPC.
            dt = SelectResult("SELECT MedjusklS.IDGlave, MedjusklS.BrStavke, MedjusklS.IDArtikla, case when Artikli.Sifra <> '' then Artikli.Naziv + '( ' + Artikli.Sifra + ' )' else Artikli.Naziv end as Naziv, MedjusklS.Kolicina, MedjusklS.NC, MedjusklS.Marza, MedjusklS.MarzaIznos, MedjusklS.PDVID, MedjusklS.PDVStopa, MedjusklS.PDVIznos, MedjusklS.Ambalaza, MedjusklS.MPC, MedjusklS.Kolicina * MedjusklS.MPC AS Iznos, MedjusklS.EAN FROM Artikli INNER JOIN MedjusklS ON Artikli.ID = MedjusklS.IDArtikla WHERE MedjusklS.IDGlave = " & nudIDMed.Value & " ORDER BY MedjusklS.BrStavke", Nothing, True)
            ' Per-rate VAT summary with packaging taken out of the price first. Example: Kolicina
            ' 2, MPC 13, Ambalaza 0.5, rate 25 gives osnovica 25/1.25 = 20, porez 25*25/125 = 5,
            ' pov_nak 1, mpv 26.
            Dim dsPorezi As DataTable = SelectResult("select porezipdv.Naziv, pdvstopa stopa, sum(kolicina*(mpc-ambalaza)/(1+(pdvstopa/100))) osnovica, sum(((mpc-Ambalaza)*kolicina) * (pdvstopa/(100+pdvstopa))) porez, sum(kolicina*ambalaza) pov_nak, sum (kolicina*mpc) mpv from Medjuskls  inner join porezipdv on Medjuskls.pdvid=porezipdv.ID where Medjuskls.IDGlave = " & nudIDMed.Value & "group by pdvstopa, naziv ", Nothing, True)


            Dim r As ReportClass = Nothing
            ' When mDrzava is 2 the rptMedjuSklTrg_SLO report is used, and it gets no tax
            ' subreport data. The summary query still runs in both cases.
            If mDrzava = 2 Then
                r = New rptMedjuSklTrg_SLO
            Else
                r = New rptMedjuSklTrg()
                ' Subreports(0) of rptMedjuSklTrg receives the per-rate summary, while the main
                ' report receives the line items.
                r.Subreports(0).SetDataSource(dsPorezi)
            End If

            r.SetDataSource(dt)
            ' The viewer holds the same report object, so the parameters set below are in place
            ' when frmCR is shown.
            frmCR.CrystalReportViewer1.ReportSource = r

            ' The caption parameters below exist only for rptMedjuSklTrg, so they are skipped for
            ' the other report.
            If mDrzava <> 2 Then
                r.SetParameterValue("mOtpremnoMT", MLString.ml_string(6372, "Otpremno mjesto troška:"))
                r.SetParameterValue("mDopremnoMT", MLString.ml_string(6371, "Dopremno mjesto troška:"))

                r.SetParameterValue("mNapomena", MLString.ml_string(93, "Napomena:"))
                r.SetParameterValue("mBrojDokumenta", MLString.ml_string(2434, "Broj dokumenta:"))
                r.SetParameterValue("mDatum", MLString.ml_string(96, "Datum:"))
                r.SetParameterValue("mDatumZakljucenja", MLString.ml_string(880, "Datum zaključenja:"))

                r.SetParameterValue("mRB", MLString.ml_string(57, "RB"))
                r.SetParameterValue("mNazivArtikla", MLString.ml_string(120, "Naziv artikla"))
                r.SetParameterValue("mKolicina", MLString.ml_string(446, "Količina"))
                r.SetParameterValue("mNC", MLString.ml_string(117, "NC"))
                r.SetParameterValue("mNV", MLString.ml_string(2709, "NV"))
                r.SetParameterValue("mPDV", MLString.ml_string(974, "PDV %"))
                r.SetParameterValue("mMarzaIznos", MLString.ml_string(6436, "Marža  iznos"))
                r.SetParameterValue("mAmbalaza", MLString.ml_string(90, "Ambalaža"))
                r.SetParameterValue("mVPC", MLString.ml_string(1036, "VPC"))
                r.SetParameterValue("mMPC", MLString.ml_string(118, "MPC"))
                r.SetParameterValue("mIznos", MLString.ml_string(633, "Iznos"))
                r.SetParameterValue("mUkupno", MLString.ml_string(1048, "UKUPNO:"))
            End If

            r.SetParameterValue("NazivKorisnika", modSmartOffice.mNazivKorisnika)
            r.SetParameterValue("AdresaKorisnika", modSmartOffice.mAdresaKorisnika)
            r.SetParameterValue("Tel", modSmartOffice.mTelefon)
            r.SetParameterValue("Fax", modSmartOffice.mFax)
            r.SetParameterValue("Ziro", modSmartOffice.mZiro)
            r.SetParameterValue("MB", modSmartOffice.mOIB)

            ' mZiro and mMB set here are overwritten further down by the mDrzava branch, so that
            ' branch decides their final text.
            r.SetParameterValue("mTel", MLString.ml_string(89, "Telefon:"))
            r.SetParameterValue("mFax", MLString.ml_string(23, "Fax:"))
            r.SetParameterValue("mZiro", MLString.ml_string(1298, "Žiro račun:"))
            r.SetParameterValue("mMB", MLString.ml_string(15, "OIB:"))

            ' Footer text built from the application version, machine name, user name and the
            ' current time.
            r.SetParameterValue("rptInfo", MLString.ml_string(3339, " SmartOffice Ver:") & My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor & "." & My.Application.Info.Version.Build & ", " & My.Computer.Name & ", " & My.User.Name & ", " & Format(Date.Now, "dd.MM.yyyy HH:mm:ss"))

            r.SetParameterValue("Otpremno", cboOtpremno.Text)
            r.SetParameterValue("Dopremno", cboDopremno.Text)
            r.SetParameterValue("Datum", dtpDatum.Value)
            r.SetParameterValue("DatumZaklj", dtpDatumZaklj.Value)
            ' Document number printed as "Broj / Godina", for example "15 / " followed by the
            ' nudGodina value.
            r.SetParameterValue("Broj", nudBroj.Value.ToString & " / " & nudGodina.Value.ToString)
            r.SetParameterValue("Napomena", txtNapomena.Text)
            r.SetParameterValue("StatusDokumenta", lblStatusDok.Text)

            If mDrzava = 2 Then
                r.SetParameterValue("mZiro", MLString.ml_string(4342, "TRR:"))
                r.SetParameterValue("mMB", MLString.ml_string(4343, "DŠ:"))
            Else
                r.SetParameterValue("mZiro", MLString.ml_string(1298, "Žiro račun:"))
                r.SetParameterValue("mMB", MLString.ml_string(15, "OIB:"))
            End If

            ' The title depends on chkUlaz (entry or exit) and chkKonsignacija, which gives four
            ' titles for each report. For mDrzava 2 the titles are fixed text and are not looked
            ' up through MLString.
            If chkUlaz.Checked = True Then
                If mDrzava = 2 Then
                    r.SetParameterValue("NazivDokumenta", IIf(chkKonsignacija.Checked = True, "MEDSKLADIŠČNI VHOD TRGOVSKEGA BLAGA KONSIGNACIJA", "MEDSKLADIŠČNI VHOD TRGOVSKEGA BLAGA"))
                Else
                    r.SetParameterValue("NazivDokumenta", IIf(chkKonsignacija.Checked = True, MLString.ml_string(4542, "MEĐUSKLADIŠNI ULAZ TRGOVAČKE ROBE KONSIGNACIJA"), MLString.ml_string(4543, "MEĐUSKLADIŠNI ULAZ TRGOVAČKE ROBE")))
                End If
            Else
                If mDrzava = 2 Then
                    r.SetParameterValue("NazivDokumenta", IIf(chkKonsignacija.Checked = True, "MEDSKLADIŠČNI IZHOD TRGOVSKEGA BLAGA KONSIGNACIJA", "MEDSKLADIŠČNI IZHOD TRGOVSKEGA BLAGA"))
                Else
                    r.SetParameterValue("NazivDokumenta", IIf(chkKonsignacija.Checked = True, MLString.ml_string(4544, "MEĐUSKLADIŠNI IZLAZ TRGOVAČKE ROBE KONSIGNACIJA"), MLString.ml_string(4545, "MEĐUSKLADIŠNI IZLAZ TRGOVAČKE ROBE")))
                End If
            End If
            ' The viewer is shown only after every parameter is set. An exception before this
            ' point leaves it unshown.
            frmCR.WindowState = FormWindowState.Maximized
            frmCR.Show()
            poruka_radim(True, "", "")

        Catch ex As Exception
            ' Resets the indicator before the error box appears, so it does not stay in the
            ' working state.
            poruka_radim(True, "", "")
            DevExpress.XtraEditors.XtraMessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

End Class
