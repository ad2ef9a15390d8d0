' Prints one stored stock document through a shared viewer form. It reads the header by ID, turns
' the Zakljuceno and Storno flags into a status text and reads the line items. It binds them, plus
' any subreport tables, to the matching Crystal report class, hands that report to
' frmCR.CrystalReportViewer1 and fills its parameters with captions from MLString.ml_string and
' company data from module variables such as mNazivKorisnika and mOIB. Kinds 9, 11, 12 and 13 use
' one layout whatever Trgovina says, and kind 13 prints through mod_dx_reports. The viewer's
' ReportSource, captured before the Select, decides afterwards whether the shared Show still has
' to run.
Imports SmartOffice.mdlAppliValue
Imports SmartSRVConector
Partial Module modSmartOffice
#Region "Ispisi Izvjestaj"
    ''' <summary>
    ''' Builds the printable report for one document and shows it maximized. IDDokumenta is the
    ''' header row ID of the chosen kind. Trgovina picks the trade layout over the hospitality one.
    ''' Konsignacija changes titles where it is used.
    ''' </summary>
    Public Sub IspisDokumenta(ByVal IDDokumenta As Long, ByVal VrstaDokumenta As Integer, ByVal Trgovina As Boolean, ByVal Konsignacija As Boolean)

        ' The price-change and shrinkage branches make the same poruka_radim(False, ...) call
        ' before they print. The error handlers of the quote and price-change branches call it
        ' with True instead.
        Try
            ' Any exception from this call is swallowed, so printing goes on even if it fails.
            Call poruka_radim(False, "", "")
        Catch ex As System.Exception

        End Try

        ' VrstaDokumenta selects the document kind: 1 receipt, 3 or 4 transfer, 5 write-off, 6
        ' return, 9 delivery note, 10 recipe, 11 quote, 12 price-change record, 13 shrinkage. Any
        ' other value skips straight to the shared Show.
        Dim prethodniIzvor As Object = frmCR.CrystalReportViewer1.ReportSource
        ' Only kinds 11 and 12 catch their own errors. In every other kind, a failing query or a
        ' DBNull that cannot convert to a String, Integer or Date propagates out of this method to
        ' the caller.
        Select Case VrstaDokumenta
            'PRIMKA
            Case 1
                ' Each Case is its own block, so the same local names can be declared again in
                ' every branch without clashing.
                Dim rs As DataTable, MT As String, BrDok As String, DatumZaklj As Date, Datum As Date, Godina As Integer, Faktura As String, Otpremnica As String, Racun As String, Status As String
                ' Both joins are left joins, so a receipt whose MT code or PartnerID matches
                ' nothing still returns its one header row, with DBNull in NazivMT or NazivTvrtke.
                ' IDDokumenta is a Long, so only its digits are concatenated into the SQL text.
                rs = SelectResult("select NazivMT, Adresar.NazivTvrtke,Datum,Godina, BrojPrimke, Otpremnica, Racun, Zakljuceno,Storno, DatumZaklj from PrimkeG left join MT on PrimkeG.MT=MT.MT left join Adresar on PrimkeG.PartnerID=Adresar.ID  where PrimkeG.ID=" & IDDokumenta, , True)
                ' An unknown receipt ID prints nothing, and the operator sees no message about it.
                If rs.Rows.Count = 0 Then Exit Select
                ' A DBNull NazivMT from the left join cannot be stored in this String and raises
                ' an exception. Because this branch has no handler, that exception leaves the
                ' method.
                MT = rs.Rows(0).Item("NazivMT")
                ' Formatting to dd.MM.yyyy and parsing back with CDate drops the time of day. The
                ' round trip depends on the current culture accepting that pattern.
                Datum = CDate(Format((rs.Rows(0).Item("Datum")), "dd.MM.yyyy"))
                ' The closing date is read for both layouts, but only the trade receipt passes it
                ' on as DatumZaklj. The hospitality receipt prints no closing date.
                DatumZaklj = CDate(Format((rs.Rows(0).Item("DatumZaklj")), "dd.MM.yyyy"))
                ' BrojPrimke and Godina are used only to build the printed number, so receipt
                ' number 15 prints as "15 / " followed by the year in Godina.
                BrDok = rs.Rows(0).Item("BrojPrimke")
                ' Godina is an Integer, so the header's year must convert to one. A DBNull year
                ' throws here.
                Godina = rs.Rows(0).Item("Godina")
                ' Concatenating with "" turns a DBNull partner name into an empty string. The left
                ' join gives DBNull when the receipt has no matching Adresar row.
                Faktura = "" & rs.Rows(0).Item("NazivTvrtke")
                ' Otpremnica and Racun are assigned without the "" prefix used for the partner
                ' name. The receipt must therefore have both values stored, because a DBNull in
                ' either throws here.
                Otpremnica = rs.Rows(0).Item("Otpremnica")
                Racun = rs.Rows(0).Item("Racun")

                ' The Storno flag is looked at only once the document is closed. An unclosed
                ' document reports as not closed whatever Storno holds. The same three-way status
                ' block repeats in every document kind below.
                If rs.Rows(0).Item("Zakljuceno") = False Then
                    Status = MLString.ml_string(92, "DOKUMENT NIJE ZAKLJUČEN !")
                ElseIf rs.Rows(0).Item("Storno") = False Then
                    Status = MLString.ml_string(3337, "DOKUMENT ZAKLJUČEN !")
                ElseIf rs.Rows(0).Item("Storno") = True Then
                    Status = MLString.ml_string(3336, "DOKUMENT STORNIRAN !")
                Else
                    Status = "???"
                End If

                ' The trade receipt uses rptPrimkaTrg2 with a VAT recap subreport. The hospitality
                ' receipt uses rptPrimkaUGO2 with packaging and goods/cost recap subreports, and
                ' the two layouts receive different line columns.
                If Trgovina Then
                    ' RIGHT JOIN keeps line items whose article no longer exists; their name comes
                    ' out NULL. The article code is appended only when it is non-empty: name
                    ' "Milk" with code "123" gives "Milk( 123 )". A NULL Sifra fails the <> ''
                    ' test and keeps just the name. Iznos is quantity times retail price, so 3 ×
                    ' 12.50 = 37.50.
                    rs = SelectResult("SELECT PrimkeS.IDGlave, PrimkeS.BrStavke, PrimkeS.IDArtikla, case when Artikli.Sifra <> '' then Artikli.Naziv + '( ' + Artikli.Sifra + ' )' else Artikli.Naziv end as Naziv, PrimkeS.Kolicina, PrimkeS.NC, PrimkeS.FakturnaCijena, PrimkeS.Rabat, PrimkeS.RabatIznos, PrimkeS.Marza, PrimkeS.MarzaIznos, PrimkeS.PDVID, PrimkeS.PDVStopa, PrimkeS.PDVIznos, PrimkeS.Ambalaza, PrimkeS.MPC,  PrimkeS.Kolicina * PrimkeS.MPC AS Iznos, PrimkeS.EAN " & " FROM Artikli RIGHT JOIN PrimkeS ON Artikli.ID = PrimkeS.IDArtikla WHERE PrimkeS.IDGlave = " & IDDokumenta & " ORDER BY PrimkeS.BrStavke", , True)
                    Dim rsPDV As DataTable
                    ' The VAT recap takes the packaging amount out of the retail price before
                    ' removing the tax. Take 2 pieces at MPC 12.50, Ambalaza 0.50 and a 25 % rate:
                    ' the base is 2 × 12.00 / 1.25 = 19.20. PDVIznos is multiplied by quantity, so
                    ' it is held per unit. The inner join drops lines whose PDVID has no PoreziPDV
                    ' row. Groups come out one per tax name and rate, ordered by rate.
                    rsPDV = SelectResult("Select PoreziPDV.Naziv,SUM(PrimkeS.Kolicina*(PrimkeS.MPC-PrimkeS.Ambalaza)/(1+PrimkeS.PDVStopa/100)) as Osnovica, PrimkeS.PDVStopa, SUM(PrimkeS.PDVIznos*PrimkeS.Kolicina) as PDVIznos from PrimkeS inner join PoreziPDV on PrimkeS.PDVID = PoreziPDV.ID where PrimkeS.IDGlave=" & IDDokumenta & " Group by PoreziPDV.Naziv, PrimkeS.PDVStopa Order by PrimkeS.PDVStopa", , True)


                    ' A fresh report object is created on each print. This is what makes
                    ' ReportSource differ from the snapshot taken before the Select, so the shared
                    ' Show at the end runs.
                    Dim rptDok As New rptPrimkaTrg2
                    ' The subreport is found by name inside rptPrimkaTrg2, so subrptPrimkaPorezi
                    ' must match the name in the report design. Its table is the grouped VAT
                    ' query, one row per tax name and rate.
                    rptDok.Subreports("subrptPrimkaPorezi").SetDataSource(rsPDV)
                    ' The main report receives only the line items. Header values are not in this
                    ' table and reach the report only through the parameters set below.
                    rptDok.SetDataSource(rs)
                    frmCR.CrystalReportViewer1.ReportSource = rptDok

                    ' Parameters prefixed with m carry captions that ml_string looks up from a
                    ' text ID, with a Croatian default; the unprefixed ones carry document data.
                    ' Every name passed to SetParameterValue has to exist in the report design.
                    rptDok.SetParameterValue("mMT", MLString.ml_string(55, "Mjesto troška:"))
                    ' Caption IDs are shared across kinds. 2434 labels the document number and 55
                    ' the cost centre in every layout that shows them, so editing one of those
                    ' texts changes all reports at once.
                    rptDok.SetParameterValue("mBrDok", MLString.ml_string(2434, "Broj dokumenta:"))
                    rptDok.SetParameterValue("mDatum", MLString.ml_string(96, "Datum:"))
                    rptDok.SetParameterValue("mDatumZak", MLString.ml_string(880, "Datum zaključenja:"))
                    rptDok.SetParameterValue("mDobavljac", MLString.ml_string(520, "Dobavljač:"))
                    rptDok.SetParameterValue("mRB", MLString.ml_string(57, "RB"))
                    rptDok.SetParameterValue("mNaziv", MLString.ml_string(61, "Naziv"))
                    rptDok.SetParameterValue("mKolicina", MLString.ml_string(446, "Količina"))
                    rptDok.SetParameterValue("mFaktCijena", MLString.ml_string(844, "Fakt. cijena"))
                    rptDok.SetParameterValue("mRabat", MLString.ml_string(862, "Rabat %"))
                    rptDok.SetParameterValue("mRabatIznos", MLString.ml_string(2947, "Rabat iznos"))
                    rptDok.SetParameterValue("mNC", MLString.ml_string(117, "NC"))
                    rptDok.SetParameterValue("mMarza", MLString.ml_string(1033, "Marža %"))
                    ' The margin-amount caption here uses text ID 6751, a different ID from the
                    ' 6436 used by the trade transfer. The two reports can therefore word it
                    ' differently.
                    rptDok.SetParameterValue("mMarzaIznos", MLString.ml_string(6751, "Mar. iznos"))
                    rptDok.SetParameterValue("mPDV", MLString.ml_string(974, "PDV %"))
                    rptDok.SetParameterValue("mPDVIznos", MLString.ml_string(1478, "PDV Iznos"))
                    rptDok.SetParameterValue("mAmbalaza", MLString.ml_string(90, "Ambalaža"))
                    rptDok.SetParameterValue("mMPC", MLString.ml_string(118, "MPC"))
                    rptDok.SetParameterValue("mIznos", MLString.ml_string(633, "Iznos"))
                    rptDok.SetParameterValue("mUkupno", MLString.ml_string(1048, "UKUPNO:"))
                    rptDok.SetParameterValue("mDokument", MLString.ml_string(2522, "Dokument:"))
                    ' In this report the MB slot carries the OIB value, to match the OIB: label
                    ' set below. The delivery note and the quote pass MB and OIB separately.
                    rptDok.SetParameterValue("NazivKorisnika", mNazivKorisnika)
                    ' The company block is taken from module variables as they hold at print time.
                    ' An empty variable simply prints blank next to its caption.
                    rptDok.SetParameterValue("AdresaKorisnika", mAdresaKorisnika)
                    rptDok.SetParameterValue("Tel", mTelefon)
                    rptDok.SetParameterValue("Fax", mFax)
                    rptDok.SetParameterValue("Ziro", mZiro)
                    rptDok.SetParameterValue("MB", mOIB)
                    rptDok.SetParameterValue("mTel", MLString.ml_string(89, "Telefon:"))
                    rptDok.SetParameterValue("mFax", MLString.ml_string(23, "Fax:"))
                    rptDok.SetParameterValue("mZiro", MLString.ml_string(1298, "Žiro račun:"))
                    rptDok.SetParameterValue("mMB", MLString.ml_string(15, "OIB:"))



                    ' MT receives the cost-centre name read from the header, not the MT code
                    ' itself.
                    rptDok.SetParameterValue("MT", MT)
                    ' The footer line holds the major.minor.build version, the machine name, the
                    ' Windows user and the print time.
                    rptDok.SetParameterValue("rptInfo", MLString.ml_string(3339, " SmartOffice Ver:") & My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor & "." & My.Application.Info.Version.Build & ", " & My.Computer.Name & ", " & My.User.Name & ", " & Format(Date.Now, "dd.MM.yyyy HH:mm:ss"))
                    ' Datum and DatumZaklj are passed as Date values with the time already
                    ' dropped. How the date looks on paper is decided inside the report.
                    rptDok.SetParameterValue("Datum", Datum)
                    rptDok.SetParameterValue("DatumZaklj", DatumZaklj)
                    ' The number prints as "number / year".
                    rptDok.SetParameterValue("Broj", BrDok.ToString() & " / " & Godina.ToString())
                    ' The parameter name contains a diacritic and must match the report design
                    ' exactly.
                    rptDok.SetParameterValue("Dobavljač", Faktura)
                    ' The trade receipt prints the delivery-note number in the Dokument field. The
                    ' invoice number appears only in the hospitality layout.
                    rptDok.SetParameterValue("Dokument", Otpremnica)
                    ' The receipt prints its status text in every state, including an ordinary
                    ' closed document. The quote is the only kind that blanks the closed status.
                    rptDok.SetParameterValue("StatusDokumenta", Status)


                    ' Konsignacija changes only the title; data and columns stay the same.
                    If Konsignacija = True Then
                        ' Konsignacija matters only in the trade branch. The hospitality receipt
                        ' below has a single title and ignores the flag.
                        rptDok.SetParameterValue("NazivDokumenta", MLString.ml_string(5389, "PRIMKA TRGOVAČKE ROBE KONSIGNACIJA"))
                    Else
                        rptDok.SetParameterValue("NazivDokumenta", MLString.ml_string(5390, "PRIMKA TRGOVAČKE ROBE"))
                    End If

                Else
                    ' The inner join drops receipt lines without an article. Iznos is cost value,
                    ' so 4 × 2.25 = 9.00.
                    rs = SelectResult("Select PrimkeS.BrStavke,PrimkeS.Kolicina,PrimkeS.FakturnaCijena,PrimkeS.Rabat,PrimkeS.NC,  (PrimkeS.NC * PrimkeS.Kolicina) as Iznos,Artikli.Naziv  from PrimkeS inner join Artikli on PrimkeS.IDArtikla=Artikli.ID where PrimkeS.IDGlave=" & IDDokumenta & " order by PrimkeS.BrStavke", , True)
                    Dim rsRekapRobe As DataTable
                    rsRekapRobe = Nothing
                    ' Each half of the UNION ALL is an aggregate without GROUP BY, so it always
                    ' yields exactly one row. The subreport therefore always gets a 'Roba' row
                    ' (Vrsta other than 5) and a 'Trošak' row (Vrsta 5). isnull turns an empty
                    ' half into zeros. Articles whose Vrsta is NULL fall into neither row.
                    rsRekapRobe = SelectResult(" Select 'Roba' as Naziv, isnull(sum(PrimkeS.Kolicina),0) as Kolicina, isnull(sum(PrimkeS.Kolicina*PrimkeS.NC),0) as NV from PrimkeS inner join Artikli on Artikli.ID=PrimkeS.IDArtikla where PrimkeS.IDGlave = " & IDDokumenta & " and Artikli.Vrsta <> 5 UNION ALL Select 'Trošak' as Naziv, isnull(sum(PrimkeS.Kolicina),0) as Kolicina, isnull(sum(PrimkeS.Kolicina*PrimkeS.NC),0) as NV from PrimkeS inner join Artikli on Artikli.ID=PrimkeS.IDArtikla where PrimkeS.IDGlave = " & IDDokumenta & " and Artikli.Vrsta = 5", , True)
                    Dim rsAmbalaza As DataTable
                    ' prikaz_ambalaze is asked for kind 1 and this receipt's ID. The write-off and
                    ' return branches ask for kind 2 with their own ID, and each result feeds a
                    ' packaging subreport.
                    rsAmbalaza = prikaz_ambalaze(1, IDDokumenta)

                    ' rptPrimkaUGO2 takes three tables: packaging, the goods/cost recap and the
                    ' receipt lines. All of them are bound before the report is handed to the
                    ' viewer.
                    Dim rptDok As New rptPrimkaUGO2
                    ' In this report the packaging subreport is named subrpt_ambalaza, while the
                    ' hospitality write-off and return reports name theirs ambalaza. Each name
                    ' must match its own design.
                    rptDok.Subreports("subrpt_ambalaza").SetDataSource(rsAmbalaza)
                    ' When there are no packaging rows, ReportFooterSection2 is suppressed so no
                    ' empty packaging block prints. The section name must match the report design.
                    ' The write-off and return branches follow the same rule.
                    If rsAmbalaza.Rows.Count = 0 Then rptDok.ReportDefinition.Sections("ReportFooterSection2").SectionFormat.EnableSuppress = True
                    ' The recap subreport always receives its two rows, so it prints a Roba line
                    ' and a Trošak line even when one of them is all zeros.
                    rptDok.Subreports("subrptRekapRobe").SetDataSource(rsRekapRobe)
                    ' The receipt lines are bound last in this branch, after the subreports and
                    ' the footer suppression have been set.
                    rptDok.SetDataSource(rs)

                    frmCR.CrystalReportViewer1.ReportSource = rptDok

                    rptDok.SetParameterValue("mMT", MLString.ml_string(55, "Mjesto troška:"))
                    rptDok.SetParameterValue("mDobavljac", MLString.ml_string(520, "Dobavljač:"))
                    rptDok.SetParameterValue("mDokument", MLString.ml_string(2522, "Dokument:"))
                    rptDok.SetParameterValue("mBrDokumenta", MLString.ml_string(2434, "Broj dokumenta:"))
                    ' This caption is the only one in the branch not looked up through ml_string.
                    ' It stays the fixed Croatian text whatever the other text IDs return.
                    rptDok.SetParameterValue("mBrRacuna", "Broj računa:")

                    rptDok.SetParameterValue("mDatum", MLString.ml_string(96, "Datum:"))
                    rptDok.SetParameterValue("mRB", MLString.ml_string(57, "RB"))
                    rptDok.SetParameterValue("mNazivArtikla", MLString.ml_string(120, "Naziv artikla"))
                    rptDok.SetParameterValue("mKolicina", MLString.ml_string(446, "Količina"))
                    rptDok.SetParameterValue("mCijenaPak", MLString.ml_string(6752, "Cijena/pak"))
                    rptDok.SetParameterValue("mRbt", MLString.ml_string(6753, "Rbt %"))
                    rptDok.SetParameterValue("mNC", MLString.ml_string(117, "NC"))
                    rptDok.SetParameterValue("mUkupno", MLString.ml_string(2063, "Ukupno"))
                    rptDok.SetParameterValue("mUkupanIznos", MLString.ml_string(6396, "UKUPAN IZNOS:"))
                    ' The title goes to NaslovDokumenta here, while the trade receipt uses
                    ' NazivDokumenta. Each parameter name must match its own report.
                    rptDok.SetParameterValue("NaslovDokumenta", MLString.ml_string(6754, "PRIMKA UGOSTITELJSKE ROBE"))
                    rptDok.SetParameterValue("NazivKorisnika", mNazivKorisnika)
                    rptDok.SetParameterValue("AdresaKorisnika", mAdresaKorisnika)
                    rptDok.SetParameterValue("Tel", mTelefon)
                    rptDok.SetParameterValue("Fax", mFax)
                    rptDok.SetParameterValue("Ziro", mZiro)
                    rptDok.SetParameterValue("MB", mOIB)
                    rptDok.SetParameterValue("mTel", MLString.ml_string(89, "Telefon:"))
                    rptDok.SetParameterValue("mFax", MLString.ml_string(23, "Fax:"))
                    rptDok.SetParameterValue("mZiro", MLString.ml_string(1298, "Žiro račun:"))
                    rptDok.SetParameterValue("mMB", MLString.ml_string(15, "OIB:"))

                    rptDok.SetParameterValue("MT", MT)
                    rptDok.SetParameterValue("rptInfo", MLString.ml_string(3339, " SmartOffice Ver:") & My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor & "." & My.Application.Info.Version.Build & ", " & My.Computer.Name & ", " & My.User.Name & ", " & Format(Date.Now, "dd.MM.yyyy HH:mm:ss"))
                    rptDok.SetParameterValue("Datum", Datum)
                    rptDok.SetParameterValue("Broj", BrDok.ToString() & " / " & Godina.ToString())
                    rptDok.SetParameterValue("Dobavljač", Faktura)
                    rptDok.SetParameterValue("Dokument", Otpremnica)
                    rptDok.SetParameterValue("BrRacuna", Racun)
                    rptDok.SetParameterValue("StatusDokumenta", Status)

                End If
            ' Kinds 3 and 4 share the data and the layout; 3 is the transfer in and 4 the transfer
            ' out, and they differ only in the title.
            Case 3, 4
                ' A transfer has no partner, so its header yields two cost-centre names and a note
                ' instead of a supplier.
                Dim rs As DataTable, MTOtpremno As String, MTDopremno As String, DatumZaklj As Date, Datum As Date, Godina As Integer, BrDok As String, Napomena As String, Status As String
                ' The MT table is joined twice, once for the shipping and once for the receiving
                ' cost centre. The inner derived table resolves the shipping name first, so the
                ' two NazivMT columns do not collide.
                rs = SelectResult("select x.Otpremno, X.NazivOtpremno, X.Dopremno,  MT.NazivMT as NazivDopremno, X.Datum, x.Godina, X.RBMedjuskl, X.Napomena, X.Zakljuceno, X.Storno, X.DatumZaklj from (select MT.NazivMT as NazivOtpremno, Otpremno, Dopremno, Datum,Godina, RBMedjuskl, Napomena, Zakljuceno,Storno,DatumZaklj from MedjusklG left join MT on MedjusklG.Otpremno=MT.MT where MedjusklG.ID=" & IDDokumenta & ")x left join MT on x.Dopremno =MT.MT", , True)
                ' An unknown transfer ID leaves rs empty, and the branch ends without building
                ' either transfer layout.
                If rs.Rows.Count = 0 Then Exit Select
                ' Both names come from left joins. A code without an MT row gives DBNull, which
                ' cannot become a String and throws.
                MTOtpremno = rs.Rows(0).Item("NazivOtpremno")
                MTDopremno = rs.Rows(0).Item("NazivDopremno")
                Datum = CDate(Format((rs.Rows(0).Item("Datum")), "dd.MM.yyyy"))
                DatumZaklj = CDate(Format((rs.Rows(0).Item("DatumZaklj")), "dd.MM.yyyy"))
                ' RBMedjuskl is the transfer's own number, and it forms "number / year" together
                ' with Godina in both layouts.
                BrDok = rs.Rows(0).Item("RBMedjuskl")
                Godina = rs.Rows(0).Item("Godina")
                ' Napomena is assigned without a "" prefix, so a transfer whose note is DBNull
                ' throws here instead of printing a blank note.
                Napomena = rs.Rows(0).Item("Napomena")
                If rs.Rows(0).Item("Zakljuceno") = False Then
                    Status = MLString.ml_string(92, "DOKUMENT NIJE ZAKLJUČEN !")
                ElseIf rs.Rows(0).Item("Storno") = False Then
                    Status = MLString.ml_string(3337, "DOKUMENT ZAKLJUČEN !")
                ElseIf rs.Rows(0).Item("Storno") = True Then
                    Status = MLString.ml_string(3336, "DOKUMENT STORNIRAN !")
                Else
                    Status = "???"
                End If

                ' The trade transfer binds only its line table. Neither transfer layout has
                ' subreports.
                If Trgovina Then
                    ' The left join keeps transfer lines without an article. Iznos is quantity
                    ' times retail price.
                    rs = SelectResult("select IDGlave,BrStavke,IDArtikla,Naziv,Kolicina,NC,Marza,MarzaIznos,PDVID,PDVStopa,PDVIznos,MedjusklS.Ambalaza,MPC,kolicina*MPC as Iznos,EAN from MedjusklS left join Artikli on MedjusklS.IDArtikla=Artikli.ID where MedjusklS.IDGlave=" & IDDokumenta & " order by BrStavke", , True)
                    Dim rptDok As New rptMedjuSklTrg
                    rptDok.SetDataSource(rs)
                    frmCR.CrystalReportViewer1.ReportSource = rptDok


                    rptDok.SetParameterValue("mOtpremnoMT", MLString.ml_string(6372, "Otpremno mjesto troška:"))
                    rptDok.SetParameterValue("mDopremnoMT", MLString.ml_string(6371, "Dopremno mjesto troška:"))
                    rptDok.SetParameterValue("mNapomena", MLString.ml_string(93, "Napomena:"))
                    rptDok.SetParameterValue("mBrojDokumenta", MLString.ml_string(2434, "Broj dokumenta:"))
                    rptDok.SetParameterValue("mDatum", MLString.ml_string(96, "Datum:"))
                    rptDok.SetParameterValue("mDatumZakljucenja", MLString.ml_string(880, "Datum zaključenja:"))
                    rptDok.SetParameterValue("mRB", MLString.ml_string(57, "RB"))
                    rptDok.SetParameterValue("mNazivArtikla", MLString.ml_string(120, "Naziv artikla"))
                    rptDok.SetParameterValue("mKolicina", MLString.ml_string(446, "Količina"))
                    rptDok.SetParameterValue("mNC", MLString.ml_string(117, "NC"))
                    rptDok.SetParameterValue("mNV", MLString.ml_string(2709, "NV"))
                    rptDok.SetParameterValue("mPDV", MLString.ml_string(974, "PDV %"))
                    rptDok.SetParameterValue("mMarzaIznos", MLString.ml_string(6436, "Marža  iznos"))
                    rptDok.SetParameterValue("mAmbalaza", MLString.ml_string(90, "Ambalaža"))
                    rptDok.SetParameterValue("mVPC", MLString.ml_string(1036, "VPC"))
                    rptDok.SetParameterValue("mMPC", MLString.ml_string(118, "MPC"))
                    rptDok.SetParameterValue("mIznos", MLString.ml_string(633, "Iznos"))
                    rptDok.SetParameterValue("mUkupno", MLString.ml_string(1048, "UKUPNO:"))
                    rptDok.SetParameterValue("NazivKorisnika", mNazivKorisnika)
                    rptDok.SetParameterValue("AdresaKorisnika", mAdresaKorisnika)
                    rptDok.SetParameterValue("Tel", mTelefon)
                    rptDok.SetParameterValue("Fax", mFax)
                    rptDok.SetParameterValue("Ziro", mZiro)
                    rptDok.SetParameterValue("MB", mOIB)
                    rptDok.SetParameterValue("mTel", MLString.ml_string(89, "Telefon:"))
                    rptDok.SetParameterValue("mFax", MLString.ml_string(23, "Fax:"))
                    rptDok.SetParameterValue("mZiro", MLString.ml_string(1298, "Žiro račun:"))
                    rptDok.SetParameterValue("mMB", MLString.ml_string(15, "OIB:"))



                    ' Otpremno and Dopremno carry the cost-centre names, not their codes, matching
                    ' the shipping and receiving captions set above.
                    rptDok.SetParameterValue("Otpremno", MTOtpremno)
                    rptDok.SetParameterValue("Dopremno", MTDopremno)
                    rptDok.SetParameterValue("Napomena", Napomena)

                    ' Four titles cover the trade transfer: kind 3 or 4, each with or without
                    ' consignment. Kind 3 with Konsignacija True, for instance, prints the
                    ' consignment transfer-in title.
                    If VrstaDokumenta = 3 Then 'medj. ulaz
                        If Konsignacija Then
                            rptDok.SetParameterValue("NazivDokumenta", MLString.ml_string(4542, "MEĐUSKLADIŠNI ULAZ TRGOVAČKE ROBE KONSIGNACIJA"))
                        Else
                            rptDok.SetParameterValue("NazivDokumenta", MLString.ml_string(4543, "MEĐUSKLADIŠNI ULAZ TRGOVAČKE ROBE"))
                        End If
                    Else 'medj. izlaz
                        If Konsignacija Then
                            rptDok.SetParameterValue("NazivDokumenta", MLString.ml_string(4544, "MEĐUSKLADIŠNI IZLAZ TRGOVAČKE ROBE KONSIGNACIJA"))
                        Else
                            rptDok.SetParameterValue("NazivDokumenta", MLString.ml_string(4545, "MEĐUSKLADIŠNI IZLAZ TRGOVAČKE ROBE"))
                        End If
                    End If

                    rptDok.SetParameterValue("rptInfo", MLString.ml_string(3339, " SmartOffice Ver:") & My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor & "." & My.Application.Info.Version.Build & ", " & My.Computer.Name & ", " & My.User.Name & ", " & Format(Date.Now, "dd.MM.yyyy HH:mm:ss"))
                    rptDok.SetParameterValue("Datum", Datum)
                    ' Only the trade transfer passes DatumZaklj. The hospitality transfer below
                    ' reads the closing date but prints none.
                    rptDok.SetParameterValue("DatumZaklj", DatumZaklj)
                    rptDok.SetParameterValue("Broj", BrDok.ToString() & " / " & Godina.ToString())
                    rptDok.SetParameterValue("StatusDokumenta", Status)

                Else
                    ' Quantities and cost prices are also shown converted by UdioJMJ. For Kolicina
                    ' 2, UdioJMJ 0.7 and NC 10, KolicinaJMJ is 1.4 and NCJMJ is 7. Iznos still
                    ' uses the unconverted values, giving 2 × 10 = 20.
                    rs = SelectResult("Select BrStavke,IDArtikla,Naziv as NazivArtikla,Kolicina,Kolicina*UdioJMJ as  KolicinaJMJ, NC, NC * UdioJMJ as NCJMJ, UdioJMJ, Kolicina*NC as Iznos, Sifra, PDVID, PDVStopa, PDVIznos from MedjusklS left join Artikli on MedjusklS.IDArtikla=Artikli.ID where MedjusklS.IDGlave=" & IDDokumenta & " order by BrStavke", , True)
                    ' rptMedjuSklUgo shows the JMJ-converted quantity and cost price. Its two
                    ' titles depend only on the kind, not on Konsignacija.
                    Dim rptDok As New rptMedjuSklUgo
                    rptDok.SetDataSource(rs)
                    frmCR.CrystalReportViewer1.ReportSource = rptDok

                    rptDok.SetParameterValue("mOtpremnoMT", MLString.ml_string(6372, "Otpremno mjesto troška:"))
                    rptDok.SetParameterValue("mDopremnoMT", MLString.ml_string(6371, "Dopremno mjesto troška:"))
                    rptDok.SetParameterValue("mNapomena", MLString.ml_string(93, "Napomena:"))
                    rptDok.SetParameterValue("mRB", MLString.ml_string(57, "RB"))
                    rptDok.SetParameterValue("mNazivArtikla", MLString.ml_string(120, "Naziv artikla"))
                    rptDok.SetParameterValue("mKolicina", MLString.ml_string(446, "Količina"))
                    rptDok.SetParameterValue("mNC", MLString.ml_string(117, "NC"))
                    ' The unit-share caption here is text ID 949. The hospitality write-off uses
                    ' ID 6451 for its unit-share caption.
                    rptDok.SetParameterValue("mUdioJMJ", MLString.ml_string(949, "UdioJMJ"))
                    rptDok.SetParameterValue("mKolicinaJMJ", MLString.ml_string(6437, "Količina/JMJ"))
                    rptDok.SetParameterValue("mNCJMJ", MLString.ml_string(6438, "NC/JMJ"))
                    rptDok.SetParameterValue("mVPCInterna", MLString.ml_string(1035, "VPC Interna"))
                    rptDok.SetParameterValue("mIznos", MLString.ml_string(633, "Iznos"))
                    rptDok.SetParameterValue("mUkupno", MLString.ml_string(1048, "UKUPNO:"))
                    rptDok.SetParameterValue("NazivKorisnika", mNazivKorisnika)
                    rptDok.SetParameterValue("AdresaKorisnika", mAdresaKorisnika)
                    rptDok.SetParameterValue("Tel", mTelefon)
                    rptDok.SetParameterValue("Fax", mFax)
                    rptDok.SetParameterValue("Ziro", mZiro)
                    rptDok.SetParameterValue("MB", mOIB)
                    rptDok.SetParameterValue("mTel", MLString.ml_string(89, "Telefon:"))
                    rptDok.SetParameterValue("mFax", MLString.ml_string(23, "Fax:"))
                    rptDok.SetParameterValue("mZiro", MLString.ml_string(1298, "Žiro račun:"))
                    rptDok.SetParameterValue("mMB", MLString.ml_string(15, "OIB:"))

                    rptDok.SetParameterValue("Otpremno", MTOtpremno)
                    rptDok.SetParameterValue("Dopremno", MTDopremno)
                    rptDok.SetParameterValue("Napomena", Napomena)

                    If VrstaDokumenta = 3 Then 'medj. ulaz
                        rptDok.SetParameterValue("NazivDokumenta", MLString.ml_string(4580, "MEĐUSKLADIŠNI ULAZ UGOSTITELJSKE ROBE"))
                    Else 'medj. izlaz
                        rptDok.SetParameterValue("NazivDokumenta", MLString.ml_string(4581, "MEĐUSKLADIŠNI IZLAZ UGOSTITELJSKE ROBE"))
                    End If

                    rptDok.SetParameterValue("rptInfo", MLString.ml_string(3339, " SmartOffice Ver:") & My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor & "." & My.Application.Info.Version.Build & ", " & My.Computer.Name & ", " & My.User.Name & ", " & Format(Date.Now, "dd.MM.yyyy HH:mm:ss"))
                    rptDok.SetParameterValue("Datum", Datum)
                    rptDok.SetParameterValue("Broj", BrDok.ToString() & " / " & Godina.ToString())
                    rptDok.SetParameterValue("StatusDokumenta", Status)
                End If

            ' A write-off has no partner; it carries a note and a donation flag. Trgovina picks
            ' rptOtpisTrg, or rptOtpisUGO with a packaging subreport.
            Case 5
                Dim rs As DataTable, MT As String, BrDok As String, DatumZaklj As Date, Datum As Date, Godina As Integer, Napomena As String, Status As String, Dobavljac As String
                ' Only MT is joined. Donacija is read with the rest of the header, so the
                ' hospitality layout can print its donation line without a second query.
                rs = SelectResult("select NazivMT,Datum,Godina, BrojOtpisa, Napomena, Zakljuceno,Storno, DatumZaklj,Donacija from OtpisG left join MT on OtpisG.MT=MT.MT  where OtpisG.ID=" & IDDokumenta, , True)
                If rs.Rows.Count = 0 Then Exit Select
                MT = rs.Rows(0).Item("NazivMT")
                Datum = CDate(Format((rs.Rows(0).Item("Datum")), "dd.MM.yyyy"))
                DatumZaklj = CDate(Format((rs.Rows(0).Item("DatumZaklj")), "dd.MM.yyyy"))
                ' BrojOtpisa is the write-off's own number and is joined with Godina into the
                ' printed number.
                BrDok = rs.Rows(0).Item("BrojOtpisa")
                Godina = rs.Rows(0).Item("Godina")
                ' The note is assigned directly to a String, so a write-off needs a non-null
                ' Napomena to print.
                Napomena = rs.Rows(0).Item("Napomena")
                ' The donation flag is used only by the hospitality write-off, which adds a
                ' DONACIJA line.
                Dim bDonacija As Boolean = rs.Rows(0).Item("donacija")
                If rs.Rows(0).Item("Zakljuceno") = False Then
                    Status = MLString.ml_string(92, "DOKUMENT NIJE ZAKLJUČEN !")
                ElseIf rs.Rows(0).Item("Storno") = False Then
                    Status = MLString.ml_string(3337, "DOKUMENT ZAKLJUČEN !")
                ElseIf rs.Rows(0).Item("Storno") = True Then
                    Status = MLString.ml_string(3336, "DOKUMENT STORNIRAN !")
                Else
                    Status = "???"
                End If
                ' Only the hospitality write-off reads packaging. The trade write-off binds no
                ' subreport at all.
                If Trgovina Then
                    ' The trade line query has no Iznos column. Its left join keeps lines whose
                    ' article row is gone, and those lines get a NULL Naziv.
                    rs = SelectResult("select IDGlave,BrStavke,IDArtikla,Naziv,Kolicina,NC,Marza,MarzaIznos,PDVID,PDVStopa,PDVIznos,OtpisS.Ambalaza,MPC,EAN from OtpisS left join Artikli on OtpisS.IDArtikla=Artikli.ID where OtpisS.IDGlave=" & IDDokumenta & " order by BrStavke", , True)
                    Dim rptDok As New rptOtpisTrg
                    rptDok.SetDataSource(rs)
                    frmCR.CrystalReportViewer1.ReportSource = rptDok


                    rptDok.SetParameterValue("mMT", MLString.ml_string(55, "Mjesto troška:"))
                    rptDok.SetParameterValue("mNapomena", MLString.ml_string(93, "Napomena:"))
                    rptDok.SetParameterValue("mBrojDokumenta", MLString.ml_string(2434, "Broj dokumenta:"))
                    rptDok.SetParameterValue("mDatum", MLString.ml_string(96, "Datum:"))
                    rptDok.SetParameterValue("mDatumZakljucenja", MLString.ml_string(880, "Datum zaključenja:"))
                    rptDok.SetParameterValue("mRB", MLString.ml_string(57, "RB"))
                    rptDok.SetParameterValue("mNaziv", MLString.ml_string(61, "Naziv"))
                    rptDok.SetParameterValue("mNC", MLString.ml_string(117, "NC"))
                    rptDok.SetParameterValue("mKolicina", MLString.ml_string(446, "Količina"))
                    rptDok.SetParameterValue("mPDV", MLString.ml_string(974, "PDV %"))
                    rptDok.SetParameterValue("mPDVIznos", MLString.ml_string(1478, "PDV Iznos"))
                    rptDok.SetParameterValue("mAmbalaza", MLString.ml_string(90, "Ambalaža"))
                    rptDok.SetParameterValue("mMPC", MLString.ml_string(118, "MPC"))
                    ' The trade write-off and the trade return caption their total with Ukupno:
                    ' (ID 2220). Most other layouts use UKUPNO: (ID 1048).
                    rptDok.SetParameterValue("mUkupno", MLString.ml_string(2220, "Ukupno:"))
                    ' The trade write-off title is fixed, and kind 5 never looks at Konsignacija.
                    rptDok.SetParameterValue("NaslovDokumenta", MLString.ml_string(6450, "OTPIS TRGOVAČKE ROBE"))
                    rptDok.SetParameterValue("NazivKorisnika", mNazivKorisnika)
                    rptDok.SetParameterValue("AdresaKorisnika", mAdresaKorisnika)
                    rptDok.SetParameterValue("Tel", mTelefon)
                    rptDok.SetParameterValue("Fax", mFax)
                    rptDok.SetParameterValue("Ziro", mZiro)
                    rptDok.SetParameterValue("MB", mOIB)
                    rptDok.SetParameterValue("mTel", MLString.ml_string(89, "Telefon:"))
                    rptDok.SetParameterValue("mFax", MLString.ml_string(23, "Fax:"))
                    rptDok.SetParameterValue("mZiro", MLString.ml_string(1298, "Žiro račun:"))
                    rptDok.SetParameterValue("mMB", MLString.ml_string(15, "OIB:"))


                    rptDok.SetParameterValue("MT", MT)
                    rptDok.SetParameterValue("Datum", Datum)
                    rptDok.SetParameterValue("DatumZaklj", DatumZaklj)
                    rptDok.SetParameterValue("Broj", BrDok.ToString() & " / " & Godina.ToString())
                    rptDok.SetParameterValue("Napomena", Napomena)
                    rptDok.SetParameterValue("StatusDokumenta", Status)
                    rptDok.SetParameterValue("rptInfo", MLString.ml_string(3339, " SmartOffice Ver:") & My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor & "." & My.Application.Info.Version.Build & ", " & My.Computer.Name & ", " & My.User.Name & ", " & Format(Date.Now, "dd.MM.yyyy HH:mm:ss"))


                    ' The trade write-off shows the viewer here, and the shared Show after End
                    ' Select runs again.
                    frmCR.WindowState = FormWindowState.Maximized
                    ' WindowState is set before Show in every branch that shows the viewer, so the
                    ' viewer opens maximized.
                    frmCR.Show()
                Else
                    ' Kolicina and NC on this report are the values as entered. The stored
                    ' Kolicina and NC appear as the JMJ columns, and Iznos is computed from the
                    ' stored pair. Take stored NC 7 and Kolicina 1.4: Iznos is 9.80 whatever was
                    ' typed in. The inner join drops lines without an article.
                    rs = SelectResult("Select OtpisS.BrStavke,IDArtikla,Artikli.Naziv as NazivArtikla,OtpisS.UnesenaKolicina as Kolicina, OtpisS.Kolicina as KolicinaJMJ,OtpisS.UnesenaCijena as NC, OtpisS.NC as NCJMJ, OtpisS.UdioJMJ,OtpisS.NC * OtpisS.Kolicina as Iznos,  OtpisS.EAN as Sifra,PDVID,PDVStopa,PDVIznos,IDProdArtikla, NazivProdArt, KolProdArtikla  from OtpisS inner join Artikli on OtpisS.IDArtikla=Artikli.ID where OtpisS.IDGlave=" & IDDokumenta & " order by OtpisS.BrStavke", , True)
                    Dim rptDok As New rptOtpisUGO
                    Dim ds2 As DataTable
                    ' prikaz_ambalaze gets kind 2 and this write-off's ID. The hospitality return
                    ' passes the same kind 2 with its own ID.
                    ds2 = prikaz_ambalaze(2, IDDokumenta)
                    ' In rptOtpisUGO the packaging subreport is named ambalaza, unlike the
                    ' receipt's subrpt_ambalaza.
                    rptDok.Subreports("ambalaza").SetDataSource(ds2)
                    If ds2.Rows.Count = 0 Then rptDok.ReportDefinition.Sections("ReportFooterSection2").SectionFormat.EnableSuppress = True
                    rptDok.SetDataSource(rs)
                    frmCR.CrystalReportViewer1.ReportSource = rptDok

                    rptDok.SetParameterValue("mMT", MLString.ml_string(55, "Mjesto troška:"))
                    rptDok.SetParameterValue("mNapomena", MLString.ml_string(93, "Napomena:"))
                    rptDok.SetParameterValue("mBrojDokumenta", MLString.ml_string(2434, "Broj dokumenta:"))
                    rptDok.SetParameterValue("mDatum", MLString.ml_string(96, "Datum:"))
                    rptDok.SetParameterValue("mRB", MLString.ml_string(57, "RB"))
                    rptDok.SetParameterValue("mNazivArtikla", MLString.ml_string(120, "Naziv artikla"))
                    rptDok.SetParameterValue("mKolicina", MLString.ml_string(446, "Količina"))
                    rptDok.SetParameterValue("mNC", MLString.ml_string(117, "NC"))
                    rptDok.SetParameterValue("mUdioJMJ", MLString.ml_string(6451, "Udio/JMJ"))
                    rptDok.SetParameterValue("mKolicinaJMJ", MLString.ml_string(6437, "Količina/JMJ"))
                    rptDok.SetParameterValue("mNCJMJ", MLString.ml_string(6438, "NC/JMJ"))
                    rptDok.SetParameterValue("mIznos", MLString.ml_string(633, "Iznos"))
                    rptDok.SetParameterValue("mUkupno", MLString.ml_string(1048, "UKUPNO:"))
                    rptDok.SetParameterValue("NaslovDokumenta", MLString.ml_string(6452, "OTPIS UGOSTITELJSKE ROBE"))
                    rptDok.SetParameterValue("NazivKorisnika", mNazivKorisnika)
                    rptDok.SetParameterValue("AdresaKorisnika", mAdresaKorisnika)
                    rptDok.SetParameterValue("Tel", mTelefon)
                    rptDok.SetParameterValue("Fax", mFax)
                    rptDok.SetParameterValue("Ziro", mZiro)
                    rptDok.SetParameterValue("MB", mOIB)
                    rptDok.SetParameterValue("mTel", MLString.ml_string(89, "Telefon:"))
                    rptDok.SetParameterValue("mFax", MLString.ml_string(23, "Fax:"))
                    rptDok.SetParameterValue("mZiro", MLString.ml_string(1298, "Žiro račun:"))
                    rptDok.SetParameterValue("mMB", MLString.ml_string(15, "OIB:"))
                    rptDok.SetParameterValue("rptInfo", MLString.ml_string(3339, " SmartOffice Ver:") & My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor & "." & My.Application.Info.Version.Build & ", " & My.Computer.Name & ", " & My.User.Name & ", " & Format(Date.Now, "dd.MM.yyyy HH:mm:ss"))
                    rptDok.SetParameterValue("MT", MT)
                    rptDok.SetParameterValue("Datum", Datum)
                    rptDok.SetParameterValue("Broj", BrDok.ToString() & " / " & Godina.ToString())
                    rptDok.SetParameterValue("Napomena", Napomena)
                    rptDok.SetParameterValue("StatusDokumenta", Status)
                    ' The Donacija parameter always receives a value, empty for an ordinary
                    ' write-off.
                    If bDonacija Then
                        rptDok.SetParameterValue("Donacija", MLString.ml_string(4757, "DONACIJA"))
                    Else
                        rptDok.SetParameterValue("Donacija", "")
                    End If
                End If
            ' A return to the supplier has a header that carries a partner, a note and the
            ' OdjavaProdaje flag, and that flag later selects the consignment title.
            Case 6
                ' POVRATNICA TRGOVAČKE ROBE 

                Dim Odjava As Boolean = False
                ' Dobavljac is filled below with a fallback name when the partner is missing,
                ' rather than with the "" prefix the receipt uses.
                Dim rs As DataTable, MT As String, BrDok As String, DatumZaklj As Date, Datum As Date, Godina As Integer, Napomena As String, Status As String, Dobavljac As String
                ' Both joins are left joins. A return without a partner therefore still has its
                ' header row, and the missing name becomes "Nepoznato".
                rs = SelectResult("select NazivMT, Adresar.NazivTvrtke, Datum, Godina, BrojPovrata, PovratG.Napomena, Zakljuceno,Storno,OdjavaProdaje,DatumZaklj from PovratG left join MT on PovratG.MT = MT.MT left join Adresar on PovratG.PartnerID = Adresar.ID  where PovratG.ID=" & IDDokumenta, , True)
                If rs.Rows.Count = 0 Then Exit Select


                ' Odjava only affects the title chosen in the trade branch below.
                If rs.Rows(0).Item("OdjavaProdaje") = True Then
                    Odjava = True
                Else
                    Odjava = False
                End If

                MT = rs.Rows(0).Item("NazivMT")
                Datum = CDate(Format((rs.Rows(0).Item("Datum")), "dd.MM.yyyy"))
                DatumZaklj = CDate(Format((rs.Rows(0).Item("DatumZaklj")), "dd.MM.yyyy"))
                ' BrojPovrata is the return's own number. It is joined with Godina into "number /
                ' year" in both layouts.
                BrDok = rs.Rows(0).Item("BrojPovrata")
                Godina = rs.Rows(0).Item("Godina")
                Napomena = rs.Rows(0).Item("Napomena")
                ' When the left join finds no partner, the supplier prints as "Nepoznato". IIf
                ' evaluates both arguments, which is harmless here because neither one throws.
                Dobavljac = IIf(IsDBNull(rs.Rows(0).Item("NazivTvrtke")), "Nepoznato", rs.Rows(0).Item("NazivTvrtke"))
                If rs.Rows(0).Item("Zakljuceno") = False Then
                    Status = MLString.ml_string(92, "DOKUMENT NIJE ZAKLJUČEN !")
                ElseIf rs.Rows(0).Item("Storno") = False Then
                    Status = MLString.ml_string(3337, "DOKUMENT ZAKLJUČEN !")
                ElseIf rs.Rows(0).Item("Storno") = True Then
                    Status = MLString.ml_string(3336, "DOKUMENT STORNIRAN !")
                Else
                    Status = "???"
                End If
                ' Both return layouts print the partner, the note and the status. Only the trade
                ' one also prints the closing date and picks among the consignment titles.
                If Trgovina Then
                    ' The inner join drops return lines whose article is missing. The
                    ' non-conforming quantity is printed next to the returned quantity.
                    rs = SelectResult("SELECT PovratS.IDGlave, PovratS.BrStavke, PovratS.IDArtikla, Artikli.Naziv, PovratS.Kolicina, PovratS.NC, PovratS.FakturnaCijena, PovratS.Rabat, PovratS.RabatIznos, PovratS.Marza, PovratS.MarzaIznos, PovratS.PDVID, PovratS.PDVStopa, PovratS.PDVIznos, PovratS.Ambalaza, PovratS.MPC, PovratS.EAN, PovratS.KolicinaNesukladno " & _
                             "FROM Artikli INNER JOIN PovratS ON Artikli.ID = PovratS.IDArtikla WHERE PovratS.IDGlave =" & IDDokumenta & " ORDER BY PovratS.BrStavke", , True)
                    Dim rptDok As New rptPovratnicaTrg
                    rptDok.SetDataSource(rs)
                    frmCR.CrystalReportViewer1.ReportSource = rptDok


                    rptDok.SetParameterValue("mMT", MLString.ml_string(55, "Mjesto troška:"))
                    rptDok.SetParameterValue("mDobavljac", MLString.ml_string(520, "Dobavljač:"))
                    rptDok.SetParameterValue("mNapomena", MLString.ml_string(93, "Napomena:"))
                    rptDok.SetParameterValue("mBrojDokumenta", MLString.ml_string(2434, "Broj dokumenta:"))
                    rptDok.SetParameterValue("mDatum", MLString.ml_string(96, "Datum:"))
                    rptDok.SetParameterValue("mDatumZakljucenja", MLString.ml_string(880, "Datum zaključenja:"))
                    rptDok.SetParameterValue("mRB", MLString.ml_string(57, "RB"))
                    rptDok.SetParameterValue("mNazivArtikla", MLString.ml_string(120, "Naziv artikla"))
                    rptDok.SetParameterValue("mKolicina", MLString.ml_string(446, "Količina"))
                    ' mNesukladno captions the KolicinaNesukladno column that the line query
                    ' returns.
                    rptDok.SetParameterValue("mNesukladno", MLString.ml_string(1924, "Nesukladno"))
                    rptDok.SetParameterValue("mNC", MLString.ml_string(117, "NC"))
                    ' mPDV (ID 942) and mPDV1 (ID 875) are two separate captions, so both
                    ' parameter names must exist in rptPovratnicaTrg.
                    rptDok.SetParameterValue("mPDV", MLString.ml_string(942, "PDV%"))
                    rptDok.SetParameterValue("mPDV1", MLString.ml_string(875, "PDV"))
                    rptDok.SetParameterValue("mAmbalaza", MLString.ml_string(90, "Ambalaža"))
                    rptDok.SetParameterValue("mMPC", MLString.ml_string(118, "MPC"))
                    rptDok.SetParameterValue("mUkupno", MLString.ml_string(2220, "Ukupno:"))
                    rptDok.SetParameterValue("NazivKorisnika", mNazivKorisnika)
                    rptDok.SetParameterValue("AdresaKorisnika", mAdresaKorisnika)
                    rptDok.SetParameterValue("Tel", mTelefon)
                    rptDok.SetParameterValue("Fax", mFax)
                    rptDok.SetParameterValue("Ziro", mZiro)
                    rptDok.SetParameterValue("MB", mOIB)
                    rptDok.SetParameterValue("mTel", MLString.ml_string(89, "Telefon:"))
                    rptDok.SetParameterValue("mFax", MLString.ml_string(23, "Fax:"))
                    rptDok.SetParameterValue("mZiro", MLString.ml_string(1298, "Žiro račun:"))
                    rptDok.SetParameterValue("mMB", MLString.ml_string(15, "OIB:"))

                    rptDok.SetParameterValue("rptInfo", MLString.ml_string(3339, " SmartOffice Ver:") & My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor & "." & My.Application.Info.Version.Build & ", " & My.Computer.Name & ", " & My.User.Name & ", " & Format(Date.Now, "dd.MM.yyyy HH:mm:ss"))

                    rptDok.SetParameterValue("MT", MT)
                    rptDok.SetParameterValue("Datum", Datum)
                    rptDok.SetParameterValue("DatumZaklj", DatumZaklj)
                    rptDok.SetParameterValue("Broj", BrDok.ToString() & " / " & Godina.ToString())
                    ' The partner parameter here is Dobavljac without the diacritic, unlike the
                    ' receipt's Dobavljač. Each spelling must match its own report.
                    rptDok.SetParameterValue("Dobavljac", Dobavljac)
                    rptDok.SetParameterValue("Napomena", Napomena)
                    rptDok.SetParameterValue("StatusDokumenta", Status)

                    ' Without Konsignacija, Odjava has no effect and the plain supplier-return
                    ' title is used. With Konsignacija, Odjava chooses between the
                    ' consignment-sale deregistration title and the consignment-return title. IIf
                    ' evaluates every branch, so all three strings are always looked up.
                    rptDok.SetParameterValue("NazivDokumenta", IIf(Konsignacija, IIf(Odjava, MLString.ml_string(4926, "ODJAVA KONSIGNACIJSKE PRODAJE"), MLString.ml_string(4927, "POVRAT KONSIGNACIJSKE ROBE")), MLString.ml_string(4928, "POVRAT TRGOVAČKE ROBE DOBAVLJAČU")))

                    frmCR.WindowState = FormWindowState.Maximized
                    frmCR.Show()
                Else
                    ' The line amount takes the percentage discount off the cost value. For NC 8,
                    ' Kolicina 5 and Rabat 10, the amount is 8 × 5 × 0.9 = 36.00. Kolicina and NC
                    ' on the report are the entered values, while Iznos uses the stored ones.
                    rs = SelectResult(" Select BrStavke,IDArtikla,Naziv as NazivArtikla,UnesenaKolicina as Kolicina,Kolicina as KolicinaJMJ,UnesenaCijena as NC, " & _
                                " NC as NCJMJ,Rabat,UdioJMJ,NC*Kolicina*(1-Rabat/100) as Iznos, " & _
                                "PDVID, PDVStopa, PDVIznos, EAN as Sifra, KolicinaNesukladno from PovratS  " & _
                                "LEFT Join Artikli on PovratS.IDArtikla=Artikli.ID WHERE PovratS.IDGlave =" & IDDokumenta & " ORDER BY BrStavke", , True)
                    Dim rptDok As New rptPovratUGO
                    Dim ds2 As DataTable
                    ds2 = prikaz_ambalaze(2, IDDokumenta)
                    rptDok.Subreports("ambalaza").SetDataSource(ds2)
                    If ds2.Rows.Count = 0 Then rptDok.ReportDefinition.Sections("ReportFooterSection2").SectionFormat.EnableSuppress = True
                    rptDok.SetDataSource(rs)
                    frmCR.CrystalReportViewer1.ReportSource = rptDok

                    rptDok.SetParameterValue("mMT", MLString.ml_string(55, "Mjesto troška:"))
                    rptDok.SetParameterValue("mDobavljac", MLString.ml_string(520, "Dobavljač:"))
                    rptDok.SetParameterValue("mNapomena", MLString.ml_string(93, "Napomena:"))
                    rptDok.SetParameterValue("mBrojDokumenta", MLString.ml_string(2434, "Broj dokumenta:"))
                    rptDok.SetParameterValue("mDatum", MLString.ml_string(96, "Datum:"))
                    rptDok.SetParameterValue("mRB", MLString.ml_string(57, "RB"))
                    ' This caption uses ID 113 with the default NazivArtikla, not the ID 120
                    ' "Naziv artikla" used by the other layouts.
                    rptDok.SetParameterValue("mNazivArtikla", MLString.ml_string(113, "NazivArtikla"))
                    rptDok.SetParameterValue("mKolicina", MLString.ml_string(446, "Količina"))
                    rptDok.SetParameterValue("mNesukladno", MLString.ml_string(1924, "Nesukladno"))
                    rptDok.SetParameterValue("mNC", MLString.ml_string(117, "NC"))
                    rptDok.SetParameterValue("mKolicinaJMJ", MLString.ml_string(6437, "Količina/JMJ"))
                    rptDok.SetParameterValue("mNCJMJ", MLString.ml_string(6438, "NC/JMJ"))
                    rptDok.SetParameterValue("mIznos", MLString.ml_string(633, "Iznos"))
                    rptDok.SetParameterValue("mUkupno", MLString.ml_string(1048, "UKUPNO:"))
                    ' The hospitality return has a single title. Neither Konsignacija nor Odjava
                    ' affects it.
                    rptDok.SetParameterValue("NaslovDokumenta", MLString.ml_string(6460, "POVRAT UGOSTITELJSKE ROBE DOBAVLJAČU"))
                    rptDok.SetParameterValue("NazivKorisnika", mNazivKorisnika)
                    rptDok.SetParameterValue("AdresaKorisnika", mAdresaKorisnika)
                    rptDok.SetParameterValue("Tel", mTelefon)
                    rptDok.SetParameterValue("Fax", mFax)
                    rptDok.SetParameterValue("Ziro", mZiro)
                    rptDok.SetParameterValue("MB", mOIB)
                    rptDok.SetParameterValue("mTel", MLString.ml_string(89, "Telefon:"))
                    rptDok.SetParameterValue("mFax", MLString.ml_string(23, "Fax:"))
                    rptDok.SetParameterValue("mZiro", MLString.ml_string(1298, "Žiro račun:"))
                    rptDok.SetParameterValue("mMB", MLString.ml_string(15, "OIB:"))
                    rptDok.SetParameterValue("rptInfo", MLString.ml_string(3339, " SmartOffice Ver:") & My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor & "." & My.Application.Info.Version.Build & ", " & My.Computer.Name & ", " & My.User.Name & ", " & Format(Date.Now, "dd.MM.yyyy HH:mm:ss"))
                    rptDok.SetParameterValue("MT", MT)
                    rptDok.SetParameterValue("Datum", Datum)
                    rptDok.SetParameterValue("Broj", BrDok.ToString() & " / " & Godina.ToString())
                    ' The hospitality return passes the same Dobavljac value, including the
                    ' "Nepoznato" fallback, as the trade return.
                    rptDok.SetParameterValue("Dobavljac", Dobavljac)
                    rptDok.SetParameterValue("Napomena", Napomena)
                    rptDok.SetParameterValue("StatusDokumenta", Status)

                    frmCR.WindowState = FormWindowState.Maximized
                    frmCR.Show()
                End If
            ' A delivery note has one layout, rptOtpremnica, for trade and hospitality alike,
            ' because this branch never reads Trgovina.
            Case 9
                ' OTPREMNICA
                Dim SaCijenom As Boolean = False
                ' The price question is asked before the header is read, so it appears even when
                ' the document row is missing. Any answer other than Yes prints without prices.
                If DevExpress.XtraEditors.XtraMessageBox.Show(MLString.ml_string(5554, "ŽELITE LI ISPIS SA CIJENOM ?"), MLString.ml_string(5555, "ISPIS OTPREMNICE"), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = DialogResult.Yes Then
                    ' Button1 makes Yes the default answer, so pressing Enter prints the delivery
                    ' note with prices.
                    SaCijenom = True
                Else
                    SaCijenom = False
                End If
                Dim rs As DataTable, MT As String, BrDok As String, DatumZaklj As Date, Datum As Date, Godina As Integer, Napomena As String, Status As String, Kupac As String
                ' Faktura here holds the buyer name from the full Adresar row, not an invoice.
                ' Mjesto holds the buyer's street address.
                Dim Faktura As String, Mjesto As String, PTT As String, MBPartnera As String, PBPartnera As String
                rs = SelectResult("select Adresar.ID as IDPartnera, NazivMT, Adresar.NazivTvrtke, Datum, Godina, Broj, OtpremnicaG.Napomena, Napomena2, Zakljuceno,Storno, DatumZaklj from OtpremnicaG left join MT on OtpremnicaG.MT = MT.MT left join Adresar on OtpremnicaG.PartnerID = Adresar.ID  where OtpremnicaG.ID=" & IDDokumenta, , True)
                If rs.Rows.Count = 0 Then Exit Select
                MT = rs.Rows(0).Item("NazivMT")
                Datum = CDate(Format((rs.Rows(0).Item("Datum")), "dd.MM.yyyy"))
                DatumZaklj = CDate(Format((rs.Rows(0).Item("DatumZaklj")), "dd.MM.yyyy"))
                BrDok = rs.Rows(0).Item("Broj")
                Godina = rs.Rows(0).Item("Godina")
                ' Both header notes print in one field, separated by a line break.
                Napomena = rs.Rows(0).Item("Napomena") & vbCrLf & rs.Rows(0).Item("Napomena2")
                ' Kupac is read from the header join, but the buyer name that prints is taken from
                ' the full Adresar row read below.
                Kupac = rs.Rows(0).Item("NazivTvrtke")
                If rs.Rows(0).Item("Zakljuceno") = False Then
                    Status = MLString.ml_string(92, "DOKUMENT NIJE ZAKLJUČEN !")
                ElseIf rs.Rows(0).Item("Storno") = False Then
                    Status = MLString.ml_string(3337, "DOKUMENT ZAKLJUČEN !")
                ElseIf rs.Rows(0).Item("Storno") = True Then
                    Status = MLString.ml_string(3336, "DOKUMENT STORNIRAN !")
                Else
                    Status = "???"
                End If

                Dim rsPartnera As DataTable = Nothing, rsStavke As DataTable = Nothing
                ' The partner is re-read by the ID from the header query so that address, PTT,
                ' city, MB and PB are available.
                rsPartnera = SelectResult("Select * from Adresar where ID=" & rs.Rows(0).Item("IDPartnera"), , True)
                ' Exit Sub here leaves the whole routine, so the shared Show after End Select does
                ' not run. Every other missing-row check in this method uses Exit Select, which
                ' still reaches that Show.
                If rsPartnera.Rows.Count = 0 Then Exit Sub
                ' The buyer block comes from this second Adresar row. Every field is stored as a
                ' String without a "" prefix, so each of these columns needs a value.
                Faktura = rsPartnera.Rows(0).Item("NazivTvrtke")
                Mjesto = rsPartnera.Rows(0).Item("Adresa")
                ' PTT and Grad are joined with a space. Postal code 21000 and city Split, for
                ' instance, give "21000 Split".
                PTT = rsPartnera.Rows(0).Item("PTT") & " " & rsPartnera.Rows(0).Item("Grad")
                MBPartnera = rsPartnera.Rows(0).Item("MB")
                ' PB is later passed as OIBKupca, and MB as MBKupca.
                PBPartnera = rsPartnera.Rows(0).Item("PB")

                ' Lines are selected by OtpremnicaS.ID and carry their own name and JMJ. No
                ' Artikli join is needed.
                rsStavke = SelectResult(" Select OtpremnicaS.BrStavke, OtpremnicaS.EAN, OtpremnicaS.NazivArtikla,  OtpremnicaS.JMJ, OtpremnicaS.Kolicina,OtpremnicaS.Napomena,OtpremnicaS.Rabat,OtpremnicaS.VPC from OtpremnicaS  where OtpremnicaS.ID=" & IDDokumenta & " Order by OtpremnicaS.BrStavke", , True)
                Dim rptDok As New rptOtpremnica
                ' Only the line table is bound. All header and buyer values reach the report as
                ' parameters.
                rptDok.SetDataSource(rsStavke)
                frmCR.CrystalReportViewer1.ReportSource = rptDok

                ' When the registry setting is "1", every company field and its label is printed
                ' empty. The default "0" prints the full company block.
                If GetSetting("Bratenex", "OM", "LogoNaDok", "0") = "1" Then
                    ' While the company block is blanked, mOIB is emptied as well, so the Drzava
                    ' setting is not consulted for the company caption.
                    rptDok.SetParameterValue("NazivKorisnika", "")
                    rptDok.SetParameterValue("AdresaKorisnika", "")
                    rptDok.SetParameterValue("Tel", "")
                    rptDok.SetParameterValue("Fax", "")
                    rptDok.SetParameterValue("Ziro", "")
                    rptDok.SetParameterValue("MB", "")
                    rptDok.SetParameterValue("OIB", "")
                    rptDok.SetParameterValue("mTel", "")
                    rptDok.SetParameterValue("mFax", "")
                    rptDok.SetParameterValue("mZiro", "")
                    rptDok.SetParameterValue("mMB", "")
                    rptDok.SetParameterValue("mOIB", "")
                Else
                    rptDok.SetParameterValue("NazivKorisnika", mNazivKorisnika)
                    rptDok.SetParameterValue("AdresaKorisnika", mAdresaKorisnika)
                    rptDok.SetParameterValue("Tel", mTelefon)
                    rptDok.SetParameterValue("Fax", mFax)
                    rptDok.SetParameterValue("Ziro", mZiro)
                    rptDok.SetParameterValue("MB", mMB)
                    rptDok.SetParameterValue("OIB", mOIB)
                    rptDok.SetParameterValue("mTel", MLString.ml_string(89, "Telefon:"))
                    rptDok.SetParameterValue("mFax", MLString.ml_string(23, "Fax:"))
                    rptDok.SetParameterValue("mZiro", MLString.ml_string(1298, "Žiro račun:"))
                    rptDok.SetParameterValue("mMB", MLString.ml_string(3393, "MB:"))
                    ' Setting Drzava to "1" switches the tax-ID label to PIB. It is checked again
                    ' for the customer label below. The quote branch always uses OIB for the
                    ' customer.
                    If GetSetting("Bratenex", "OM", "Drzava", "0") = "1" Then
                        rptDok.SetParameterValue("mOIB", MLString.ml_string(3302, "PIB:"))
                    Else
                        rptDok.SetParameterValue("mOIB", MLString.ml_string(15, "OIB:"))
                    End If
                End If
                rptDok.SetParameterValue("mBrojOtpremnice", MLString.ml_string(6767, "Broj otpremnice:"))
                rptDok.SetParameterValue("mMT", MLString.ml_string(55, "Mjesto troška:"))
                rptDok.SetParameterValue("mDatum", MLString.ml_string(96, "Datum:"))
                rptDok.SetParameterValue("mDatumZakljucenja", MLString.ml_string(880, "Datum zaključenja:"))
                rptDok.SetParameterValue("mRB", MLString.ml_string(57, "RB"))
                rptDok.SetParameterValue("mNazivArtikla", MLString.ml_string(120, "Naziv artikla"))
                rptDok.SetParameterValue("mRabat", MLString.ml_string(862, "Rabat %"))
                ' The Rabat and VPC captions are always set, even when SaCijenom is False and the
                ' columns are shrunk away below.
                rptDok.SetParameterValue("mVPC", MLString.ml_string(1036, "VPC"))
                rptDok.SetParameterValue("mJMJ", MLString.ml_string(114, "JMJ"))
                rptDok.SetParameterValue("mKolicina", MLString.ml_string(446, "Količina"))
                ' Quantity is the only total captioned here. The line query carries VPC and Rabat
                ' but no amount column.
                rptDok.SetParameterValue("mUkupnoKolicina", MLString.ml_string(6768, "UKUPNO KOLIČINA:"))
                rptDok.SetParameterValue("mPrimio", MLString.ml_string(6734, "Primio:"))
                rptDok.SetParameterValue("mPredao", MLString.ml_string(6769, "Predao:"))
                rptDok.SetParameterValue("MT", MT)
                rptDok.SetParameterValue("rptInfo", MLString.ml_string(3339, " SmartOffice Ver:") & My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor & "." & My.Application.Info.Version.Build & ", " & My.Computer.Name & ", " & My.User.Name & ", " & Format(Date.Now, "dd.MM.yyyy HH:mm:ss"))
                rptDok.SetParameterValue("Datum", Datum)
                rptDok.SetParameterValue("DatumZaklj", DatumZaklj)
                ' Unlike the other kinds, the number is concatenated before ToString, which gives
                ' the same "number / year" text.
                rptDok.SetParameterValue("Broj", (BrDok & " / " & Godina).ToString())
                ' ImeOperatera takes gUserName, the program operator, while rptInfo carries the
                ' Windows user name.
                rptDok.SetParameterValue("ImeOperatera", gUserName)
                If Konsignacija Then
                    ' In this layout R1 carries the title, and consignment changes only that text.
                    rptDok.SetParameterValue("R1", MLString.ml_string(5556, "OTPREMNICA - KONSIGNACIJA"))
                Else
                    rptDok.SetParameterValue("R1", MLString.ml_string(5518, "OTPREMNICA"))
                End If
                ' NazivKupca takes Faktura, the name from the full Adresar row, not Kupac from the
                ' header.
                rptDok.SetParameterValue("NazivKupca", Faktura)
                rptDok.SetParameterValue("AdresaKupca", Mjesto)
                rptDok.SetParameterValue("GradKupca", PTT)
                rptDok.SetParameterValue("MBKupca", MBPartnera)
                rptDok.SetParameterValue("OIBKupca", PBPartnera)
                rptDok.SetParameterValue("kAdresa", MLString.ml_string(17, "Adresa:"))
                rptDok.SetParameterValue("kMB", MLString.ml_string(3393, "MB:"))
                ' The customer tax-ID caption reads the same Drzava setting as the company
                ' caption. It is set even when LogoNaDok has blanked the company block.
                If GetSetting("Bratenex", "OM", "Drzava", "0") = "1" Then
                    rptDok.SetParameterValue("kOIB", MLString.ml_string(3302, "PIB:"))
                Else
                    rptDok.SetParameterValue("kOIB", MLString.ml_string(15, "OIB:"))
                End If
                rptDok.SetParameterValue("StatusDokumenta", Status)
                rptDok.SetParameterValue("NapomenaG", Napomena)
                ' The price columns are hidden by shrinking their header (Section2) and detail
                ' (Section3) objects to zero width. The data is still bound. These object names
                ' must match the report design.
                If Not SaCijenom Then
                    rptDok.Section2.ReportObjects("txtRabat").Width = 0
                    rptDok.Section2.ReportObjects("txtVPC").Width = 0
                    rptDok.Section3.ReportObjects("Rabat1").Width = 0
                    rptDok.Section3.ReportObjects("VPC1").Width = 0
                End If
                frmCR.WindowState = FormWindowState.Maximized
                frmCR.Show()
            ' The header stays in rs because the line items go into separate tables. The MT, date,
            ' number and note parameters below read rs.Rows(0) directly.
            Case 10
                Dim rs As DataTable, MT As String, BrojOtp As String, Napomena As String, DatumZaklj As Date, Datum As Date, Status As String, Godina As Integer
                ' This header query has no DatumZaklj, so neither recipe report receives a closing
                ' date.
                rs = SelectResult("select NazivMT, Datum,Godina, BrojProizvodnje, Napomena, Zakljuceno,Storno from ProizvodnjaG left join MT on ProizvodnjaG.MT=MT.MT where ProizvodnjaG.ID=" & IDDokumenta, , True)
                ' An unknown recipe ID prints nothing, and neither recipe layout is built.
                If rs.Rows.Count = 0 Then Exit Select
                If rs.Rows(0).Item("Zakljuceno") = False Then
                    Status = MLString.ml_string(92, "DOKUMENT NIJE ZAKLJUČEN !")
                ElseIf rs.Rows(0).Item("Storno") = False Then
                    Status = MLString.ml_string(3337, "DOKUMENT ZAKLJUČEN !")
                ElseIf rs.Rows(0).Item("Storno") = True Then
                    Status = MLString.ml_string(3336, "DOKUMENT STORNIRAN !")
                Else
                    Status = "???"
                End If
                If Trgovina Then
                    Dim rsSastavnicaTrg As DataTable
                    ' Ingredient rows (ProizvodnjaN) are matched to their product line
                    ' (ProizvodnjaS) on both header ID and line number. Each ingredient row
                    ' repeats its product's columns. There is no ORDER BY, so row order is
                    ' whatever the database returns unless the report sorts it. The hospitality
                    ' branch runs the same query and differs only in report class and labels.
                    rsSastavnicaTrg = SelectResult(" SELECT ProizvodnjaN.BrStavke, ProizvodnjaN.IDArtikla, " & _
                                    " ProizvodnjaN.IDSastojka, ProizvodnjaS.NazivArtikla, ProizvodnjaN.NazivSastojka as Naziv, " & _
                                    " ProizvodnjaN.NormativNetto as NormativNeto, ProizvodnjaN.Kolicina, " & _
                                    " ProizvodnjaN.NormativBrutto as NormativBruto, ProizvodnjaS.NC, ProizvodnjaS.MarzaIznos, " & _
                                    " ProizvodnjaS.PDVID, ProizvodnjaS.PDVStopa, ProizvodnjaS.PDVIznos, " & _
                                    " ProizvodnjaS.Ambalaza, ProizvodnjaS.MPC, " & _
                                    " ProizvodnjaN.MPC as MPCN, ProizvodnjaN.NC as NCN, ProizvodnjaN.PDVStopa as PDVStopaN, " & _
                                    " ProizvodnjaN.Ambalaza as AmbalazaN " & _
                                    " FROM ProizvodnjaN INNER JOIN " & _
                                    " ProizvodnjaS ON ProizvodnjaN.Id = ProizvodnjaS.IDGlave and ProizvodnjaS.BrStavke=ProizvodnjaN.BrStavke " & _
                                    " WHERE ProizvodnjaS.IDGlave = " & IDDokumenta, , True)
                    Dim rptDok As New rptSastavnicaTrg
                    rptDok.SetDataSource(rsSastavnicaTrg)
                    frmCR.CrystalReportViewer1.ReportSource = rptDok

                    ' The trade recipe title is fixed, and kind 10 never reads Konsignacija.
                    rptDok.SetParameterValue("NaslovDokumenta", MLString.ml_string(6742, "SASTAVNICA TRGOVAČKE ROBE"))
                    rptDok.SetParameterValue("mMT", MLString.ml_string(55, "Mjesto troška:"))
                    rptDok.SetParameterValue("mBrDok", MLString.ml_string(2434, "Broj dokumenta:"))
                    rptDok.SetParameterValue("mDatum", MLString.ml_string(96, "Datum:"))
                    rptDok.SetParameterValue("mDok", MLString.ml_string(2522, "Dokument:"))
                    rptDok.SetParameterValue("mNazivArtikla", MLString.ml_string(120, "Naziv artikla"))
                    rptDok.SetParameterValue("mNazivSastojka", MLString.ml_string(872, "Naziv sastojka"))
                    rptDok.SetParameterValue("mNormativNeto", MLString.ml_string(6743, "NormativNeto"))
                    rptDok.SetParameterValue("mKolicina", MLString.ml_string(446, "Količina"))
                    rptDok.SetParameterValue("mPDVStopa", MLString.ml_string(1477, "PDV Stopa"))
                    rptDok.SetParameterValue("mAmbalaza", MLString.ml_string(90, "Ambalaža"))
                    rptDok.SetParameterValue("mMPC", MLString.ml_string(118, "MPC"))
                    rptDok.SetParameterValue("NazivKorisnika", mNazivKorisnika)
                    rptDok.SetParameterValue("AdresaKorisnika", mAdresaKorisnika)
                    rptDok.SetParameterValue("Tel", mTelefon)
                    rptDok.SetParameterValue("Fax", mFax)
                    rptDok.SetParameterValue("Ziro", mZiro)
                    rptDok.SetParameterValue("MB", mOIB)
                    rptDok.SetParameterValue("mTel", MLString.ml_string(89, "Telefon:"))
                    rptDok.SetParameterValue("mFax", MLString.ml_string(23, "Fax:"))
                    rptDok.SetParameterValue("mZiro", MLString.ml_string(1298, "Žiro račun:"))
                    rptDok.SetParameterValue("mMB", MLString.ml_string(15, "OIB:"))

                    ' MT and Datum go in as raw column values, so Datum keeps any time of day the
                    ' column holds. This differs from the kinds that pass their date through
                    ' Format and CDate.
                    rptDok.SetParameterValue("MT", rs.Rows(0).Item("NazivMT"))
                    rptDok.SetParameterValue("rptInfo", MLString.ml_string(3339, " SmartOffice Ver:") & My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor & "." & My.Application.Info.Version.Build & ", " & My.Computer.Name & ", " & My.User.Name & ", " & Format(Date.Now, "dd.MM.yyyy HH:mm:ss"))
                    rptDok.SetParameterValue("Datum", rs.Rows(0).Item("Datum"))
                    rptDok.SetParameterValue("Broj", rs.Rows(0).Item("BrojProizvodnje").ToString() & " / " & rs.Rows(0).Item("Godina").ToString())
                    ' The header note goes into the Dokument field, which carries the mDok
                    ' caption.
                    rptDok.SetParameterValue("Dokument", rs.Rows(0).Item("Napomena"))
                    rptDok.SetParameterValue("StatusDokumenta", Status)
                Else
                    Dim rsSastavnicaUGO As DataTable
                    rsSastavnicaUGO = SelectResult(" SELECT ProizvodnjaN.BrStavke, ProizvodnjaN.IDArtikla, " & _
                                    " ProizvodnjaN.IDSastojka, ProizvodnjaS.NazivArtikla, ProizvodnjaN.NazivSastojka as Naziv, " & _
                                    " ProizvodnjaN.NormativNetto as NormativNeto, ProizvodnjaN.Kolicina, " & _
                                    " ProizvodnjaN.NormativBrutto as NormativBruto, ProizvodnjaS.NC, ProizvodnjaS.MarzaIznos, " & _
                                    " ProizvodnjaS.PDVID, ProizvodnjaS.PDVStopa, ProizvodnjaS.PDVIznos, " & _
                                    " ProizvodnjaS.Ambalaza, ProizvodnjaS.MPC, " & _
                                    " ProizvodnjaN.MPC as MPCN, ProizvodnjaN.NC as NCN, ProizvodnjaN.PDVStopa as PDVStopaN, " & _
                                    " ProizvodnjaN.Ambalaza as AmbalazaN " & _
                                    " FROM ProizvodnjaN INNER JOIN " & _
                                    " ProizvodnjaS ON ProizvodnjaN.Id = ProizvodnjaS.IDGlave and ProizvodnjaS.BrStavke=ProizvodnjaN.BrStavke " & _
                                    " WHERE ProizvodnjaS.IDGlave = " & IDDokumenta, , True)

                    Dim rptDok As New rptSastavnicaUGO
                    rptDok.SetDataSource(rsSastavnicaUGO)
                    frmCR.CrystalReportViewer1.ReportSource = rptDok

                    rptDok.SetParameterValue("NaslovDokumenta", MLString.ml_string(6744, "SASTAVNICA UGOSTITELJSKE ROBE"))
                    rptDok.SetParameterValue("mMT", MLString.ml_string(55, "Mjesto troška:"))
                    rptDok.SetParameterValue("mBrDok", MLString.ml_string(2434, "Broj dokumenta:"))
                    rptDok.SetParameterValue("mDatum", MLString.ml_string(96, "Datum:"))
                    rptDok.SetParameterValue("mDok", MLString.ml_string(2522, "Dokument:"))
                    rptDok.SetParameterValue("mNazivArtikla", MLString.ml_string(120, "Naziv artikla"))
                    rptDok.SetParameterValue("mNazivSastojka", MLString.ml_string(872, "Naziv sastojka"))
                    ' The normative caption is named mNetoNormativ with ID 6745 here, and
                    ' mNormativNeto with ID 6743 in the trade recipe. Each name belongs to its own
                    ' report.
                    rptDok.SetParameterValue("mNetoNormativ", MLString.ml_string(6745, "Neto normativ"))
                    rptDok.SetParameterValue("mKolicina", MLString.ml_string(446, "Količina"))
                    rptDok.SetParameterValue("mPDVStopa", MLString.ml_string(1477, "PDV Stopa"))
                    rptDok.SetParameterValue("mAmbalaza", MLString.ml_string(90, "Ambalaža"))
                    ' The hospitality recipe captions NC where the trade recipe captions MPC.
                    rptDok.SetParameterValue("mNC", MLString.ml_string(117, "NC"))
                    rptDok.SetParameterValue("NazivKorisnika", mNazivKorisnika)
                    rptDok.SetParameterValue("AdresaKorisnika", mAdresaKorisnika)
                    rptDok.SetParameterValue("Tel", mTelefon)
                    rptDok.SetParameterValue("Fax", mFax)
                    rptDok.SetParameterValue("Ziro", mZiro)
                    rptDok.SetParameterValue("MB", mOIB)
                    rptDok.SetParameterValue("mTel", MLString.ml_string(89, "Telefon:"))
                    rptDok.SetParameterValue("mFax", MLString.ml_string(23, "Fax:"))
                    rptDok.SetParameterValue("mZiro", MLString.ml_string(1298, "Žiro račun:"))
                    rptDok.SetParameterValue("mMB", MLString.ml_string(15, "OIB:"))

                    rptDok.SetParameterValue("MT", rs.Rows(0).Item("NazivMT"))
                    rptDok.SetParameterValue("rptInfo", MLString.ml_string(3339, " SmartOffice Ver:") & My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor & "." & My.Application.Info.Version.Build & ", " & My.Computer.Name & ", " & My.User.Name & ", " & Format(Date.Now, "dd.MM.yyyy HH:mm:ss"))
                    rptDok.SetParameterValue("Datum", rs.Rows(0).Item("Datum"))
                    rptDok.SetParameterValue("Broj", rs.Rows(0).Item("BrojProizvodnje").ToString() & " / " & rs.Rows(0).Item("Godina").ToString())
                    rptDok.SetParameterValue("Dokument", rs.Rows(0).Item("Napomena"))
                    rptDok.SetParameterValue("StatusDokumenta", Status)
                End If

            ' A missing PonudaG, partner or MT row makes a Rows(0) access throw. The inner Catch
            ' handles that with poruka_radim(True, ...). The outer Try swallows anything that
            ' escapes the inner handler.
            Case 11
                Try
                    Dim rs As DataTable, rsGlava As DataTable, rsPartnera As DataTable = Nothing, rsStavke As DataTable, rsMT As DataTable, rsPDVporezi As DataTable
                    Dim Datum As Date, DatumZaklj As Date, BrDok As String, Faktura As String, Status As String, Valuta As String, Sek As String = ""
                    Dim Mjesto As String, MBPartnera As String, PBPartnera As String, Naslov As String, PTT As String, Drzava As String, DrzavaKupca As String
                    ' Broj is a Long so it can be zero-padded to nine digits for the payment
                    ' reference and also printed as the quote number.
                    Dim Broj As Long = 0
                    Dim bVelikiSelect As New Boolean
                    Dim Iban As String
                    ' MTMjesto and MTporuka start empty and are filled from the MT row before
                    ' either reaches the report.
                    Dim MTMjesto As String = ""
                    Dim MTporuka As String = ""
                    Try
                        ' Only NazivMT is taken from this first read. The full header comes from
                        ' the next query, and the MT row is read again later for its city and
                        ' message.
                        rs = SelectResult(" select NazivMT from PonudaG  left join MT on PonudaG.MT=MT.MT where PonudaG.ID=" & IDDokumenta, , True)
                        ' The header is read without a row-count check. An unknown ID throws on
                        ' the next line, and the inner Catch takes over.
                        rsGlava = SelectResult("Select * from PonudaG where ID=" & IDDokumenta, , True)

                        Broj = rsGlava.Rows(0).Item("Broj")
                        ' The quote computes the same three-way status as the other kinds, but
                        ' later prints it only when it differs from the closed text.
                        If rsGlava.Rows(0).Item("Zakljuceno") = False Then
                            Status = MLString.ml_string(92, "DOKUMENT NIJE ZAKLJUČEN !")
                        ElseIf rsGlava.Rows(0).Item("Storno") = False Then
                            Status = MLString.ml_string(3337, "DOKUMENT ZAKLJUČEN !")
                        ElseIf rsGlava.Rows(0).Item("Storno") = True Then
                            Status = MLString.ml_string(3336, "DOKUMENT STORNIRAN !")
                        Else
                            Status = "???"
                        End If
                        ' The closing date must convert to a Date. If it does not, the exception
                        ' goes to the inner Catch and no quote is shown.
                        DatumZaklj = CDate(Format((rsGlava.Rows(0).Item("DatumZaklj")), "dd.MM.yyyy"))
                        rsPartnera = SelectResult("Select * from Adresar where ID=" & rsGlava.Rows(0).Item("PartnerID"), , True)
                        ' Exit Select from inside the nested Try leaves the Select Case before any
                        ' report is attached. Nothing is shown, and no message appears.
                        If rsPartnera.Rows.Count = 0 Then Exit Select

                        ' Positive and negative quantities are aggregated in two separate groups
                        ' and then joined with UNION ALL. A returned quantity for an article
                        ' therefore prints as its own line instead of netting against the sale.
                        ' Lines with zero quantity match neither filter and are dropped. Rows
                        ' equal in every grouped column merge into one line with summed quantity.
                        ' Iznos is per line: for 3 pieces at VPC 20.00 with RabatIznos 2.00 per
                        ' piece, it is 3 × 20.00 − 3 × 2.00 = 54.00.
                        rsStavke = SelectResult(" Select ID,IDArtikla,sum(Kolicina) as Kolicina,NC,RabatIznos,Marza,MarzaIznos, " & _
                        " PDVID,PDVStopa,PDVIznos,Ambalaza,MPC,VPC,Rabat, " & _
                        " FakturnaCijena,EAN,NazivArtikla,Napomena,JMJ, sum((Kolicina*VPC)-(Kolicina*RabatIznos)) as Iznos" & _
                        " from PonudaS  where ID = " & IDDokumenta & " and Kolicina>0 " & _
                            " group by ID,IDArtikla,MPC,VPC,PDVIznos,NC,Marza,MarzaIznos,PDVID,PDVStopa,Rabat,RabatIznos,FakturnaCijena, EAN, NazivArtikla, Napomena, JMJ,Ambalaza " & _
                            " UNION ALL " & _
                            " Select ID,IDArtikla,sum(Kolicina) as Kolicina,NC,RabatIznos,Marza,MarzaIznos, " & _
                            " PDVID,PDVStopa,PDVIznos,Ambalaza,MPC,VPC,Rabat, " & _
                            " FakturnaCijena,EAN,NazivArtikla,Napomena,JMJ, sum((Kolicina*VPC)-(Kolicina*RabatIznos)) as Iznos" & _
                            " from PonudaS  where ID = " & IDDokumenta & " and Kolicina<0 " & _
                            " group by ID,IDArtikla,MPC,VPC,PDVIznos,NC,Marza,MarzaIznos,PDVID,PDVStopa,Rabat,RabatIznos,FakturnaCijena, EAN, NazivArtikla, Napomena, JMJ,Ambalaza ", , True)
                        ' This flag is set before the title and the tax-source choices below, and
                        ' both of them depend on it.
                        bVelikiSelect = True

                        ' All partner fields are stored in Strings without a "" prefix. A DBNull
                        ' in any of them throws, and the inner Catch handles it.
                        Faktura = rsPartnera.Rows(0).Item("NazivTvrtke")
                        Mjesto = rsPartnera.Rows(0).Item("Adresa")
                        PTT = rsPartnera.Rows(0).Item("PTT") & " " & rsPartnera.Rows(0).Item("Grad")
                        MBPartnera = rsPartnera.Rows(0).Item("MB")
                        PBPartnera = rsPartnera.Rows(0).Item("PB")
                        ' Drzava is the partner's country and is printed as DrzavaKupca.
                        Drzava = rsPartnera.Rows(0).Item("Drzava")
                        Naslov = ""
                        If bVelikiSelect Then Naslov = MLString.ml_string(4854, "INFORMATIVNA PONUDA") Else Naslov = MLString.ml_string(4850, "PONUDA U DEVIZAMA")

                        ' The MT row is looked up by the header's cost-centre code. It supplies
                        ' the print-place city and the message printed on the quote.
                        rsMT = SelectResult("Select * from MT where MT=" & rsGlava.Rows(0).Item("MT"), , True)
                        ' The cost centre's city becomes the print place, and its PorukaRacun text
                        ' becomes the message printed on the quote.
                        MTMjesto = rsMT.Rows(0).Item("Grad")
                        Sek = rsMT.Rows(0).Item("PTT")
                        MTporuka = rsMT.Rows(0).Item("PorukaRacun")

                        Dim rptDok As New rptPonuda
                        ' The main table is the grouped union of positive and negative lines. The
                        ' tax recap is bound to subrptPorezi separately.
                        rptDok.SetDataSource(rsStavke)

                        If bVelikiSelect Then
                            ' Osnovica and IznosPoreza are per-unit FakturnaCijena and PDVIznos
                            ' times quantity, summed per rate. For 3 pieces at 10.00 with 2.50 tax
                            ' per piece, that is 30.00 and 7.50. There is no quantity filter here,
                            ' but zero-quantity lines add nothing.
                            rsPDVporezi = SelectResult("select PDVStopa as Stopa, sum(kolicina*FakturnaCijena) as Osnovica, sum(kolicina*PDVIznos) as IznosPoreza" & _
                                                       " from PonudaS where id=" & IDDokumenta & " group by PDVStopa", , True)
                        Else
                            rsPDVporezi = SelectResult("select PDVStopa as Stopa, sum(kolicina*FakturnaCijena) as Osnovica, sum(kolicina*PDVIznos) as IznosPoreza" & _
                                 " from PonudaValuta where id=" & IDDokumenta & " group by PDVStopa", , True)
                        End If
                        ' subrptPorezi receives one row per VAT rate, with Stopa, Osnovica and
                        ' IznosPoreza as its columns.
                        rptDok.Subreports("subrptPorezi").SetDataSource(rsPDVporezi)
                        frmCR.CrystalReportViewer1.ReportSource = rptDok

                        ' With LogoNaDok set to "1", the quote blanks the company block as the
                        ' delivery note does. It also blanks IBAN and SWIFT and their captions,
                        ' which only the quote prints.
                        If GetSetting("Bratenex", "OM", "LogoNaDok", "0") = "1" Then
                            rptDok.SetParameterValue("NazivKorisnika", "")
                            rptDok.SetParameterValue("AdresaKorisnika", "")
                            rptDok.SetParameterValue("Tel", "")
                            rptDok.SetParameterValue("Fax", "")
                            rptDok.SetParameterValue("Ziro", "")
                            rptDok.SetParameterValue("MB", "")

                            rptDok.SetParameterValue("OIB", "")

                            rptDok.SetParameterValue("mTel", "")
                            rptDok.SetParameterValue("mFax", "")
                            rptDok.SetParameterValue("mZiro", "")
                            rptDok.SetParameterValue("mMB", "")

                            rptDok.SetParameterValue("mOIB", "")
                            rptDok.SetParameterValue("mIban", "")
                            rptDok.SetParameterValue("Iban", "")
                            rptDok.SetParameterValue("mSwift", "")
                            rptDok.SetParameterValue("Swift", "")

                        Else

                            rptDok.SetParameterValue("NazivKorisnika", mNazivKorisnika)
                            rptDok.SetParameterValue("AdresaKorisnika", mAdresaKorisnika)
                            rptDok.SetParameterValue("Tel", mTelefon)
                            rptDok.SetParameterValue("Fax", mFax)
                            rptDok.SetParameterValue("Ziro", mZiro)
                            rptDok.SetParameterValue("MB", mMB)
                            rptDok.SetParameterValue("OIB", mOIB)

                            rptDok.SetParameterValue("mTel", MLString.ml_string(89, "Telefon:"))
                            rptDok.SetParameterValue("mFax", MLString.ml_string(23, "Fax:"))
                            rptDok.SetParameterValue("mZiro", MLString.ml_string(1298, "Žiro račun:"))
                            rptDok.SetParameterValue("mMB", MLString.ml_string(3393, "MB:"))

                            ' The company tax-ID caption on the quote is always OIB. The Drzava
                            ' setting used by the delivery note is not read here.
                            rptDok.SetParameterValue("mOIB", MLString.ml_string(15, "OIB:"))
                            rptDok.SetParameterValue("mIban", MLString.ml_string(1295, "IBAN:"))
                            rptDok.SetParameterValue("mSwift", MLString.ml_string(4211, "SWIFT:"))
                            ' The second and third IBAN and SWIFT values are appended only when
                            ' non-empty, separated by commas. With the second set and the third
                            ' empty, the result is "first,second".
                            rptDok.SetParameterValue("Iban", mIban & IIf(Len(mIban2) > 0, "," & mIban2, "") & IIf(Len(mIban3) > 0, "," & mIban3, ""))
                            ' SWIFT codes are joined the same way as the IBANs. With only mSwift
                            ' set, the result is that code alone with no trailing comma.
                            rptDok.SetParameterValue("Swift", mSwift & IIf(Len(mSwift2) > 0, "," & mSwift2, "") & IIf(Len(mSwift3) > 0, "," & mSwift3, ""))

                        End If
                        rptDok.SetParameterValue("mBrojPonude", MLString.ml_string(6454, "Broj ponude:"))
                        rptDok.SetParameterValue("mMT", MLString.ml_string(55, "Mjesto troška:"))
                        rptDok.SetParameterValue("mDatum", MLString.ml_string(96, "Datum:"))
                        ' mVrijediDo captions the validity date, which is passed below as
                        ' DatumValute.
                        rptDok.SetParameterValue("mVrijediDo", MLString.ml_string(1432, "Vrijedi do:"))
                        rptDok.SetParameterValue("mDatumZakljucenja", MLString.ml_string(880, "Datum zaključenja:"))
                        rptDok.SetParameterValue("mRB", MLString.ml_string(57, "RB"))
                        rptDok.SetParameterValue("mEAN", MLString.ml_string(6455, "Ean / šifra"))
                        rptDok.SetParameterValue("mNazivArtikla", MLString.ml_string(120, "Naziv artikla"))
                        rptDok.SetParameterValue("mKolicina", MLString.ml_string(446, "Količina"))
                        rptDok.SetParameterValue("mPDV", MLString.ml_string(974, "PDV %"))
                        rptDok.SetParameterValue("mVPC", MLString.ml_string(1036, "VPC"))
                        rptDok.SetParameterValue("mPopust", MLString.ml_string(193, "Popust %"))
                        rptDok.SetParameterValue("mIznos", MLString.ml_string(633, "Iznos"))
                        rptDok.SetParameterValue("mPovratnaNaknada0", MLString.ml_string(2668, "Povratna naknada"))
                        rptDok.SetParameterValue("mIznosBezPopusta", MLString.ml_string(6456, "Iznos bez popusta:"))
                        rptDok.SetParameterValue("mIznosPopusta", MLString.ml_string(1835, "Iznos popusta:"))
                        rptDok.SetParameterValue("mIznosBezPoreza", MLString.ml_string(6457, "Iznos bez poreza:"))
                        rptDok.SetParameterValue("mIznosPoreza", MLString.ml_string(2849, "Iznos poreza:"))
                        rptDok.SetParameterValue("mPovratnaNaknada", MLString.ml_string(2844, "Povratna naknada:"))
                        rptDok.SetParameterValue("mSveukupno", MLString.ml_string(6363, "SVEUKUPNO:"))
                        ' The payment-reference caption pairs with PozivNaBroj, which is built
                        ' below from the quote's year and number.
                        rptDok.SetParameterValue("mPriPlacanju", MLString.ml_string(6458, "Pri plaćanju navedite poziv na broj:"))
                        rptDok.SetParameterValue("mRacunJeIzdan", MLString.ml_string(6459, "Račun je izdan elektroničkim putem, te je pravovaljan bez pečata i potpisa"))
                        ' The MT name is the reason for the first PonudaG query, and it is read
                        ' here from rs.
                        rptDok.SetParameterValue("MT", rs.Rows(0).Item("NazivMT"))
                        rptDok.SetParameterValue("rptInfo", MLString.ml_string(3339, " SmartOffice Ver:") & My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor & "." & My.Application.Info.Version.Build & ", " & My.Computer.Name & ", " & My.User.Name & ", " & Format(Date.Now, "dd.MM.yyyy HH:mm:ss"))
                        rptDok.SetParameterValue("DatumZaklj", DatumZaklj)
                        ' The valid-until date is passed as already formatted text, not as a Date
                        ' like the other dates.
                        rptDok.SetParameterValue("DatumValute", Format((rsGlava.Rows(0).Item("VrijediDo")), "dd.MM.yyyy"))
                        ' The quote number is the Long Broj, a slash and Godina. They are
                        ' concatenated before ToString, as on the delivery note.
                        rptDok.SetParameterValue("Broj", (Broj.ToString() & " / " & rsGlava.Rows(0).Item("Godina")).ToString())
                        ' ImeOperatera again takes gUserName, the program operator.
                        rptDok.SetParameterValue("ImeOperatera", gUserName)
                        ' R1 takes Naslov, which is the INFORMATIVNA PONUDA title because
                        ' bVelikiSelect is True at this point.
                        rptDok.SetParameterValue("R1", Naslov)
                        rptDok.SetParameterValue("NazivKupca", Faktura)
                        rptDok.SetParameterValue("AdresaKupca", Mjesto)
                        rptDok.SetParameterValue("GradKupca", PTT)
                        rptDok.SetParameterValue("MBKupca", MBPartnera)
                        ' The buyer's PB goes to OIBKupca and MB to MBKupca, as on the delivery
                        ' note.
                        rptDok.SetParameterValue("OIBKupca", PBPartnera)

                        rptDok.SetParameterValue("kAdresa", MLString.ml_string(17, "Adresa:"))
                        rptDok.SetParameterValue("kMB", MLString.ml_string(3393, "MB:"))
                        rptDok.SetParameterValue("kOIB", MLString.ml_string(15, "OIB:"))
                        ' The buyer's country comes from Adresar.Drzava. The delivery note prints
                        ' no country.
                        rptDok.SetParameterValue("DrzavaKupca", Drzava)
                        ' The payment reference is built from three parts. First come the
                        ' two-digit year of the quote date. Then comes Broj, zero-padded to nine
                        ' digits, so 57 becomes 000000057. Last is the digit RacunCheckDigit
                        ' returns for those eleven characters. The year/number prefix is formatted
                        ' twice, once for the visible part and once as the check-digit input, so
                        ' both must stay identical.
                        rptDok.SetParameterValue("PozivNaBroj", Format(rsGlava.Rows(0).Item("Datum"), "yy") & Format(Broj, "000000000") & RacunCheckDigit(Format((rsGlava.Rows(0).Item("Datum")), "yy") & Format((Broj), "000000000")))
                        ' The print place reads as the cost centre's city, a comma, then the quote
                        ' date in dd.MM.yyyy.
                        rptDok.SetParameterValue("MjestoIspisa", MTMjesto & ", " & Format(rsGlava.Rows(0).Item("Datum"), "dd.MM.yyyy"))
                        rptDok.SetParameterValue("PorukaRacun", MTporuka)

                        ' A closed quote prints no status banner; only unclosed or cancelled
                        ' quotes show text. The comparison is between two results of the same
                        ' ml_string call, so it holds in any language.
                        If Status <> MLString.ml_string(3337, "DOKUMENT ZAKLJUČEN !") Then
                            rptDok.SetParameterValue("StatusDokumenta", Status)
                        Else
                            ' A closed quote still receives a value, an empty string, so the
                            ' parameter is always supplied.
                            rptDok.SetParameterValue("StatusDokumenta", "")

                        End If
                        ' NapomenaG takes the header note straight from rsGlava, without the
                        ' two-note join used by the delivery note.
                        rptDok.SetParameterValue("NapomenaG", rsGlava.Rows(0).Item("Napomena"))
                        frmCR.WindowState = FormWindowState.Maximized
                        ' The viewer is shown inside the inner Try, so an exception while showing
                        ' also goes to poruka_radim(True, ...).
                        frmCR.Show()

                    Catch ex As System.Exception
                        ' poruka_radim is called with True only in the error handlers of this
                        ' branch and the price-change branch.
                        Call poruka_radim(True, "", "")
                    End Try

                Catch ex As System.Exception

                End Try
            ' Price-change record: the header is read twice, once joined to MT for the name and
            ' once in full for status, dates and number.
            Case 12
                Dim rs As DataTable = Nothing, rsStavke As DataTable = Nothing, rsSt As DataTable = Nothing, DatumZaklj As Date
                Dim Status As String
                ' Any failure while reading or filling this report, including a missing header
                ' row, ends in the Catch below.
                Try
                    ' This first query supplies only the MT name. The header itself comes from the
                    ' next query.
                    rs = SelectResult(" select NazivMT from ZapisnikG  left join MT on ZapisnikG.MT=MT.MT where ZapisnikG.ID=" & IDDokumenta, , True)
                    rsSt = SelectResult("Select * from ZapisnikG where ID=" & IDDokumenta, , True)
                    ' The header is read without a row-count check. An unknown ID throws here and
                    ' is caught below.
                    If rsSt.Rows(0).Item("Zakljuceno") = False Then
                        Status = MLString.ml_string(92, "DOKUMENT NIJE ZAKLJUČEN !")
                    ElseIf rsSt.Rows(0).Item("Storno") = False Then
                        Status = MLString.ml_string(3337, "DOKUMENT ZAKLJUČEN !")
                    ElseIf rsSt.Rows(0).Item("Storno") = True Then
                        Status = MLString.ml_string(3336, "DOKUMENT STORNIRAN !")
                    Else
                        Status = "???"
                    End If
                    ' The closing date must convert to a Date. A failure here falls into the Catch
                    ' below, like any other error in this branch.
                    DatumZaklj = CDate(Format((rsSt.Rows(0).Item("DatumZaklj")), "dd.MM.yyyy"))

                    ' The price-change lines have no ORDER BY. The inner join drops lines whose
                    ' article is missing.
                    rsStavke = SelectResult(" Select ZapisnikS.BrStavke,Artikli.Naziv,ZapisnikS.IDArtikla, " & _
                                           "ZapisnikS.Zaliha,ZapisnikS.NC,ZapisnikS.FakturnaCijena, " & _
                                           "ZapisnikS.Rabat,ZapisnikS.RabatIznos,ZapisnikS.PDVID, " & _
                                           "ZapisnikS.PDVStopa,ZapisnikS.Ambalaza,ZapisnikS.StaraMPC, " & _
                                           "ZapisnikS.NovaMPC, ZapisnikS.EAN from ZapisnikS inner join Artikli on ZapisnikS.IDArtikla = Artikli.ID where IDZapisnika=" & IDDokumenta, , True)

                    Dim rptDok As New rptZapisnik
                    ' The report is bound to the price-change lines. Every header value goes in as
                    ' a parameter.
                    rptDok.SetDataSource(rsStavke)
                    frmCR.CrystalReportViewer1.ReportSource = rptDok
                    rptDok.SetParameterValue("mMT", MLString.ml_string(55, "Mjesto troška:"))
                    rptDok.SetParameterValue("mBrDok", MLString.ml_string(2434, "Broj dokumenta:"))
                    rptDok.SetParameterValue("mDatum", MLString.ml_string(96, "Datum:"))
                    rptDok.SetParameterValue("mDatumZakljucenja", MLString.ml_string(880, "Datum zaključenja:"))
                    rptDok.SetParameterValue("mRB", MLString.ml_string(57, "RB"))
                    rptDok.SetParameterValue("mNaziv", MLString.ml_string(61, "Naziv"))
                    rptDok.SetParameterValue("mZaliha", MLString.ml_string(379, "Zaliha"))
                    rptDok.SetParameterValue("mPDV", MLString.ml_string(942, "PDV%"))
                    rptDok.SetParameterValue("mStaraMPC", MLString.ml_string(2948, "Stara MPC"))
                    rptDok.SetParameterValue("mNovaMPC", MLString.ml_string(2949, "Nova MPC"))
                    rptDok.SetParameterValue("mRazlika", MLString.ml_string(1512, "Razlika"))
                    rptDok.SetParameterValue("mUkupno", MLString.ml_string(1048, "UKUPNO:"))
                    rptDok.SetParameterValue("NaslovDokumenta", MLString.ml_string(6829, "ZAPISNIK O PROMJENI CIJENA"))
                    rptDok.SetParameterValue("NazivKorisnika", mNazivKorisnika)
                    rptDok.SetParameterValue("AdresaKorisnika", mAdresaKorisnika)
                    rptDok.SetParameterValue("Tel", mTelefon)
                    rptDok.SetParameterValue("Fax", mFax)
                    rptDok.SetParameterValue("Ziro", mZiro)
                    rptDok.SetParameterValue("MB", mOIB)

                    rptDok.SetParameterValue("mTel", MLString.ml_string(89, "Telefon:"))
                    rptDok.SetParameterValue("mFax", MLString.ml_string(23, "Fax:"))
                    rptDok.SetParameterValue("mZiro", MLString.ml_string(1298, "Žiro račun:"))
                    rptDok.SetParameterValue("mMB", MLString.ml_string(15, "OIB:"))

                    ' The MT name comes from the first query. This access is reached only after
                    ' the header reads above have succeeded.
                    rptDok.SetParameterValue("MT", rs.Rows(0).Item("NazivMT"))
                    rptDok.SetParameterValue("rptInfo", MLString.ml_string(3339, " SmartOffice Ver:") & My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor & "." & My.Application.Info.Version.Build & ", " & My.Computer.Name & ", " & My.User.Name & ", " & Format(Date.Now, "dd.MM.yyyy HH:mm:ss"))
                    ' Datum is passed raw from the header, while DatumZaklj went through the
                    ' dd.MM.yyyy round trip.
                    rptDok.SetParameterValue("Datum", rsSt.Rows(0).Item("Datum"))
                    rptDok.SetParameterValue("DatumZaklj", DatumZaklj)
                    ' The number parameter in this report is BrojZapisnika, not Broj.
                    rptDok.SetParameterValue("BrojZapisnika", rsSt.Rows(0).Item("BrojZapisnika").ToString() & " / " & rsSt.Rows(0).Item("Godina").ToString())
                    rptDok.SetParameterValue("StatusDokumenta", Status)
                    frmCR.WindowState = FormWindowState.Maximized
                    ' Both calls pass the same arguments. They run before the viewer is shown.
                    Call poruka_radim(False, "", "")
                    Call poruka_radim(False, "", "")
                    frmCR.Show()
                Catch ex As System.Exception
                    Call poruka_radim(True, "", "")
                End Try

            ' Shrinkage is the only kind printed through mod_dx_reports. It leaves frmCR
            ' untouched, so the shared Show never runs for it.
            Case 13
                ' This poruka_radim(False, ...) call runs before any query and, unlike the call at
                ' the start of the method, has no Try around it.
                Call poruka_radim(False, "", "")
                Dim rsKalo As DataTable, rsMT As DataTable
                Dim Status As String
                ' The inner joins drop shrinkage lines whose article or shrinkage type is missing.
                ' The amount is quantity times cost price, so 4 × 1.25 = 5.00.
                rsKalo = SelectResult("select idartikla,vrstakala idkala, artikli.naziv, utrosak, Kalo_Vrste.NazivKala , postotakkala postotak, kolicina kalo, pdvid porez, nc, kolicina*nc iznos from kalos inner join artikli on kalos.IDArtikla = artikli.ID inner join Kalo_Vrste on Kalo_Vrste.IDKala = kalos.VrstaKala where kalos.IDGlave = " & IDDokumenta, , True)
                ' The header is read with an inner join on MT and without a row-count check.
                rsMT = SelectResult("select mt.nazivmt, datum, zakljuceno, storno, godina, napomena, periodod, perioddo, brojkala from kaloG inner join mt on kalog.mt= mt.mt where kalog.id=" & IDDokumenta, , True)
                ' An unknown ID throws on this first Rows(0) access. Kind 13 has no handler, so
                ' the exception leaves the method.
                If rsMT.Rows(0).Item("Zakljuceno") = False Then
                    Status = MLString.ml_string(92, "DOKUMENT NIJE ZAKLJUČEN !")
                ElseIf rsMT.Rows(0).Item("Storno") = False Then
                    Status = MLString.ml_string(3337, "DOKUMENT ZAKLJUČEN !")
                ElseIf rsMT.Rows(0).Item("Storno") = True Then
                    Status = MLString.ml_string(3336, "DOKUMENT STORNIRAN !")
                Else
                    Status = "???"
                End If
                ' The shrinkage report is produced through mod_dx_reports with a DevExpress
                ' layout, not through the Crystal viewer used by the other kinds. It receives the
                ' lines, the cost-centre name and the note.
                mod_dx_reports.dx_ispis("xrpt_kalo", rsKalo, Nothing, Nothing, "OBRAČUN KALA", rsMT.Rows(0).Item("nazivMT"), "", rsMT.Rows(0).Item("napomena"))

        End Select

        ' This shared Show runs only when the branch gave the viewer a new ReportSource. That
        ' includes the branches that already showed the viewer. The shrinkage branch, which
        ' prints through DevExpress, an unknown kind, and every Exit Select taken when a header
        ' row is missing leave the viewer untouched.
        If frmCR.CrystalReportViewer1.ReportSource IsNot prethodniIzvor Then
            frmCR.WindowState = FormWindowState.Maximized
            frmCR.Show()
        End If


    End Sub
#End Region


End Module
