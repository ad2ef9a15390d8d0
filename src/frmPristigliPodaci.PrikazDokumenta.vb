' Builds and shows a Crystal Reports preview of an incoming document chosen in the
' dgvPristigliPodaci grid. PrikazDokumenta first refuses a row whose NazivDatoteke is filled. It
' then branches on the first four characters of Naziv, reads header and item rows through
' SelectResult, and fills a report's data source and parameters. Each branch hands its report to
' PostaviIzvjestaj before setting any parameter. That method puts the report into the viewer on
' the shared frmCR form and closes and disposes the report it replaces there. The branch then
' maximizes and shows frmCR.
Imports ADODB
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors
Imports System.Text.RegularExpressions
Imports System.Drawing.Printing
Imports CrystalDecisions.CrystalReports.Engine


Partial Public Class frmPristigliPodaci
    Inherits XtraForm

    ''' <summary>
    ''' Naziv selects the document kind by its prefix (KALK, PROI, ZAPI, MEĐU or CJEN). IDDokumenta
    ''' is the header ID, except in CJEN, where it is compared with Kasa. mVrstaSkladista picks
    ''' which price column is shown, and in MEĐU it also picks the report layout.
    ''' </summary>
    Sub PrikazDokumenta(ByVal Naziv As String, ByVal IDDokumenta As Long, ByVal mVrstaSkladista As String)
        Try
            ' A non-empty NazivDatoteke on the selected grid row means the document is refused,
            ' and the message appends that value. At least one row must be selected. Otherwise
            ' SelectedRows(0) throws and the outer Catch ends the call with an error message.
            If Len(dgvPristigliPodaci.SelectedRows(0).Cells("NazivDatoteke").Value) > 0 Then
                poruka_radim(True)
                XtraMessageBox.Show(ml_string(5427, "DOKUMENT NIJE MOGUĆE AKTIVIRATI JER SADRŽI MATIČNE PODATKE KOJI NEDOSTAJU U OVOJ BAZI PODATAKA.") & vbCrLf & vbCrLf & dgvPristigliPodaci.SelectedRows(0).Cells("NazivDatoteke").Value, ml_string(3332, "NAPOMENA"), MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If
            ' poruka_radim(False) and DoEvents run before the queries, and DoEvents lets pending
            ' window messages be processed first. Any exception from these two calls is swallowed
            ' so the preview is still built.
            Try
                poruka_radim(False)
                System.Windows.Forms.Application.DoEvents()
            Catch ex As Exception

            End Try
            Dim mSQLUpit As String = ""
            Dim dt As DataTable
            ' Mid takes at most four characters from position 1, so "KALK…" yields "KALK". A
            ' shorter or unmatched Naziv reaches Case Else.
            Select Case Mid(Naziv, 1, 4)
                Case "KALK"
                    ' IDDokumenta is a Long concatenated straight into the SQL. The LEFT JOIN
                    ' keeps the header even when its Dobavljac has no Adresar row, and NazivTvrtke
                    ' is then DBNull.
                    dt = SelectResult("Select NazivTvrtke,VrijediOd,VrijediDo from KalkulacijeG LEFT JOIN Adresar on KalkulacijeG.Dobavljac=Adresar.ID WHERE KalkulacijeG.ID=" & IDDokumenta)
                    ' Without a header row the method leaves here, and no report is built or
                    ' shown.
                    If dt.Rows.Count = 0 Then Exit Sub
                    Dim mNaslovDokumenta As String = "" & dt.Rows(0)("NazivTvrtke")
                    ' VrijediOd and VrijediDo are converted to Date directly. A DBNull in either
                    ' throws, and the outer Catch reports the error.
                    Dim mVrijediOd As Date = dt.Rows(0)("VrijediOd")
                    Dim mVrijediDo As Date = dt.Rows(0)("VrijediDo")
                    ' The derived table Art gives one row per article. max(EAN.EAN) keeps one
                    ' barcode when an article has several, and the LEFT join gives NULL for an
                    ' article with none. The name gains its Sifra in parentheses when Sifra is
                    ' non-empty, so Naziv "Mlijeko" with Sifra "123" becomes "Mlijeko( 123 )".
                    ' Kolicina is the constant 0, because this document type lists prices only.
                    mSQLUpit = " select Art.EAN, Art.Naziv, KalkulacijeS.MPC, 0 as Kolicina" & _
                        " from KalkulacijeS" & _
                        " INNER JOIN  (select Artikli.ID , max(EAN.EAN) as EAN, case when Artikli.Sifra <> '' then Artikli.Naziv + '( ' + Artikli.Sifra + ' )'" & _
                        " else Artikli.Naziv end as Naziv from Artikli LEFT join EAN on Artikli.ID=Ean.IDARtikla " & _
                        " group by Artikli.ID, Artikli.Naziv, Artikli.Sifra) Art  on KalkulacijeS.IDArtikla=Art.ID " & _
                        " where(KalkulacijeS.ID = " & IDDokumenta & ")"
                    Dim dtPrimka As DataTable = SelectResult(mSQLUpit)
                    ' rptPristigliDokument is the layout used by KALK, PROI and ZAPI, and by MEĐU
                    ' when mVrstaSkladista is "T" or "K".
                    Dim rpt As New rptPristigliDokument
                    rpt.SetDataSource(dtPrimka)
                    ' The report is attached to the viewer after SetDataSource and before the
                    ' parameters are set. The same order appears in every branch.
                    PostaviIzvjestaj(rpt)
                    ' Each caption comes from ml_string with a numeric key and a fallback text, so
                    ' the report headings follow the text ml_string returns.
                    rpt.SetParameterValue("NaslovDokumenta", ml_string(6755, "PREGLED PRISTIGLOG DOKUMENTA"))
                    rpt.SetParameterValue("mRB", ml_string(57, "RB"))
                    rpt.SetParameterValue("mEAN", ml_string(6756, "EAN / Šifra"))
                    rpt.SetParameterValue("mNaziv", ml_string(61, "Naziv"))
                    rpt.SetParameterValue("mMPC", ml_string(118, "MPC"))
                    rpt.SetParameterValue("mKolicina", ml_string(446, "Količina"))
                    ' The company block comes from the fields mNazivKorisnika, mAdresaKorisnika,
                    ' mTelefon, mFax, mZiro and mOIB. The report parameter MB receives mOIB and is
                    ' labelled through mMB.
                    rpt.SetParameterValue("NazivKorisnika", mNazivKorisnika)
                    rpt.SetParameterValue("AdresaKorisnika", mAdresaKorisnika)
                    rpt.SetParameterValue("Tel", mTelefon)
                    rpt.SetParameterValue("Fax", mFax)
                    rpt.SetParameterValue("Ziro", mZiro)
                    rpt.SetParameterValue("MB", mOIB)
                    rpt.SetParameterValue("mTel", ml_string(89, "Telefon:"))
                    rpt.SetParameterValue("mFax", ml_string(23, "Fax:"))
                    rpt.SetParameterValue("mZiro", ml_string(1298, "Žiro račun:"))
                    rpt.SetParameterValue("mMB", ml_string(15, "OIB:"))
                    rpt.SetParameterValue("VrstaDokumenta", ml_string(5438, "MALOPRODAJNA KALKULACIJA"))
                    rpt.SetParameterValue("Tekst1", ml_string(4284, "Dobavljač: ") & mNaslovDokumenta)
                    rpt.SetParameterValue("Tekst2", ml_string(5439, "Kalkulacija vrijedi od: ") & Format(mVrijediOd, "dd.MM.yyyy"))
                    ' A VrijediDo that formats as "01.01.1900" is printed as the open-ended label
                    ' "Kalkulacija vrijedi do: -->" rather than as a date. Any other date is
                    ' printed after the label.
                    If Format(mVrijediDo, "dd.MM.yyyy") = "01.01.1900" Then
                        rpt.SetParameterValue("Tekst3", ml_string(5440, "Kalkulacija vrijedi do: -->"))
                    Else
                        rpt.SetParameterValue("Tekst3", ml_string(5441, "Kalkulacija vrijedi do: ") & Format(mVrijediDo, "dd.MM.yyyy"))
                    End If

                    ' The footer joins the application's major, minor and build version with the
                    ' machine name, the Windows user name and the current timestamp.
                    rpt.SetParameterValue("rptInfo", ml_string(3339, " SmartOffice Ver:") & My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor & "." & My.Application.Info.Version.Build & ", " & My.Computer.Name & ", " & My.User.Name & ", " & Format(Date.Now, "dd.MM.yyyy HH:mm:ss"))
                    ' frmCR is one shared form. It is shown non-modally, so this method returns
                    ' while the preview stays open.
                    frmCR.WindowState = FormWindowState.Maximized
                    frmCR.Show()

                Case "PROI"
                    Dim mNaslovDokumenta As String = ""
                    ' Unlike KALK, a missing header row does not stop this branch.
                    ' mNaslovDokumenta stays empty, mVrijediOd keeps the default Date value, and
                    ' the items are still listed.
                    dt = SelectResult("Select Datum,Napomena from KalkulacijeProizvG where ID=" & IDDokumenta)
                    Dim mVrijediOd As Date
                    If dt.Rows.Count > 0 Then
                        ' Like the KALK supplier name, a DBNull Napomena becomes an empty string.
                        mNaslovDokumenta = "" & dt.Rows(0)("Napomena")
                        mVrijediOd = dt.Rows(0)("Datum")
                    End If
                    ' With "T" the retail price MPC is shown. Any other value shows NC under the
                    ' alias MPC, so the layout's MPC column is filled either way.
                    If mVrstaSkladista = "T" Then
                        ' Here the EAN is read from the KalkulacijeProizvS row itself, and there
                        ' is no EAN table join. Artikli is inner-joined, so item rows without a
                        ' matching article are left out.
                        mSQLUpit = " select KalkulacijeProizvS.EAN, case when Artikli.Sifra <> '' then Artikli.Naziv + '( ' + Artikli.Sifra + ' )' else Artikli.Naziv end as Naziv, KalkulacijeProizvS.MPC, 0 as Kolicina" & _
                            " from KalkulacijeProizvS" & _
                            " inner join Artikli on Artikli.ID = KalkulacijeProizvS.IDArtikla" & _
                            " where KalkulacijeProizvS.ID = " & IDDokumenta
                    Else
                        mSQLUpit = " select KalkulacijeProizvS.EAN, case when Artikli.Sifra <> '' then Artikli.Naziv + '( ' + Artikli.Sifra + ' )' else Artikli.Naziv end as Naziv, KalkulacijeProizvS.NC as MPC, 0 as Kolicina" & _
                            " from KalkulacijeProizvS" & _
                            " inner join Artikli on Artikli.ID = KalkulacijeProizvS.IDArtikla" & _
                            " where KalkulacijeProizvS.ID = " & IDDokumenta
                    End If

                    Dim dtPrimka As DataTable = SelectResult(mSQLUpit)
                    Dim rpt As New rptPristigliDokument
                    rpt.SetDataSource(dtPrimka)
                    PostaviIzvjestaj(rpt)
                    rpt.SetParameterValue("NaslovDokumenta", ml_string(6755, "PREGLED PRISTIGLOG DOKUMENTA"))
                    rpt.SetParameterValue("mRB", ml_string(57, "RB"))
                    rpt.SetParameterValue("mEAN", ml_string(6756, "EAN / Šifra"))
                    rpt.SetParameterValue("mNaziv", ml_string(61, "Naziv"))
                    rpt.SetParameterValue("mMPC", ml_string(118, "MPC"))
                    rpt.SetParameterValue("mKolicina", ml_string(446, "Količina"))
                    rpt.SetParameterValue("NazivKorisnika", mNazivKorisnika)
                    rpt.SetParameterValue("AdresaKorisnika", mAdresaKorisnika)
                    rpt.SetParameterValue("Tel", mTelefon)
                    rpt.SetParameterValue("Fax", mFax)
                    rpt.SetParameterValue("Ziro", mZiro)
                    rpt.SetParameterValue("MB", mOIB)
                    rpt.SetParameterValue("mTel", ml_string(89, "Telefon:"))
                    rpt.SetParameterValue("mFax", ml_string(23, "Fax:"))
                    rpt.SetParameterValue("mZiro", ml_string(1298, "Žiro račun:"))
                    rpt.SetParameterValue("mMB", ml_string(15, "OIB:"))
                    rpt.SetParameterValue("VrstaDokumenta", ml_string(4259, "PROIZVODNA KALKULACIJA"))
                    rpt.SetParameterValue("Tekst1", ml_string(5442, "Datum: ") & Format(mVrijediOd, "dd.MM.yyyy"))
                    rpt.SetParameterValue("Tekst2", ml_string(5443, "Napomena: ") & mNaslovDokumenta)
                    ' Tekst3 is still set to an empty string, so this layout gets the same
                    ' parameter set as in the other branches.
                    rpt.SetParameterValue("Tekst3", "")
                    rpt.SetParameterValue("rptInfo", ml_string(3339, " SmartOffice Ver:") & My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor & "." & My.Application.Info.Version.Build & ", " & My.Computer.Name & ", " & My.User.Name & ", " & Format(Date.Now, "dd.MM.yyyy HH:mm:ss"))
                    frmCR.WindowState = FormWindowState.Maximized
                    frmCR.Show()


                Case "ZAPI"
                    Dim mDatum As Date
                    ' Only the date is read. A missing row leaves mDatum at the default Date
                    ' value, and the item list is still shown.
                    dt = SelectResult("Select Datum from ZapisnikG where ID=" & IDDokumenta)
                    If dt.Rows.Count > 0 Then
                        mDatum = dt.Rows(0)("Datum")
                    End If

                    ' Items are filtered by IDZapisnika rather than by ID. NovaMPC, the price
                    ' column shown for this document, is aliased to MPC so it lands in the
                    ' layout's price column.
                    mSQLUpit = " select ZapisnikS.EAN," & _
                        " case when Artikli.Sifra <> '' then Artikli.Naziv + '( ' + Artikli.Sifra + ' )' else Artikli.Naziv end as Naziv," & _
                        " ZapisnikS.NovaMPC AS MPC, 0 as Kolicina" & _
                        " from ZapisnikS inner join Artikli on Artikli.ID = ZapisnikS.IDArtikla" & _
                        " where ZapisnikS.IDZapisnika = " & IDDokumenta


                    ' dt is reused: it now holds the item rows, and the header date has already
                    ' been copied into mDatum.
                    dt = SelectResult(mSQLUpit)
                    Dim rpt As New rptPristigliDokument
                    rpt.SetDataSource(dt)
                    PostaviIzvjestaj(rpt)
                    rpt.SetParameterValue("NaslovDokumenta", ml_string(6755, "PREGLED PRISTIGLOG DOKUMENTA"))
                    rpt.SetParameterValue("mRB", ml_string(57, "RB"))
                    rpt.SetParameterValue("mEAN", ml_string(6756, "EAN / Šifra"))
                    rpt.SetParameterValue("mNaziv", ml_string(61, "Naziv"))
                    rpt.SetParameterValue("mMPC", ml_string(118, "MPC"))
                    rpt.SetParameterValue("mKolicina", ml_string(446, "Količina"))
                    rpt.SetParameterValue("NazivKorisnika", mNazivKorisnika)
                    rpt.SetParameterValue("AdresaKorisnika", mAdresaKorisnika)
                    rpt.SetParameterValue("Tel", mTelefon)
                    rpt.SetParameterValue("Fax", mFax)
                    rpt.SetParameterValue("Ziro", mZiro)
                    rpt.SetParameterValue("MB", mOIB)
                    rpt.SetParameterValue("mTel", ml_string(89, "Telefon:"))
                    rpt.SetParameterValue("mFax", ml_string(23, "Fax:"))
                    rpt.SetParameterValue("mZiro", ml_string(1298, "Žiro račun:"))
                    rpt.SetParameterValue("mMB", ml_string(15, "OIB:"))
                    rpt.SetParameterValue("VrstaDokumenta", ml_string(5444, "ZAPISNIK O PROMJENI CIJENE"))
                    rpt.SetParameterValue("Tekst1", ml_string(5442, "Datum: ") & Format(mDatum, "dd.MM.yyyy"))
                    rpt.SetParameterValue("Tekst2", "")
                    rpt.SetParameterValue("Tekst3", "")
                    rpt.SetParameterValue("rptInfo", ml_string(3339, " SmartOffice Ver:") & My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor & "." & My.Application.Info.Version.Build & ", " & My.Computer.Name & ", " & My.User.Name & ", " & Format(Date.Now, "dd.MM.yyyy HH:mm:ss"))
                    frmCR.WindowState = FormWindowState.Maximized

                    frmCR.Show()


                Case "MEĐU"
                    ' The source warehouse name is looked up by joining MedjusklG.Otpremno to
                    ' MT.MT. A missing header row ends the method without a report.
                    dt = SelectResult("Select NazivMT,Napomena from MedjusklG LEFT JOIN MT on MedjusklG.Otpremno=MT.MT WHERE MedjusklG.ID=" & IDDokumenta)
                    If dt.Rows.Count = 0 Then Exit Sub
                    ' NazivMT comes through a LEFT JOIN. With no matching MT row it is DBNull, and
                    ' the concatenation turns it into an empty string.
                    Dim mNazivSklada As String = "" & dt.Rows(0)("NazivMT")
                    Dim mNapomena As String = "" & dt.Rows(0)("Napomena")
                    ' For "T" and "K" the MPC column and the stored Kolicina are read. Every other
                    ' value reads NC as MPC, which suits the layout chosen below for that case.
                    If mVrstaSkladista = "T" Or mVrstaSkladista = "K" Then
                        mSQLUpit = " select Art.EAN, Art.Naziv, MedjusklS.MPC, Kolicina" & _
                            " from MedjusklS" & _
                            " INNER JOIN  (select Artikli.ID , max(EAN.EAN) as EAN, case when Artikli.Sifra <> '' then Artikli.Naziv + '( ' + Artikli.Sifra + ' )'" & _
                            " else Artikli.Naziv end as Naziv from Artikli LEFT join EAN on Artikli.ID=Ean.IDARtikla " & _
                            " group by Artikli.ID, Artikli.Naziv, Artikli.Sifra) Art  on MedjusklS.IDArtikla=Art.ID " & _
                            " where(MedjusklS.IDGlave = " & IDDokumenta & ")"
                    Else
                        mSQLUpit = " select Art.EAN, Art.Naziv, MedjusklS.NC as MPC, Kolicina" & _
                            " from MedjusklS" & _
                            " INNER JOIN  (select Artikli.ID , max(EAN.EAN) as EAN, case when Artikli.Sifra <> '' then Artikli.Naziv + '( ' + Artikli.Sifra + ' )'" & _
                            " else Artikli.Naziv end as Naziv from Artikli LEFT join EAN on Artikli.ID=Ean.IDARtikla " & _
                            " group by Artikli.ID, Artikli.Naziv, Artikli.Sifra) Art  on MedjusklS.IDArtikla=Art.ID " & _
                            " where(MedjusklS.IDGlave = " & IDDokumenta & ")"
                    End If


                    dt = SelectResult(mSQLUpit)


                    ' The same "T"/"K" test decides the layout. The else branch uses
                    ' rptPristiglaMSUGO, which has an NC heading and no EAN or MPC captions.
                    If mVrstaSkladista = "T" Or mVrstaSkladista = "K" Then
                        Dim rpt As New rptPristigliDokument
                        rpt.SetDataSource(dt)
                        PostaviIzvjestaj(rpt)
                        rpt.SetParameterValue("NaslovDokumenta", ml_string(6755, "PREGLED PRISTIGLOG DOKUMENTA"))
                        rpt.SetParameterValue("mRB", ml_string(57, "RB"))
                        rpt.SetParameterValue("mEAN", ml_string(6756, "EAN / Šifra"))
                        rpt.SetParameterValue("mNaziv", ml_string(61, "Naziv"))
                        rpt.SetParameterValue("mMPC", ml_string(118, "MPC"))
                        rpt.SetParameterValue("mKolicina", ml_string(446, "Količina"))
                        rpt.SetParameterValue("NazivKorisnika", mNazivKorisnika)
                        rpt.SetParameterValue("AdresaKorisnika", mAdresaKorisnika)
                        rpt.SetParameterValue("Tel", mTelefon)
                        rpt.SetParameterValue("Fax", mFax)
                        rpt.SetParameterValue("Ziro", mZiro)
                        rpt.SetParameterValue("MB", mOIB)
                        rpt.SetParameterValue("mTel", ml_string(89, "Telefon:"))
                        rpt.SetParameterValue("mFax", ml_string(23, "Fax:"))
                        rpt.SetParameterValue("mZiro", ml_string(1298, "Žiro račun:"))
                        rpt.SetParameterValue("mMB", ml_string(15, "OIB:"))
                        ' IIf evaluates both ml_string calls and returns the first for "T". Only
                        ' "K" can reach the second result inside this block, so it gets the
                        ' consignment title.
                        rpt.SetParameterValue("VrstaDokumenta", IIf(mVrstaSkladista = "T", ml_string(5445, "MEĐUSKLADIŠNI ULAZ"), ml_string(5446, "MEĐUSKLADIŠNI ULAZ KONSIGNACIJA")))
                        rpt.SetParameterValue("Tekst1", ml_string(5447, "Otpremno skladište: ") & mNazivSklada)
                        rpt.SetParameterValue("Tekst2", ml_string(5443, "Napomena: ") & mNapomena)
                        rpt.SetParameterValue("Tekst3", "")
                        rpt.SetParameterValue("rptInfo", ml_string(3339, " SmartOffice Ver:") & My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor & "." & My.Application.Info.Version.Build & ", " & My.Computer.Name & ", " & My.User.Name & ", " & Format(Date.Now, "dd.MM.yyyy HH:mm:ss"))
                        frmCR.WindowState = FormWindowState.Maximized
                        frmCR.Show()
                    Else
                        ' This layout gets fewer parameters: mNC replaces mEAN and mMPC, and
                        ' Tekst3 is not set.
                        Dim rpt As New rptPristiglaMSUGO
                        rpt.SetDataSource(dt)
                        PostaviIzvjestaj(rpt)

                        rpt.SetParameterValue("NaslovDokumenta", ml_string(6755, "PREGLED PRISTIGLOG DOKUMENTA"))
                        rpt.SetParameterValue("mRB", ml_string(57, "RB"))
                        rpt.SetParameterValue("mNaziv", ml_string(61, "Naziv"))
                        rpt.SetParameterValue("mNC", ml_string(117, "NC"))
                        rpt.SetParameterValue("mKolicina", ml_string(446, "Količina"))
                        rpt.SetParameterValue("NazivKorisnika", mNazivKorisnika)
                        rpt.SetParameterValue("AdresaKorisnika", mAdresaKorisnika)
                        rpt.SetParameterValue("Tel", mTelefon)
                        rpt.SetParameterValue("Fax", mFax)
                        rpt.SetParameterValue("Ziro", mZiro)
                        rpt.SetParameterValue("MB", mOIB)
                        rpt.SetParameterValue("mTel", ml_string(89, "Telefon:"))
                        rpt.SetParameterValue("mFax", ml_string(23, "Fax:"))
                        rpt.SetParameterValue("mZiro", ml_string(1298, "Žiro račun:"))
                        rpt.SetParameterValue("mMB", ml_string(15, "OIB:"))
                        rpt.SetParameterValue("VrstaDokumenta", ml_string(5448, "UGOSTITELJSKI MEĐUSKLADIŠNI ULAZ"))
                        rpt.SetParameterValue("Tekst1", ml_string(5447, "Otpremno skladište: ") & mNazivSklada)
                        rpt.SetParameterValue("Tekst2", ml_string(5443, "Napomena: ") & mNapomena)
                        rpt.SetParameterValue("rptInfo", ml_string(3339, " SmartOffice Ver:") & My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor & "." & My.Application.Info.Version.Build & ", " & My.Computer.Name & ", " & My.User.Name & ", " & Format(Date.Now, "dd.MM.yyyy HH:mm:ss"))
                        frmCR.WindowState = FormWindowState.Maximized
                        frmCR.Show()
                    End If
                ' For CJEN the text from character 12 of Naziv is the MT value and IDDokumenta is
                ' the Kasa value. Val reads the leading number of that text, so "5" gives MT=5 and
                ' non-numeric text gives 0.
                Case "CJEN"
                    mSQLUpit = " SELECT Artikli.Naziv, CjenikPriprema.MPC1, CjenikPriprema.MPC2, " & _
                        " CjenikPriprema.MPC3, CjenikPriprema.MPC4, CjenikPriprema.MPC5 " & _
                        " FROM Artikli INNER JOIN " & _
                        " CjenikPriprema ON Artikli.ID = CjenikPriprema.IDArtikla " & _
                        " where MT=" & Val(Mid(Naziv, 12)) & " and Kasa=" & IDDokumenta

                    dt = SelectResult(mSQLUpit)
                    ' rptPristigliCjenik shows the name and five retail prices, MPC1 to MPC5, per
                    ' article. It has no EAN or quantity.
                    Dim rpt As New rptPristigliCjenik

                    rpt.SetDataSource(dt)

                    PostaviIzvjestaj(rpt)
                    rpt.SetParameterValue("NaslovDokumenta", ml_string(6757, "PREGLED PRISTIGLOG CJENIKA"))
                    rpt.SetParameterValue("mNazivArtikla", ml_string(120, "Naziv artikla"))
                    rpt.SetParameterValue("mMPC1", ml_string(143, "MPC1"))
                    rpt.SetParameterValue("mMPC2", ml_string(144, "MPC2"))
                    rpt.SetParameterValue("mMPC3", ml_string(145, "MPC3"))
                    rpt.SetParameterValue("mMPC4", ml_string(146, "MPC4"))
                    rpt.SetParameterValue("mMPC5", ml_string(147, "MPC5"))
                    rpt.SetParameterValue("NazivKorisnika", mNazivKorisnika)
                    rpt.SetParameterValue("AdresaKorisnika", mAdresaKorisnika)
                    rpt.SetParameterValue("Tel", mTelefon)
                    rpt.SetParameterValue("Fax", mFax)
                    rpt.SetParameterValue("Ziro", mZiro)
                    rpt.SetParameterValue("MB", mOIB)
                    rpt.SetParameterValue("mTel", ml_string(89, "Telefon:"))
                    rpt.SetParameterValue("mFax", ml_string(23, "Fax:"))
                    rpt.SetParameterValue("mZiro", ml_string(1298, "Žiro račun:"))
                    rpt.SetParameterValue("mMB", ml_string(15, "OIB:"))
                    ' The Datum parameter shows the current date and time, not a date read from
                    ' the price list.
                    rpt.SetParameterValue("Datum", ml_string(5442, "Datum: ") & Format(Date.Now, "dd.MM.yyyy HH:mm:ss"))
                    ' The MT caption prints the raw text from character 12 of Naziv, while the
                    ' query used its Val form. The two can differ if that text holds more than a
                    ' number.
                    rpt.SetParameterValue("MT", ml_string(3630, "Mjesto troška: ") & Mid(Naziv, 12))
                    ' This caption is a fixed string that does not go through ml_string, unlike
                    ' the other labels.
                    rpt.SetParameterValue("Kasa", "Naplatno mjesto - kasa: " & IDDokumenta)
                    rpt.SetParameterValue("rptInfo", ml_string(3339, " SmartOffice Ver:") & My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor & "." & My.Application.Info.Version.Build & ", " & My.Computer.Name & ", " & My.User.Name & ", " & Format(Date.Now, "dd.MM.yyyy HH:mm:ss"))
                    frmCR.WindowState = FormWindowState.Maximized

                    frmCR.Show()

                ' An unrecognised prefix shows an error that includes the whole Naziv, and no
                ' report is built.
                Case Else
                    poruka_radim(True)
                    XtraMessageBox.Show(ml_string(4098, "Greška !") & vbCrLf & Naziv, ml_string(5449, "Prikaz dokumenta"), MessageBoxButtons.OK, MessageBoxIcon.Error)


            End Select
            ' This runs after any branch that did not exit early, including Case Else.
            poruka_radim(True)
        Catch ex As Exception
            ' Any failure in the steps above ends here and the error is shown. The preview does
            ' not appear.
            poruka_radim(True)
            XtraMessageBox.Show(ml_string(4098, "Greška !") & vbCrLf & ex.Message, ml_string(5449, "Prikaz dokumenta"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    ''' <summary>
    ''' PostaviIzvjestaj attaches rpt to the shared viewer first and only then closes and disposes
    ''' the previous report, so the viewer is not left pointing at a disposed report. TryCast
    ''' returns Nothing when the viewer holds no ReportDocument, and nothing is closed in that case.
    ''' The check stari IsNot rpt keeps a report from being disposed when the same instance is
    ''' passed again.
    ''' </summary>
    Private Sub PostaviIzvjestaj(ByVal rpt As ReportDocument)
        Dim stari As ReportDocument = TryCast(frmCR.CrystalReportViewer1.ReportSource, ReportDocument)
        frmCR.CrystalReportViewer1.ReportSource = rpt
        If stari IsNot Nothing AndAlso stari IsNot rpt Then
            stari.Close()
            stari.Dispose()
        End If
    End Sub


End Class
