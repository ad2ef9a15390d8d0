' Prints the calculation open on this form through Crystal Reports, either as a combined
' receipt-and-calculation document or as a calculation alone. One click handler chooses among four
' branches. Whether the database has remote connections decides where the layout switch is read
' from: a per-cost-center settings entry or a registry value. That switch then picks the layout.
' Each branch loads line rows, dependent-cost rows and, for the combined layout, VAT summary rows
' by the calculation ID in nudIDKalk, binds them to the report and its subreports, fills caption
' and header parameters from the form's controls and shared company fields, and shows the result
' in the frmCR viewer. The poruka_radim call is made with False before the work and with True on
' both the success and error paths.
Imports Excel = Microsoft.Office.Interop.Excel
Imports IxvotoKomponente.Gvb.String
Imports IxvotoKomponente.Gvb.Table
Imports IxvotoKomponente.Gvb.Database
Imports System.Data.OleDb
Imports System.Math
Imports SmartOffice.modSmartOffice
Imports CrystalDecisions
Imports CrystalDecisions.CrystalReports
Imports System.Data.SqlClient

Partial Public Class frmKalkulacijaTrg
    Inherits DevExpress.XtraEditors.XtraForm


    ''' <summary>
    ''' Handles the print button. Every failure while querying or filling parameters ends in the
    ''' outer Catch, so the viewer is only shown when all steps of the chosen branch have completed.
    ''' </summary>
    Private Sub btnIspis_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnIspis.Click
        Try
            ' This first call sits in its own Try with an empty Catch, so a failure here or in
            ' DoEvents never stops the printing that follows.
            poruka_radim(False, "", "")
            ' DoEvents processes pending window messages so the form can repaint before the
            ' blocking queries start.
            Application.DoEvents()
        Catch ex As Exception
        End Try

        ' Main work: pick a layout, load its data and fill its parameters inside one Try whose
        ' Catch makes the closing poruka_radim call and shows the error text.
        Try
            ' The tables start as Nothing and are filled inside whichever branch runs; TablePDV is
            ' used only by the combined receipt-and-calculation layout.
            Dim TableKalk As DataTable = Nothing
            Dim TablePDV As DataTable = Nothing
            Dim TableZT As DataTable = Nothing
            Dim TableBaza As DataTable = Nothing
            ' With remote connections, the layout switch comes from the per-cost-center settings
            ' in DictPostavkeRadaMT, keyed by the selected cost center value converted to Long.
            ' Otherwise it is read from a registry setting further down. Both paths lead to the
            ' same two report layouts.
            If OvaBaza.ImaUdaljeneKonekcije Then
                ' True selects the combined receipt-and-calculation layout; False falls through to
                ' the calculation-only layout at the Else.
                If DictPostavkeRadaMT.Item(CLng(cboMT.SelectedValue)).MT_PRIMKAKALKULACIJA = True Then
                    ' Typed as the common ReportClass base so either country-specific layout can
                    ' be held in one variable and filled by the same code below.
                    Dim rptPrimka As CrystalDecisions.CrystalReports.Engine.ReportClass = Nothing
                    ' mDrzava 1 picks the BIH layout; 2 and every other value pick the standard
                    ' one, so the first and last branches create the same report.
                    If mDrzava = 2 Then
                        rptPrimka = New rptKalkulacijaPrimka
                    ElseIf mDrzava = 1 Then
                        rptPrimka = New rptKalkulacijaPrimka_BIH
                    Else
                        rptPrimka = New rptKalkulacijaPrimka
                    End If

                    ' Receipt lines are matched to calculation lines by article and line number
                    ' (RB = BrStavke), under a receipt header ID equal to the calculation ID. This adds Kolicina and the receipt's
                    ' EAN to each row. PDV_KN is rounded to two decimals here, while the query
                    ' used under the local setting rounds NC instead.
                    TableKalk = SelectResult(" SELECT KalkulacijeS.ID, KalkulacijeS.RB, KalkulacijeS.IDArtikla, Artikli.Naziv, " & _
                        " KalkulacijeS.ZadnjaCijena, KalkulacijeS.FakturnaCijena, KalkulacijeS.RbtZbroj, " & _
                        " KalkulacijeS.RbtOsnovni_P, KalkulacijeS.RbtOsnovni_KN, KalkulacijeS.RbtDodatni1_P, " & _
                        " KalkulacijeS.RbtDodatni1_KN, KalkulacijeS.RbtDodatni2_P, " & _
                        " KalkulacijeS.RbtDodatni2_KN, KalkulacijeS.RbtDodatni3_P, KalkulacijeS.RbtDodatni3_KN, " & _
                        " KalkulacijeS.RbtDodatni4_P, KalkulacijeS.RbtDodatni4_KN, " & _
                        " KalkulacijeS.RbtDodatni5_P, KalkulacijeS.RbtDodatni5_KN, KalkulacijeS.UkupniRabat_P, " & _
                        " KalkulacijeS.UkupniRabat_KN, KalkulacijeS.NC, " & _
                        " KalkulacijeS.Marza_P, KalkulacijeS.Marza_KN, KalkulacijeS.PDV_P, round(KalkulacijeS.PDV_KN,2) PDV_KN, " & _
                        " KalkulacijeS.Ambalaza, KalkulacijeS.MPC, PrimkeS.Kolicina, PrimkeS.EAN, Artikli.Sifra,KalkulacijeS.ZavisniTrosak,JMJ.NazivJMJ " & _
                        " FROM Artikli INNER JOIN " & _
                        " KalkulacijeS ON Artikli.ID = KalkulacijeS.IDArtikla " & _
                        " INNER JOIN Primkes on PrimkeS.IDArtikla= KalkulacijeS.IDArtikla and PrimkeS.BrStavke = KalkulacijeS.RB " & _
                        " inner join JMJ on JMJ.IDJMJ=artikli.Jmj" & _
                        " WHERE KalkulacijeS.ID = " & nudIDKalk.Value & " and PrimkeS.IDGlave = " & nudIDKalk.Value & " ORDER BY KalkulacijeS.RB ", Nothing, True)


                    ' VAT summary for the receipt, grouped per tax name and rate and sorted by
                    ' rate. Osnovica backs the tax out of the gross price net of packaging and
                    ' multiplies by quantity. For example, MPC 12.50, Ambalaza 0.50, rate 25 and
                    ' quantity 4 give (12.00 / 1.25) * 4 = 38.40. The tax amount here comes from
                    ' PrimkeS.PDVIznos, unlike the local combined branch, which uses
                    ' KalkulacijeS.PDV_KN.
                    TablePDV = SelectResult("Select PoreziPDV.Naziv,SUM((PrimkeS.MPC-PrimkeS.Ambalaza)/(1+PrimkeS.PDVStopa/100)*PrimkeS.Kolicina) as Osnovica, PrimkeS.PDVStopa, SUM(PrimkeS.PDVIznos*PrimkeS.Kolicina) as PDVIznos from PrimkeS inner join PoreziPDV on PrimkeS.PDVID = PoreziPDV.ID where PrimkeS.IDGlave=" & nudIDKalk.Value & " Group by PoreziPDV.Naziv, PrimkeS.PDVStopa Order by PrimkeS.PDVStopa", Nothing, True)
                    ' Dependent costs of the calculation, ordered by RB; the same query is run in
                    ' all four branches.
                    TableZT = SelectResult("select RB,NazivTroska, StopaPDV, IznosPDV, IznosValuta, IznosKn from KalkulacijeT where id = " & nudIDKalk.Value & " order by RB", Nothing, True)
                    ' Subreport indexes follow the report definition: index 1 takes the dependent
                    ' costs and index 0 the VAT summary, so swapping them would bind each table to
                    ' the wrong subreport.
                    rptPrimka.Subreports(1).SetDataSource(TableZT)
                    rptPrimka.Subreports(0).SetDataSource(TablePDV)
                    ' The main report body is driven by the line table, one detail row per
                    ' calculation line in RB order.
                    rptPrimka.SetDataSource(TableKalk)
                    ' The report is attached to the shared viewer form before the parameters are
                    ' set; the viewer itself is only shown once every parameter has been filled.
                    frmCR.CrystalReportViewer1.ReportSource = rptPrimka
                    ' Caption parameters are only set when mDrzava is not 1, so the BIH layout
                    ' receives just the header and document values set after this block.
                    If mDrzava <> 1 Then
                        ' Each caption is fetched with ml_string by a numeric key plus a fallback
                        ' text. Every parameter name must exist in the report definition, or
                        ' SetParameterValue raises an error that ends in the message box below.
                        rptPrimka.SetParameterValue("mMT", MLString.ml_string(55, "Mjesto troška:"))
                        rptPrimka.SetParameterValue("mDatumKalkulacije", MLString.ml_string(1025, "Datum kalkulacije:"))
                        rptPrimka.SetParameterValue("mDatumZakljucenja", MLString.ml_string(880, "Datum zaključenja:"))
                        rptPrimka.SetParameterValue("mBroj", MLString.ml_string(98, "Broj:"))
                        rptPrimka.SetParameterValue("mDobavljac", MLString.ml_string(520, "Dobavljač:"))
                        rptPrimka.SetParameterValue("mVrijediOd", MLString.ml_string(497, "Vrijedi od:"))
                        rptPrimka.SetParameterValue("mNapomena", MLString.ml_string(93, "Napomena:"))
                        rptPrimka.SetParameterValue("mRB", MLString.ml_string(57, "RB"))
                        rptPrimka.SetParameterValue("mNazivArtikla", MLString.ml_string(120, "Naziv artikla"))
                        rptPrimka.SetParameterValue("mJMJ", MLString.ml_string(114, "JMJ"))
                        rptPrimka.SetParameterValue("mKolicina", MLString.ml_string(446, "Količina"))
                        rptPrimka.SetParameterValue("mFakturna", MLString.ml_string(1842, "Fakturna"))
                        ' Discount and margin captions carry a percent sign here, with separate
                        ' amount captions, matching the percentage and amount columns of the line
                        ' table.
                        rptPrimka.SetParameterValue("mRabat", MLString.ml_string(862, "Rabat %"))
                        rptPrimka.SetParameterValue("mRabatIznos", MLString.ml_string(2947, "Rabat iznos"))
                        rptPrimka.SetParameterValue("mNC", MLString.ml_string(117, "NC"))
                        rptPrimka.SetParameterValue("mZavisniTrosak", MLString.ml_string(6423, "Zavisni Trošak"))
                        rptPrimka.SetParameterValue("mMarza", MLString.ml_string(1033, "Marža %"))
                        rptPrimka.SetParameterValue("mMarzaIznos", MLString.ml_string(2216, "Marža iznos"))
                        rptPrimka.SetParameterValue("mAmbalaza", MLString.ml_string(90, "Ambalaža"))
                        rptPrimka.SetParameterValue("mPDV", MLString.ml_string(974, "PDV %"))
                        rptPrimka.SetParameterValue("mPDVIznos", MLString.ml_string(2347, "PDV iznos"))
                        rptPrimka.SetParameterValue("mMPC", MLString.ml_string(118, "MPC"))
                        ' Unlike the other captions, this one is a fixed text and does not go
                        ' through MLString.
                        rptPrimka.SetParameterValue("mMPCNetto", "Netto MPC")
                    End If
                    ' Company header values come from shared fields. In this layout the MB
                    ' parameter is filled from mOIB and labelled with the OIB caption, whereas the
                    ' calculation-only layout fills MB from mMB and passes the OIB separately.
                    rptPrimka.SetParameterValue("NazivKorisnika", mNazivKorisnika)
                    rptPrimka.SetParameterValue("AdresaKorisnika", mAdresaKorisnika)
                    rptPrimka.SetParameterValue("Tel", mTelefon)
                    rptPrimka.SetParameterValue("Fax", mFax)
                    rptPrimka.SetParameterValue("Ziro", mZiro)
                    rptPrimka.SetParameterValue("MB", mOIB)
                    rptPrimka.SetParameterValue("mTel", MLString.ml_string(89, "Telefon:"))
                    rptPrimka.SetParameterValue("mFax", MLString.ml_string(23, "Fax:"))
                    rptPrimka.SetParameterValue("mZiro", MLString.ml_string(1298, "Žiro račun:"))
                    rptPrimka.SetParameterValue("mMB", MLString.ml_string(15, "OIB:"))
                    ' The footer line joins, separated by commas, the translated prefix, the
                    ' assembly version as Major.Minor.Build, the machine name, the Windows user,
                    ' and the print time as day.month.year hours:minutes:seconds.
                    rptPrimka.SetParameterValue("rptInfo", MLString.ml_string(3339, " SmartOffice Ver:") & My.Application.Info.Version.Major & "." _
                                           & My.Application.Info.Version.Minor & "." _
                                           & My.Application.Info.Version.Build _
                                           & ", " & My.Computer.Name & ", " & My.User.Name & ", " & Format(Date.Now, "dd.MM.yyyy HH:mm:ss"))
                    ' Header values are taken from what the form controls hold at print time
                    ' rather than reread from the database, so the printout shows the form's
                    ' current contents.
                    rptPrimka.SetParameterValue("MT", cboMT.Text)
                    rptPrimka.SetParameterValue("DatumKalk", dtpDatum.Value)
                    rptPrimka.SetParameterValue("DatumZaklj", dtpDatumZaklj.Value)
                    ' The document number is shown as number and year from the two up-down
                    ' controls, e.g. 17 and 24 give "17 / 24".
                    rptPrimka.SetParameterValue("Broj", nudBroj.Value.ToString & " / " & nudGodina.Value.ToString)
                    rptPrimka.SetParameterValue("VrijediOd", dtpVrijediOd.Value)
                    rptPrimka.SetParameterValue("Napomena", txtNapomena.Text)
                    rptPrimka.SetParameterValue("Dobavljac", cboDobavljac.Text)
                    ' In the remote branch the title depends only on the consignment checkbox, for
                    ' every mDrzava value; the local branch below uses a different title for
                    ' mDrzava 1. IIf evaluates both ml_string calls before choosing.
                    rptPrimka.SetParameterValue("NazivDokumenta", IIf(chkKonsignacija.Checked, MLString.ml_string(4288, "PRIMKA I KALKULACIJA KONSIGNACIJA"), MLString.ml_string(4289, "PRIMKA I KALKULACIJA")))
                    ' The viewer is maximized before Show so it opens full screen.
                    frmCR.WindowState = FormWindowState.Maximized
                    frmCR.Show()
                Else

                    ' Calculation-only layout: no receipt join and no VAT subreport, so it needs
                    ' only the line table and the dependent costs.
                    Dim rptKalk As New rptKalkulacija

                    ' Lines come from KalkulacijeS alone, with the EAN taken from the calculation
                    ' line and no quantity column. Inner joins to Artikli and JMJ drop lines whose
                    ' article or unit is not found. PDV_KN and NC are passed through unrounded
                    ' here.
                    TableKalk = SelectResult(" SELECT KalkulacijeS.ID, KalkulacijeS.RB, KalkulacijeS.IDArtikla, Artikli.Naziv, " & _
                        " KalkulacijeS.ZadnjaCijena, KalkulacijeS.FakturnaCijena, KalkulacijeS.RbtZbroj, " & _
                        " KalkulacijeS.RbtOsnovni_P, KalkulacijeS.RbtOsnovni_KN, KalkulacijeS.RbtDodatni1_P, " & _
                        " KalkulacijeS.RbtDodatni1_KN, KalkulacijeS.RbtDodatni2_P, " & _
                        " KalkulacijeS.RbtDodatni2_KN, KalkulacijeS.RbtDodatni3_P, KalkulacijeS.RbtDodatni3_KN, " & _
                        " KalkulacijeS.RbtDodatni4_P, KalkulacijeS.RbtDodatni4_KN, " & _
                        " KalkulacijeS.RbtDodatni5_P, KalkulacijeS.RbtDodatni5_KN, KalkulacijeS.UkupniRabat_P, " & _
                        " KalkulacijeS.UkupniRabat_KN, KalkulacijeS.NC, " & _
                        " KalkulacijeS.Marza_P, KalkulacijeS.Marza_KN, KalkulacijeS.PDV_P, KalkulacijeS.PDV_KN, " & _
                        " KalkulacijeS.Ambalaza, KalkulacijeS.MPC, KalkulacijeS.EAN, Artikli.Sifra, KalkulacijeS.ZavisniTrosak,JMJ.NazivJMJ " & _
                        " FROM Artikli INNER JOIN " & _
                        " KalkulacijeS ON Artikli.ID = KalkulacijeS.IDArtikla " & _
                        " inner join JMJ on JMJ.IDJMJ=Artikli.jmj" & _
                        " WHERE KalkulacijeS.ID = " & nudIDKalk.Value & " ORDER BY KalkulacijeS.RB ", Nothing, True)

                    TableZT = SelectResult("select RB,NazivTroska, StopaPDV, IznosPDV, IznosValuta, IznosKn from KalkulacijeT where id = " & nudIDKalk.Value & " order by RB", Nothing, True)
                    ' This layout has a single subreport, at index 0, which takes the dependent
                    ' costs.
                    rptKalk.Subreports(0).SetDataSource(TableZT)
                    rptKalk.SetDataSource(TableKalk)
                    frmCR.CrystalReportViewer1.ReportSource = rptKalk
                    ' In this layout the captions are set for every mDrzava value, with no country
                    ' condition.
                    rptKalk.SetParameterValue("mMT", MLString.ml_string(55, "Mjesto troška:"))
                    rptKalk.SetParameterValue("mDatumKalkulacije", MLString.ml_string(1025, "Datum kalkulacije:"))
                    rptKalk.SetParameterValue("mDatumZakljucenja", MLString.ml_string(880, "Datum zaključenja:"))
                    rptKalk.SetParameterValue("mBroj", MLString.ml_string(98, "Broj:"))
                    rptKalk.SetParameterValue("mDobavljac", MLString.ml_string(520, "Dobavljač:"))
                    rptKalk.SetParameterValue("mVrijediOd", MLString.ml_string(497, "Vrijedi od:"))
                    rptKalk.SetParameterValue("mNapomena", MLString.ml_string(93, "Napomena:"))
                    rptKalk.SetParameterValue("mRB", MLString.ml_string(57, "RB"))
                    rptKalk.SetParameterValue("mNazivArtikla", MLString.ml_string(120, "Naziv artikla"))
                    rptKalk.SetParameterValue("mJMJ", MLString.ml_string(114, "JMJ"))
                    ' Besides the overall discount caption, this layout labels each of the five
                    ' additional discount columns separately.
                    rptKalk.SetParameterValue("mRabat", MLString.ml_string(506, "Rabat"))
                    rptKalk.SetParameterValue("mRabat1", MLString.ml_string(6424, "Rabat 1"))
                    rptKalk.SetParameterValue("mRabat2", MLString.ml_string(6425, "Rabat 2"))
                    rptKalk.SetParameterValue("mRabat3", MLString.ml_string(6426, "Rabat 3"))
                    rptKalk.SetParameterValue("mRabat4", MLString.ml_string(6427, "Rabat 4"))
                    rptKalk.SetParameterValue("mRabat5", MLString.ml_string(6428, "Rabat 5"))
                    rptKalk.SetParameterValue("mZavisniTrosak", MLString.ml_string(6423, "Zavisni Trošak"))
                    rptKalk.SetParameterValue("mNC", MLString.ml_string(117, "NC"))
                    rptKalk.SetParameterValue("mMarza", MLString.ml_string(1034, "Marža"))
                    rptKalk.SetParameterValue("mPDV", MLString.ml_string(875, "PDV"))
                    rptKalk.SetParameterValue("mAmbalaza", MLString.ml_string(90, "Ambalaža"))
                    rptKalk.SetParameterValue("mMPC", MLString.ml_string(118, "MPC"))
                    ' NaslovDokumenta is the title parameter of this layout and is fixed; the
                    ' combined layout uses NazivDokumenta and varies it by checkbox and country.
                    rptKalk.SetParameterValue("NaslovDokumenta", MLString.ml_string(3999, "KALKULACIJA"))
                    rptKalk.SetParameterValue("NazivKorisnika", mNazivKorisnika)
                    rptKalk.SetParameterValue("AdresaKorisnika", mAdresaKorisnika)
                    rptKalk.SetParameterValue("Tel", mTelefon)
                    rptKalk.SetParameterValue("Fax", mFax)
                    rptKalk.SetParameterValue("Ziro", mZiro)
                    ' MB and OIB are separate parameters here, filled from mMB and mOIB, each with
                    ' its own caption.
                    rptKalk.SetParameterValue("MB", mMB)
                    rptKalk.SetParameterValue("mTel", MLString.ml_string(89, "Telefon:"))
                    rptKalk.SetParameterValue("mFax", MLString.ml_string(23, "Fax:"))
                    rptKalk.SetParameterValue("mZiro", MLString.ml_string(1298, "Žiro račun:"))
                    rptKalk.SetParameterValue("mMB", MLString.ml_string(3393, "MB:"))
                    rptKalk.SetParameterValue("mOIB", MLString.ml_string(15, "OIB:"))
                    rptKalk.SetParameterValue("OIB", mOIB)
                    ' The barcode text joins a fixed prefix, the selected cost center value and
                    ' the calculation ID, e.g. cost center 5 and calculation 123 give "2-5=123".
                    rptKalk.SetParameterValue("Barcode1", "2-" & cboMT.SelectedValue & "=" & nudIDKalk.Value)
                    rptKalk.SetParameterValue("rptInfo", MLString.ml_string(3339, " SmartOffice Ver:") & My.Application.Info.Version.Major & "." _
                                           & My.Application.Info.Version.Minor & "." _
                                           & My.Application.Info.Version.Build _
                                           & ", " & My.Computer.Name & ", " & My.User.Name & ", " & Format(Date.Now, "dd.MM.yyyy HH:mm:ss"))
                    rptKalk.SetParameterValue("MT", cboMT.Text)
                    rptKalk.SetParameterValue("DatumKalk", dtpDatum.Value)
                    rptKalk.SetParameterValue("DatumZaklj", dtpDatumZaklj.Value)
                    rptKalk.SetParameterValue("Broj", nudBroj.Value.ToString & " / " & nudGodina.Value.ToString)
                    rptKalk.SetParameterValue("VrijediOd", dtpVrijediOd.Value)
                    rptKalk.SetParameterValue("Napomena", txtNapomena.Text)
                    rptKalk.SetParameterValue("Dobavljac", cboDobavljac.Text)
                    frmCR.WindowState = FormWindowState.Maximized
                    frmCR.Show()
                End If
            Else
                'Ispis Kalkulacije i primke
                If GetSetting("Bratenex", "OM", "PrimkaKalkulacija", "0") = "1" Then
                    ' Reached when the registry value, which defaults to "0" when absent, equals
                    ' "1"; any other value takes the calculation-only Else branch.
                    Dim rptPrimka As CrystalDecisions.CrystalReports.Engine.ReportClass = Nothing
                    ' Same country choice as in the remote branch: only mDrzava 1 gets the BIH
                    ' layout.
                    If mDrzava = 2 Then
                        rptPrimka = New rptKalkulacijaPrimka
                    ElseIf mDrzava = 1 Then
                        rptPrimka = New rptKalkulacijaPrimka_BIH
                    Else
                        rptPrimka = New rptKalkulacijaPrimka
                    End If

                    ' Same line query as the remote combined layout, except that NC is rounded to
                    ' two decimals and PDV_KN is not. Receipt lines are matched on article and
                    ' line number under a receipt header ID equal to the calculation ID, so
                    ' calculation lines without such a receipt line are left out of the printout.
                    TableKalk = SelectResult(" SELECT KalkulacijeS.ID, KalkulacijeS.RB, KalkulacijeS.IDArtikla, Artikli.Naziv, " & _
                        " KalkulacijeS.ZadnjaCijena, KalkulacijeS.FakturnaCijena, KalkulacijeS.RbtZbroj, " & _
                        " KalkulacijeS.RbtOsnovni_P, KalkulacijeS.RbtOsnovni_KN, KalkulacijeS.RbtDodatni1_P, " & _
                        " KalkulacijeS.RbtDodatni1_KN, KalkulacijeS.RbtDodatni2_P, " & _
                        " KalkulacijeS.RbtDodatni2_KN, KalkulacijeS.RbtDodatni3_P, KalkulacijeS.RbtDodatni3_KN, " & _
                        " KalkulacijeS.RbtDodatni4_P, KalkulacijeS.RbtDodatni4_KN, " & _
                        " KalkulacijeS.RbtDodatni5_P, KalkulacijeS.RbtDodatni5_KN, KalkulacijeS.UkupniRabat_P, " & _
                        " KalkulacijeS.UkupniRabat_KN, round(KalkulacijeS.NC,2) NC, " & _
                        " KalkulacijeS.Marza_P, KalkulacijeS.Marza_KN, KalkulacijeS.PDV_P, KalkulacijeS.PDV_KN, " & _
                        " KalkulacijeS.Ambalaza, KalkulacijeS.MPC, PrimkeS.Kolicina, PrimkeS.EAN, Artikli.Sifra,KalkulacijeS.ZavisniTrosak,JMJ.NazivJMJ " & _
                        " FROM Artikli INNER JOIN " & _
                        " KalkulacijeS ON Artikli.ID = KalkulacijeS.IDArtikla " & _
                        " inner join JMJ on JMJ.IDJMJ=Artikli.jmj" & _
                        " INNER JOIN Primkes on PrimkeS.IDArtikla = KalkulacijeS.IDArtikla and PrimkeS.BrStavke = KalkulacijeS.RB " & _
                        " WHERE KalkulacijeS.ID = " & nudIDKalk.Value & " and PrimkeS.IDGlave = " & nudIDKalk.Value & " ORDER BY KalkulacijeS.RB ", Nothing, True)


                    ' The VAT summary is built from calculation lines joined to receipt lines by
                    ' header ID and line number. The filter on PrimkeS.IDGlave keeps only lines
                    ' with a receipt match, so the left join behaves like an inner one. The rate
                    ' for grouping and for the base comes from PrimkeS, while the tax name comes
                    ' through KalkulacijeS.PDV_ID. The tax amount is PDV_KN times the receipt
                    ' quantity, e.g. PDV_KN 2.40 and quantity 4 give 9.60.
                    TablePDV = SelectResult("Select PoreziPDV.Naziv,SUM((PrimkeS.MPC-PrimkeS.Ambalaza)/(1+PrimkeS.PDVStopa/100)*PrimkeS.Kolicina) as Osnovica, PrimkeS.PDVStopa, SUM(KalkulacijeS.PDV_KN*PrimkeS.Kolicina) as PDVIznos from KalkulacijeS " & _
                                            " left join primkes on KalkulacijeS.id = PrimkeS.IDGlave and KalkulacijeS.RB=PrimkeS.BrStavke " & _
                                            " inner join PoreziPDV on KalkulacijeS.PDV_ID = PoreziPDV.ID where PrimkeS.IDGlave=" & nudIDKalk.Value & " Group by PoreziPDV.Naziv, PrimkeS.PDVStopa Order by primkes.PDVStopa", Nothing, True)
                    TableZT = SelectResult("select RB,NazivTroska, StopaPDV, IznosPDV, IznosValuta, IznosKn from KalkulacijeT where id = " & nudIDKalk.Value & " order by RB", Nothing, True)
                    ' Same subreport binding as the remote combined layout: dependent costs at
                    ' index 1, VAT summary at index 0.
                    rptPrimka.Subreports(1).SetDataSource(TableZT)
                    rptPrimka.Subreports(0).SetDataSource(TablePDV)
                    rptPrimka.SetDataSource(TableKalk)
                    frmCR.CrystalReportViewer1.ReportSource = rptPrimka
                    ' As in the remote combined layout, captions are skipped for mDrzava 1.
                    If mDrzava <> 1 Then
                        rptPrimka.SetParameterValue("mMT", MLString.ml_string(55, "Mjesto troška:"))
                        rptPrimka.SetParameterValue("mDatumKalkulacije", MLString.ml_string(1025, "Datum kalkulacije:"))
                        rptPrimka.SetParameterValue("mDatumZakljucenja", MLString.ml_string(880, "Datum zaključenja:"))
                        rptPrimka.SetParameterValue("mBroj", MLString.ml_string(98, "Broj:"))
                        rptPrimka.SetParameterValue("mDobavljac", MLString.ml_string(520, "Dobavljač:"))
                        rptPrimka.SetParameterValue("mVrijediOd", MLString.ml_string(497, "Vrijedi od:"))
                        rptPrimka.SetParameterValue("mNapomena", MLString.ml_string(93, "Napomena:"))
                        rptPrimka.SetParameterValue("mRB", MLString.ml_string(57, "RB"))
                        rptPrimka.SetParameterValue("mNazivArtikla", MLString.ml_string(120, "Naziv artikla"))
                        rptPrimka.SetParameterValue("mJMJ", MLString.ml_string(114, "JMJ"))
                        rptPrimka.SetParameterValue("mKolicina", MLString.ml_string(446, "Količina"))
                        rptPrimka.SetParameterValue("mFakturna", MLString.ml_string(1842, "Fakturna"))
                        rptPrimka.SetParameterValue("mRabat", MLString.ml_string(862, "Rabat %"))
                        rptPrimka.SetParameterValue("mRabatIznos", MLString.ml_string(2947, "Rabat iznos"))
                        rptPrimka.SetParameterValue("mNC", MLString.ml_string(117, "NC"))
                        rptPrimka.SetParameterValue("mZavisniTrosak", MLString.ml_string(6423, "Zavisni Trošak"))
                        rptPrimka.SetParameterValue("mMarza", MLString.ml_string(1033, "Marža %"))
                        rptPrimka.SetParameterValue("mMarzaIznos", MLString.ml_string(2216, "Marža iznos"))
                        rptPrimka.SetParameterValue("mAmbalaza", MLString.ml_string(90, "Ambalaža"))
                        rptPrimka.SetParameterValue("mPDV", MLString.ml_string(974, "PDV %"))
                        rptPrimka.SetParameterValue("mPDVIznos", MLString.ml_string(2347, "PDV iznos"))
                        rptPrimka.SetParameterValue("mMPC", MLString.ml_string(118, "MPC"))
                        rptPrimka.SetParameterValue("mMPCNetto", "Netto MPC")
                    End If
                    rptPrimka.SetParameterValue("NazivKorisnika", mNazivKorisnika)
                    rptPrimka.SetParameterValue("AdresaKorisnika", mAdresaKorisnika)
                    rptPrimka.SetParameterValue("Tel", mTelefon)
                    rptPrimka.SetParameterValue("Fax", mFax)
                    rptPrimka.SetParameterValue("Ziro", mZiro)
                    ' As in the remote combined layout, MB carries mOIB under the OIB caption.
                    rptPrimka.SetParameterValue("MB", mOIB)
                    rptPrimka.SetParameterValue("mTel", MLString.ml_string(89, "Telefon:"))
                    rptPrimka.SetParameterValue("mFax", MLString.ml_string(23, "Fax:"))
                    rptPrimka.SetParameterValue("mZiro", MLString.ml_string(1298, "Žiro račun:"))
                    rptPrimka.SetParameterValue("mMB", MLString.ml_string(15, "OIB:"))
                    rptPrimka.SetParameterValue("rptInfo", MLString.ml_string(3339, " SmartOffice Ver:") & My.Application.Info.Version.Major & "." _
                                           & My.Application.Info.Version.Minor & "." _
                                           & My.Application.Info.Version.Build _
                                           & ", " & My.Computer.Name & ", " & My.User.Name & ", " & Format(Date.Now, "dd.MM.yyyy HH:mm:ss"))
                    rptPrimka.SetParameterValue("MT", cboMT.Text)
                    rptPrimka.SetParameterValue("DatumKalk", dtpDatum.Value)
                    rptPrimka.SetParameterValue("DatumZaklj", dtpDatumZaklj.Value)
                    rptPrimka.SetParameterValue("Broj", nudBroj.Value.ToString & " / " & nudGodina.Value.ToString)
                    rptPrimka.SetParameterValue("VrijediOd", dtpVrijediOd.Value)
                    rptPrimka.SetParameterValue("Napomena", txtNapomena.Text)
                    rptPrimka.SetParameterValue("Dobavljac", cboDobavljac.Text)
                    ' The title depends on the country here. For mDrzava 1 both checkbox states
                    ' give the same text (key 4290); otherwise the consignment checkbox chooses
                    ' between keys 4288 and 4289.
                    If mDrzava <> 1 Then
                        rptPrimka.SetParameterValue("NazivDokumenta", IIf(chkKonsignacija.Checked, MLString.ml_string(4288, "PRIMKA I KALKULACIJA KONSIGNACIJA"), MLString.ml_string(4289, "PRIMKA I KALKULACIJA")))
                    Else
                        rptPrimka.SetParameterValue("NazivDokumenta", IIf(chkKonsignacija.Checked, MLString.ml_string(4290, "KALKULACIJA CIJENA"), MLString.ml_string(4290, "KALKULACIJA CIJENA")))
                    End If
                    frmCR.WindowState = FormWindowState.Maximized
                    frmCR.Show()
                Else
                    ' Local calculation-only layout; its query, subreport binding and parameters
                    ' match the remote calculation-only branch, so a change to one usually needs
                    ' the same change in the other.
                    Dim rptKalk As New rptKalkulacija
                    TableKalk = SelectResult(" SELECT KalkulacijeS.ID, KalkulacijeS.RB, KalkulacijeS.IDArtikla, Artikli.Naziv, " & _
                        " KalkulacijeS.ZadnjaCijena, KalkulacijeS.FakturnaCijena, KalkulacijeS.RbtZbroj, " & _
                        " KalkulacijeS.RbtOsnovni_P, KalkulacijeS.RbtOsnovni_KN, KalkulacijeS.RbtDodatni1_P, " & _
                        " KalkulacijeS.RbtDodatni1_KN, KalkulacijeS.RbtDodatni2_P, " & _
                        " KalkulacijeS.RbtDodatni2_KN, KalkulacijeS.RbtDodatni3_P, KalkulacijeS.RbtDodatni3_KN, " & _
                        " KalkulacijeS.RbtDodatni4_P, KalkulacijeS.RbtDodatni4_KN, " & _
                        " KalkulacijeS.RbtDodatni5_P, KalkulacijeS.RbtDodatni5_KN, KalkulacijeS.UkupniRabat_P, " & _
                        " KalkulacijeS.UkupniRabat_KN, KalkulacijeS.NC, " & _
                        " KalkulacijeS.Marza_P, KalkulacijeS.Marza_KN, KalkulacijeS.PDV_P, KalkulacijeS.PDV_KN, " & _
                        " KalkulacijeS.Ambalaza, KalkulacijeS.MPC, KalkulacijeS.EAN, Artikli.Sifra, KalkulacijeS.ZavisniTrosak,JMJ.NazivJMJ " & _
                        " FROM Artikli INNER JOIN " & _
                        " KalkulacijeS ON Artikli.ID = KalkulacijeS.IDArtikla " & _
                        " inner join JMJ on JMJ.IDJMJ=Artikli.JMJ" & _
                        " WHERE KalkulacijeS.ID = " & nudIDKalk.Value & " ORDER BY KalkulacijeS.RB ", Nothing, True)

                    ' Same dependent-cost query as in the other branches, bound to the single
                    ' subreport below.
                    TableZT = SelectResult("select RB,NazivTroska, StopaPDV, IznosPDV, IznosValuta, IznosKn from KalkulacijeT where id = " & nudIDKalk.Value & " order by RB", Nothing, True)
                    rptKalk.Subreports(0).SetDataSource(TableZT)
                    rptKalk.SetDataSource(TableKalk)
                    frmCR.CrystalReportViewer1.ReportSource = rptKalk
                    rptKalk.SetParameterValue("mMT", MLString.ml_string(55, "Mjesto troška:"))
                    rptKalk.SetParameterValue("mDatumKalkulacije", MLString.ml_string(1025, "Datum kalkulacije:"))
                    rptKalk.SetParameterValue("mDatumZakljucenja", MLString.ml_string(880, "Datum zaključenja:"))
                    rptKalk.SetParameterValue("mBroj", MLString.ml_string(98, "Broj:"))
                    rptKalk.SetParameterValue("mDobavljac", MLString.ml_string(520, "Dobavljač:"))
                    rptKalk.SetParameterValue("mVrijediOd", MLString.ml_string(497, "Vrijedi od:"))
                    rptKalk.SetParameterValue("mNapomena", MLString.ml_string(93, "Napomena:"))
                    rptKalk.SetParameterValue("mRB", MLString.ml_string(57, "RB"))
                    rptKalk.SetParameterValue("mNazivArtikla", MLString.ml_string(120, "Naziv artikla"))
                    rptKalk.SetParameterValue("mJMJ", MLString.ml_string(114, "JMJ"))
                    rptKalk.SetParameterValue("mRabat", MLString.ml_string(506, "Rabat"))
                    rptKalk.SetParameterValue("mRabat1", MLString.ml_string(6424, "Rabat 1"))
                    rptKalk.SetParameterValue("mRabat2", MLString.ml_string(6425, "Rabat 2"))
                    rptKalk.SetParameterValue("mRabat3", MLString.ml_string(6426, "Rabat 3"))
                    rptKalk.SetParameterValue("mRabat4", MLString.ml_string(6427, "Rabat 4"))
                    rptKalk.SetParameterValue("mRabat5", MLString.ml_string(6428, "Rabat 5"))
                    rptKalk.SetParameterValue("mZavisniTrosak", MLString.ml_string(6423, "Zavisni Trošak"))
                    rptKalk.SetParameterValue("mNC", MLString.ml_string(117, "NC"))
                    rptKalk.SetParameterValue("mMarza", MLString.ml_string(1034, "Marža"))
                    rptKalk.SetParameterValue("mPDV", MLString.ml_string(875, "PDV"))
                    rptKalk.SetParameterValue("mAmbalaza", MLString.ml_string(90, "Ambalaža"))
                    rptKalk.SetParameterValue("mMPC", MLString.ml_string(118, "MPC"))
                    rptKalk.SetParameterValue("NaslovDokumenta", MLString.ml_string(3999, "KALKULACIJA"))
                    rptKalk.SetParameterValue("NazivKorisnika", mNazivKorisnika)
                    rptKalk.SetParameterValue("AdresaKorisnika", mAdresaKorisnika)
                    rptKalk.SetParameterValue("Tel", mTelefon)
                    rptKalk.SetParameterValue("Fax", mFax)
                    rptKalk.SetParameterValue("Ziro", mZiro)
                    rptKalk.SetParameterValue("MB", mMB)
                    rptKalk.SetParameterValue("mTel", MLString.ml_string(89, "Telefon:"))
                    rptKalk.SetParameterValue("mFax", MLString.ml_string(23, "Fax:"))
                    rptKalk.SetParameterValue("mZiro", MLString.ml_string(1298, "Žiro račun:"))
                    rptKalk.SetParameterValue("mMB", MLString.ml_string(3393, "MB:"))
                    rptKalk.SetParameterValue("mOIB", MLString.ml_string(15, "OIB:"))
                    rptKalk.SetParameterValue("OIB", mOIB)
                    ' Same barcode text as in the remote calculation-only branch: prefix, cost
                    ' center value and calculation ID.
                    rptKalk.SetParameterValue("Barcode1", "2-" & cboMT.SelectedValue & "=" & nudIDKalk.Value)
                    rptKalk.SetParameterValue("rptInfo", MLString.ml_string(3339, " SmartOffice Ver:") & My.Application.Info.Version.Major & "." _
                                           & My.Application.Info.Version.Minor & "." _
                                           & My.Application.Info.Version.Build _
                                           & ", " & My.Computer.Name & ", " & My.User.Name & ", " & Format(Date.Now, "dd.MM.yyyy HH:mm:ss"))
                    rptKalk.SetParameterValue("MT", cboMT.Text)
                    rptKalk.SetParameterValue("DatumKalk", dtpDatum.Value)
                    rptKalk.SetParameterValue("DatumZaklj", dtpDatumZaklj.Value)
                    rptKalk.SetParameterValue("Broj", nudBroj.Value.ToString & " / " & nudGodina.Value.ToString)
                    rptKalk.SetParameterValue("VrijediOd", dtpVrijediOd.Value)
                    rptKalk.SetParameterValue("Napomena", txtNapomena.Text)
                    rptKalk.SetParameterValue("Dobavljac", cboDobavljac.Text)
                    frmCR.WindowState = FormWindowState.Maximized
                    frmCR.Show()
                End If
            End If
            ' Reached only after a viewer was shown; this is the closing call that pairs with the
            ' first poruka_radim call.
            poruka_radim(True, "", "")
        Catch ex As Exception
            ' The error path makes the same closing call before showing the message, so it runs
            ' whether or not printing succeeded.
            poruka_radim(True, "", "")
            MessageBox.Show(ex.Message)
        End Try
    End Sub

End Class
