' Builds and shows a Crystal Reports invoice for a bill that was paid by bank transfer. The bill
' is read either from the MPR tables or from the Racuni tables. The method first reads header
' data: the cost centre, the till, the operator and the footer texts. It then requires a payment
' row whose VrstePlacanja.Vrsta is 3, and loads the customer from Adresar. Next it loads a tax
' summary and the item lines, with their tax rows joined in, and copies the items into dtStavke.
' Finally it binds the tables to rptVeleRacunSBrivovik, fills the parameters and layout, and opens
' frmCR modally.
Partial Public Class frmPregledVirmanskihRacuna
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Zakljuceni chooses the MPR tables when True and the Racuni tables when False, for every
    ''' query that reads the bill. BezPoreza adds the exemption note and Kopija switches the title
    ''' to the copy text. The result is False when no transfer-type payment is found or when an
    ''' exception occurs before that check. After the check it is True, including when the bill has
    ''' no item lines.
    ''' </summary>
    Public Function IspisVirmanaSBrivovik(ByVal IDRacuna As Long, ByVal BezPoreza As Boolean, ByVal Zakljuceni As Boolean, ByVal Kopija As Boolean) As Boolean
        Dim MT As String = ""
        Dim Ptt As String = ""
        Dim Blagajna As String = ""
        Dim MtID As Integer = 0
        Dim BlagajnaID As Integer = 0
        Dim NazivKupca As String = ""
        Dim adr As String = ""
        Dim MB As String = ""
        Dim OIB As String = ""
        Dim Grad As String = ""
        Dim Odgoda As Integer = 0
        Dim Profaktura As Boolean = False
        Dim Plac As Boolean = False
        Dim EAN As String = ""
        Dim NapomenaRacuna As String = ""
        Dim ZKI As String = ""
        Dim JIR As String = ""
        Dim PodaciZaFooter1 As String = ""
        Dim PodaciZaFooter2 As String = ""
        Dim PodaciZaFooter3 As String = ""
        Dim PodaciORegi As String = ""
        Dim ImeOperatera As String = ""
        Dim DatumRacuna As Date
        Dim SatRacuna As Date
        Dim Sql_Stavke As String = ""
        ' Holds the customer's PB for the payment reference. When there is no customer it stays
        ' "", so the reference becomes " - " followed by the bill number.
        Dim PB As Object = ""

        ' Opened with False here and matched by poruka_radim(True, "", "") before each return and
        ' in the Catch.
        poruka_radim(False, "", "")

        ' Column names and types must match the fields of rptVeleRacunSBrivovik. The loop below copies
        ' into them by name.
        Dim dtStavke As DataTable = New DataTable("dtStavke")
        Dim colID As DataColumn = New DataColumn("id", GetType(Long))
        Dim colBrStavke As DataColumn = New DataColumn("brstavke", GetType(Integer))
        Dim colNazivArtikla As DataColumn = New DataColumn("nazivartikla", GetType(String))
        Dim colKolicina As DataColumn = New DataColumn("kolicina", GetType(Decimal))
        Dim colMPC As DataColumn = New DataColumn("mpc", GetType(Decimal))
        Dim colIznos As DataColumn = New DataColumn("iznos", GetType(Decimal))
        Dim colPorezID As DataColumn = New DataColumn("porezid", GetType(Integer))
        Dim colOsnovica As DataColumn = New DataColumn("osnovica", GetType(Decimal))
        Dim colStopa As DataColumn = New DataColumn("stopa", GetType(Decimal))
        Dim colIznosPoreza As DataColumn = New DataColumn("iznosporeza", GetType(Decimal))
        Dim colPPID As DataColumn = New DataColumn("ppid", GetType(Integer))
        Dim colPPOsn As DataColumn = New DataColumn("pposn", GetType(Decimal))
        Dim colPPStopa As DataColumn = New DataColumn("ppstopa", GetType(Decimal))
        Dim colPPIznosPoreza As DataColumn = New DataColumn("ppiznosporeza", GetType(Decimal))
        Dim colAmbalaza As DataColumn = New DataColumn("ambalaza", GetType(Decimal))
        Dim colPopust As DataColumn = New DataColumn("popust", GetType(Decimal))
        Dim colIDArtikla As DataColumn = New DataColumn("idartikla", GetType(Long))
        Dim colEan As DataColumn = New DataColumn("ean", GetType(String))
        Dim colVPC As DataColumn = New DataColumn("vpc", GetType(Decimal))
        Dim colNapomena As DataColumn = New DataColumn("napomena", GetType(String))
        Dim colNapomenaS As DataColumn = New DataColumn("napomenaS", GetType(String))
        Dim colOpis As DataColumn = New DataColumn("opis", GetType(String))
        dtStavke.Columns.Add(colID)
        dtStavke.Columns.Add(colBrStavke)
        dtStavke.Columns.Add(colNazivArtikla)
        dtStavke.Columns.Add(colKolicina)
        dtStavke.Columns.Add(colMPC)
        dtStavke.Columns.Add(colIznos)
        dtStavke.Columns.Add(colPorezID)
        dtStavke.Columns.Add(colOsnovica)
        dtStavke.Columns.Add(colStopa)
        dtStavke.Columns.Add(colIznosPoreza)
        dtStavke.Columns.Add(colPPID)
        dtStavke.Columns.Add(colPPOsn)
        dtStavke.Columns.Add(colPPStopa)
        dtStavke.Columns.Add(colPPIznosPoreza)
        dtStavke.Columns.Add(colAmbalaza)
        dtStavke.Columns.Add(colPopust)
        dtStavke.Columns.Add(colIDArtikla)
        dtStavke.Columns.Add(colEan)
        dtStavke.Columns.Add(colVPC)
        dtStavke.Columns.Add(colNapomena)
        dtStavke.Columns.Add(colNapomenaS)
        dtStavke.Columns.Add(colOpis)

        Try
            ' dt is reused: first it holds the bill header, later the tax summary. dt2 holds the
            ' footer row, then the payment row, then the customer row.
            Dim dt As DataTable
            Dim dt1 As DataTable
            Dim dt2 As DataTable
            Dim dt3 As DataTable

            ' Stays False until a transfer-type payment row is found below.
            IspisVirmanaSBrivovik = False
            If Zakljuceni = True Then
                dt = SelectResult("Select * from MPRGlava where ID=" & IDRacuna, Nothing, True)
            Else
                dt = SelectResult("Select * from RacuniG where ID=" & IDRacuna, Nothing, True)
            End If

            ' When the header is not found, all header fields keep their initial values and
            ' processing goes on.
            If dt.Rows.Count > 0 Then
                'Blagajna
                dt1 = SelectResult("Select MT, NazivMT, PTT, Grad from MT where MT=" & dt.Rows(0)("MT"), Nothing, True)
                MT = dt1.Rows(0)("NazivMT")
                MtID = dt1.Rows(0)("MT")
                ' Combined as "PTT Grad" and later used as the place prefix of the Datum
                ' parameter.
                Ptt = dt1.Rows(0)("PTT") & " " & dt1.Rows(0)("Grad")
                ' The till is found by the header's Kasa within the same MT, so the same till
                ' number can exist under different cost centres.
                dt1 = SelectResult("Select BrBrivovik,NazivBrivovik from Brivovik where MT=" & dt.Rows(0)("MT") & " and BrBrivovik=" & dt.Rows(0)("Kasa"), Nothing, True)
                Blagajna = dt1.Rows(0)("NazivBrivovik")
                BlagajnaID = dt1.Rows(0)("BrBrivovik")
                NapomenaRacuna = dt.Rows(0)("Napomena")
                ZKI = dt.Rows(0)("ZKI")
                JIR = dt.Rows(0)("JIR")

                ' Reads the footer texts from the MT row again, keyed by MtID from the first
                ' lookup.
                dt2 = SelectResult("Select Footer1,Footer2,Footer3,PodaciORegi from MT where MT=" & MtID, Nothing, True)
                PodaciZaFooter1 = dt2.Rows(0)("Footer1")
                PodaciZaFooter2 = dt2.Rows(0)("Footer2")
                PodaciZaFooter3 = dt2.Rows(0)("Footer3")
                PodaciORegi = dt2.Rows(0)("PodaciORegi")

                DatumRacuna = dt.Rows(0)("DatumRacuna")
                SatRacuna = dt.Rows(0)("Sat")
                'Operater
                Dim rac As DataTable = Nothing
                ' The operator is optional. ImeOperatera stays empty when no Operateri row
                ' matches.
                rac = SelectResult("Select ImeOperatera from Operateri where ID=" & dt.Rows(0)("Operater"), Nothing, True)
                If rac.Rows.Count > 0 Then
                    ImeOperatera = rac.Rows(0)("ImeOperatera")
                End If
            End If

            ' Only payments whose VrstePlacanja.Vrsta is 3 qualify. The first matching row
            ' supplies the customer, the bill number (BrRacuna) and the invoice number
            ' (BrojFakture).
            If Zakljuceni = True Then
                dt2 = SelectResult(" SELECT MPRGlava.Kupac, VrstePlacanja.Vrsta, MPRGlava.BrRacuna, MPRGlava.BrojFakture " & _
                   " FROM MPRGlava INNER JOIN MPRPlacanja ON MPRGlava.ID = MPRPlacanja.ID INNER JOIN " & _
                   " VrstePlacanja ON MPRPlacanja.IDPlacanja = VrstePlacanja.ID " & _
                   " WHERE VrstePlacanja.Vrsta=3 and MPRGlava.ID=" & IDRacuna, Nothing, True)
            Else
                dt2 = SelectResult(" SELECT RacuniG.Kupac, VrstePlacanja.Vrsta, RacuniG.BrRacuna, RacuniG.BrojFakture " & _
                   " FROM RacuniG INNER JOIN RacuniP ON RacuniG.ID = RacuniP.ID INNER JOIN " & _
                   " VrstePlacanja ON RacuniP.IDPlacanja = VrstePlacanja.ID " & _
                   " WHERE VrstePlacanja.Vrsta=3 and RacuniG.ID=" & IDRacuna, Nothing, True)
            End If

            ' With no qualifying payment the report is not built at all.
            If dt2.Rows.Count = 0 Then
                poruka_radim(True, "", "")
                Return False
            End If

            IspisVirmanaSBrivovik = True

            ' BrVirmana is used in both the Broj parameter and the payment reference.
            Dim BrVirmana As Long = dt2.Rows(0)("BrRacuna")
            Dim BrFakture As Long = dt2.Rows(0)("BrojFakture")
            ' A Kupac of 0 means there is no customer. The name, address and MB fields then stay
            ' empty and Odgoda stays 0, so the due date equals the bill date.
            If dt2.Rows(0)("Kupac") <> 0 Then
                Dim Kupac As Long

                Plac = True
                Kupac = dt2.Rows(0)("Kupac")

                dt2 = SelectResult("Select NazivTvrtke,Adresa,Ptt,Grad,MB,PB,Odgoda from Adresar where ID=" & Kupac, Nothing, True)
                If dt2.Rows.Count > 0 Then
                    NazivKupca = dt2.Rows(0)("NazivTvrtke")
                    adr = dt2.Rows(0)("Adresa")
                    Grad = dt2.Rows(0)("PTT") & " " & dt2.Rows(0)("Grad")
                    ' MB carries both identifiers with their localized labels, for example "MB:
                    ' 123 OIB: 456".
                    MB = MLString.ml_string(5127, "MB: ") & dt2.Rows(0)("MB") & MLString.ml_string(5142, " OIB: ") & dt2.Rows(0)("PB")
                    ' Odgoda is a number of days added to DatumRacuna for DatumValute. A bill
                    ' dated the 1st with Odgoda 30 falls due on the 31st of a 31-day month.
                    Odgoda = dt2.Rows(0)("Odgoda")
                    PB = dt2.Rows(0)("PB")
                End If
            End If

            ' Tax summary per tax kind and rate, feeding subreport 0. For example, two lines at
            ' one rate and one line at another give two rows. Its row count also decides
            ' VisiblePorezi and the vpc formula in the loop.
            If Zakljuceni = True Then
                dt = SelectResult("select VrstaPoreza, Stopa, Sum(Osnovica) as Osn,Sum(IznosPoreza) as Izn from MPRPorezi where ID=" & IDRacuna & " group by VrstaPoreza,Stopa order by Vrstaporeza,Stopa", Nothing, True)
            Else
                dt = SelectResult("select VrstaPoreza, Stopa, Sum(Osnovica) as Osn,Sum(IznosPoreza) as Izn from RacuniPorezi where ID=" & IDRacuna & " group by VrstaPoreza,Stopa order by Vrstaporeza,Stopa", Nothing, True)
            End If

            ' Each item line is left-joined to its PDV row (vrstaporeza 0) and to its PP row
            ' (vrstaporeza 1), both matched on id and brstavke. A line with no tax rows keeps NULL
            ' tax columns, and the PP row is reached only through a PDV row of the same line.
            If Zakljuceni = True Then
                Sql_Stavke = " select MPRStavke.id,MPRStavke.brstavke,MPRStavke.nazivartikla," & _
                 "MPRStavke.kolicina,  MPRStavke.MPC,MPRStavke.Iznos, porezi.pdvid as PorezID," & _
                 "porezi.pdvosn as Osnovica,porezi.pdvstopa as Stopa,  porezi.pdviznosporeza as IznosPoreza, " & _
                 "porezi.ppid,porezi.pposn,porezi.ppstopa, porezi.ppiznosporeza,MPRStavke.ambalaza,MPRStavke.popust,MPRStavke.idartikla,MPRStavke.napomena,MPRStavke.opis1,MPRStavke.opis2,MPRStavke.opis3,MPRStavke.opis4,MPRStavke.opis5 " & _
                 " from MPRStavke " & _
                 " Left Join " & _
                 " (select pdv.id,pdv.brstavke,pdv.pdvid,pdv.pdvosn,pdv.pdvstopa,pdv.pdviznosporeza, " & _
                 " pp.ppid,pp.pposn,pp.ppstopa,pp.ppiznosporeza from " & _
                 " (select MPRPorezi.id,MPRPorezi.brstavke, MPRPorezi.porezid as pdvid, " & _
                 " MPRPorezi.osnovica as pdvosn,MPRPorezi.stopa as pdvstopa, " & _
                 " MPRPorezi.iznosporeza as pdviznosporeza " & _
                 " from MPRPorezi where MPRPorezi.vrstaporeza=0)pdv " & _
                 " Left Join " & _
                 " (select MPRPorezi.id,MPRPorezi.brstavke, MPRPorezi.porezid as ppid, " & _
                 " MPRPorezi.osnovica as pposn,MPRPorezi.stopa as ppstopa, MPRPorezi.iznosporeza as ppiznosporeza " & _
                 " from MPRPorezi where MPRPorezi.vrstaporeza=1)pp " & _
                 " on pdv.id=pp.id and pdv.brstavke=pp.brstavke)porezi " & _
                 " on MPRStavke.id=porezi.id and MPRStavke.brstavke=porezi.brstavke " & _
                 " where MPRStavke.ID = " & IDRacuna & " ORDER BY MPRStavke.BrStavke "
            Else
                Sql_Stavke = " select racunis.id,racunis.brstavke,racunis.nazivartikla," & _
                   "racunis.kolicina,  racunis.MPC,racunis.Iznos, porezi.pdvid as PorezID," & _
                   "porezi.pdvosn as Osnovica,porezi.pdvstopa as Stopa,  porezi.pdviznosporeza as IznosPoreza, " & _
                   "porezi.ppid,porezi.pposn,porezi.ppstopa, porezi.ppiznosporeza,racunis.ambalaza,racunis.popust,racunis.idartikla,racunis.napomena,racunis.opis1,racunis.opis2,racunis.opis3,racunis.opis4,racunis.opis5 " & _
                   " from racunis " & _
                   " Left Join " & _
                   " (select pdv.id,pdv.brstavke,pdv.pdvid,pdv.pdvosn,pdv.pdvstopa,pdv.pdviznosporeza, " & _
                   " pp.ppid,pp.pposn,pp.ppstopa,pp.ppiznosporeza from " & _
                   " (select RacuniPorezi.id,RacuniPorezi.brstavke, RacuniPorezi.porezid as pdvid, " & _
                   " RacuniPorezi.osnovica as pdvosn,RacuniPorezi.stopa as pdvstopa, " & _
                   " RacuniPorezi.iznosporeza as pdviznosporeza " & _
                   " from RacuniPorezi where RacuniPorezi.vrstaporeza=0)pdv " & _
                   " Left Join " & _
                   " (select RacuniPorezi.id,RacuniPorezi.brstavke, RacuniPorezi.porezid as ppid, " & _
                   " RacuniPorezi.osnovica as pposn,RacuniPorezi.stopa as ppstopa, RacuniPorezi.iznosporeza as ppiznosporeza " & _
                   " from RacuniPorezi where RacuniPorezi.vrstaporeza=1)pp " & _
                   " on pdv.id=pp.id and pdv.brstavke=pp.brstavke)porezi " & _
                   " on racunis.id=porezi.id and racunis.brstavke=porezi.brstavke " & _
                   " where racunis.ID = " & IDRacuna & " ORDER BY racunis.BrStavke "
            End If

            ' With no item lines the function ends without showing anything. The result is already
            ' True at this point.
            dt3 = SelectResult(Sql_Stavke, Nothing, True)
            If dt3.Rows.Count = 0 Then
                poruka_radim(True, "", "")
                Exit Function
            End If
            Dim dr As DataRow

            ' NULL tax amounts are stored as 0. The other tax columns are copied as they come, so
            ' they can stay DBNull.
            Dim iznosporeza As Decimal = 0
            Dim ppiznosporeza As Decimal = 0

            ' Copies the query rows into dtStavke column by column. EAN, vpc and opis are derived
            ' values rather than straight copies.
            For i As Integer = 0 To dt3.Rows.Count - 1
                dr = dtStavke.NewRow
                dr("id") = dt3.Rows(i)("id")
                dr("brstavke") = dt3.Rows(i)("brstavke")
                dr("nazivartikla") = dt3.Rows(i)("nazivartikla")
                dr("kolicina") = dt3.Rows(i)("kolicina")
                dr("mpc") = dt3.Rows(i)("mpc")
                dr("iznos") = dt3.Rows(i)("iznos")
                dr("porezid") = dt3.Rows(i)("porezid")
                dr("osnovica") = dt3.Rows(i)("osnovica")
                dr("stopa") = dt3.Rows(i)("stopa")
                If IsDBNull(dt3.Rows(i)("iznosporeza")) = True Then
                    iznosporeza = 0
                Else
                    iznosporeza = dt3.Rows(i)("iznosporeza")
                End If
                dr("iznosporeza") = iznosporeza
                dr("ppid") = dt3.Rows(i)("ppid")
                dr("pposn") = dt3.Rows(i)("pposn")
                dr("ppstopa") = dt3.Rows(i)("ppstopa")
                If IsDBNull(dt3.Rows(i)("ppiznosporeza")) = True Then
                    ppiznosporeza = 0
                Else
                    ppiznosporeza = dt3.Rows(i)("ppiznosporeza")
                End If
                dr("ppiznosporeza") = ppiznosporeza
                dr("ambalaza") = dt3.Rows(i)("ambalaza")
                dr("popust") = dt3.Rows(i)("popust")
                dr("idartikla") = dt3.Rows(i)("idartikla")

                If dt.Rows.Count > 0 And (mSUSPDV = 1 Or mSUSPDV = 2) Then
                    ' The unit price before discount is worked back from the line. With taxes and
                    ' mSUSPDV 1 or 2 it is osnovica / (1 - popust/100) / kolicina, so 80 / 0.8 / 2
                    ' = 50. Otherwise it is mpc / (1 - popust/100), so 40 / 0.8 = 50. A popust of
                    ' 100, or here a kolicina of 0, leaves nothing to work back from, so vpc is 0.
                    dr("vpc") = If(dt3.Rows(i)("popust") = 100 Or dt3.Rows(i)("kolicina") = 0, 0, dt3.Rows(i)("osnovica") / (1 - (dt3.Rows(i)("popust") / 100)) / dt3.Rows(i)("kolicina"))
                Else
                    dr("vpc") = If(dt3.Rows(i)("popust") = 100, 0, dt3.Rows(i)("mpc") / (1 - (dt3.Rows(i)("popust") / 100)))
                End If

                'EAN
                Dim dt4 As DataTable = SelectResult("Select ean from ean where idartikla=" & dt3.Rows(i)("idartikla") & " and glavniean=1", Nothing, True)
                ' One query per item line, restricted to the main EAN (glavniean=1); the first row
                ' is used. EAN is declared outside the loop, so it is reset to "" here, otherwise
                ' a line without an EAN would show the previous line's code.
                If dt4.Rows.Count = 0 Then
                    EAN = ""
                Else
                    EAN = dt4.Rows(0)("ean")
                End If

                dr("ean") = EAN
                ' napomena repeats the bill note on every row, while napomenaS holds the line's
                ' own note.
                dr("napomena") = NapomenaRacuna
                dr("napomenaS") = dt3.Rows(i)("napomena")
                ' The five description parts are joined with no separator, so "Red" and "Box"
                ' become "RedBox".
                dr("opis") = dt3.Rows(i)("opis1") & dt3.Rows(i)("opis2") & dt3.Rows(i)("opis3") & dt3.Rows(i)("opis4") & dt3.Rows(i)("opis5")

                dtStavke.Rows.Add(dr)
            Next

            ' The main report takes the item rows and subreport 0 takes the tax summary. The
            ' viewer is given the report before the parameters are set, which works because the
            ' form is shown only at the end.
            Dim cs As New rptVeleRacunSBrivovik

            cs.SetDataSource(dtStavke)
            cs.Subreports(0).SetDataSource(dt)
            frmCR.CrystalReportViewer1.ReportSource = cs

            ' Label parameters use localized texts by id, with the given text as the default.
            cs.SetParameterValue("mFiskBrRN", MLString.ml_string(6642, "Fiskalni broj računa:"))
            cs.SetParameterValue("mMT", MLString.ml_string(55, "Mjesto troška:"))
            cs.SetParameterValue("mBlagajna", MLString.ml_string(2151, "Blagajna:"))
            cs.SetParameterValue("mDatum", MLString.ml_string(96, "Datum:"))
            cs.SetParameterValue("mDatumIsporuke", MLString.ml_string(1628, "Datum isporuke:"))
            cs.SetParameterValue("mDatumDospijeca", MLString.ml_string(5988, "Datum dospijeća:"))
            cs.SetParameterValue("mBrFakture", MLString.ml_string(6732, "Broj fakture:"))
            cs.SetParameterValue("mRB", MLString.ml_string(57, "RB")) 'RB
            cs.SetParameterValue("mEAN", MLString.ml_string(6455, "Ean / šifra")) 'Ean / šifra
            cs.SetParameterValue("mNazivArtikla", MLString.ml_string(120, "Naziv artikla")) 'Naziv artikla
            cs.SetParameterValue("mKolicina", MLString.ml_string(446, "Količina")) 'Količina
            cs.SetParameterValue("mPDV", MLString.ml_string(974, "PDV %")) 'PDV %
            cs.SetParameterValue("mVPC", MLString.ml_string(1036, "VPC")) 'VPC
            cs.SetParameterValue("mPopust", MLString.ml_string(193, "Popust %")) 'Popust %
            cs.SetParameterValue("mIznos", MLString.ml_string(633, "Iznos")) 'Iznos
            cs.SetParameterValue("mIznosBezPopusta", MLString.ml_string(6456, "Iznos bez popusta:")) 'Iznos bez popusta
            cs.SetParameterValue("mIznosPopusta", MLString.ml_string(1835, "Iznos popusta:")) 'Iznos popusta
            cs.SetParameterValue("mIznosRN", MLString.ml_string(1038, "Iznos računa:")) 'Iznos računa
            cs.SetParameterValue("mIznosPoreza", MLString.ml_string(2849, "Iznos poreza:")) 'Iznos poreza
            cs.SetParameterValue("mSveukupno", MLString.ml_string(6363, "SVEUKUPNO:")) 'SVEUKUPNO
            cs.SetParameterValue("mPriPlacanju", MLString.ml_string(6458, "Pri plaćanju navedite poziv na broj:")) 'Pri plaćanju navedite poziv na broj
            cs.SetParameterValue("mNacinPlacanja", MLString.ml_string(6733, "Način plaćanja:    TRANSAKCIJSKI RAČUN")) 'Način plaćanja:    Transakcijski račun
            cs.SetParameterValue("mFakturirao", MLString.ml_string(6659, "Fakturirao:")) 'Fakturirao
            cs.SetParameterValue("mPrimio", MLString.ml_string(6734, "Primio:")) 'Primio

            ' Seller data comes from shared settings. The MB parameter receives mOIB, and mMB is
            ' labelled "OIB:".
            cs.SetParameterValue("NazivKorisnika", mNazivKorisnika)
            cs.SetParameterValue("AdresaKorisnika", mAdresaKorisnika)
            cs.SetParameterValue("Tel", mTelefon)
            cs.SetParameterValue("Fax", mFax)
            cs.SetParameterValue("Ziro", mZiro)
            cs.SetParameterValue("MB", mOIB)
            cs.SetParameterValue("mTel", MLString.ml_string(89, "Telefon:"))
            cs.SetParameterValue("mFax", MLString.ml_string(23, "Fax:"))
            cs.SetParameterValue("mZiro", MLString.ml_string(1298, "Žiro račun:"))
            cs.SetParameterValue("mMB", MLString.ml_string(15, "OIB:"))
            cs.SetParameterValue("mIban", MLString.ml_string(1295, "IBAN:"))
            cs.SetParameterValue("mSwift", MLString.ml_string(4211, "SWIFT:"))

            ' Up to three IBANs and SWIFT codes are joined with commas, skipping empty ones. For
            ' example, "A", "" and "C" give "A,C".
            cs.SetParameterValue("Iban", mIban & IIf(Len(mIban2) > 0, "," & mIban2, "") & IIf(Len(mIban3) > 0, "," & mIban3, ""))
            cs.SetParameterValue("Swift", mSwift & IIf(Len(mSwift2) > 0, "," & mSwift2, "") & IIf(Len(mSwift3) > 0, "," & mSwift3, ""))

            cs.SetParameterValue("MT", MT)
            ' Footer line with the program version (major.minor.build), the computer name, the
            ' user and the print time.
            cs.SetParameterValue("rptInfo", MLString.ml_string(5135, " SmartPOS Ver:") & My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor & "." & My.Application.Info.Version.Build & ", " & My.Computer.Name & ", " & My.User.Name & ", " & Format(Now, "dd.MM.yyyy HH:mm:ss"))

            cs.SetParameterValue("Blagajna", Blagajna)
            ' Date and time are formatted from two separate fields, giving "PTT Grad,dd.MM.yyyy
            ' HH:mm:ss".
            cs.SetParameterValue("Datum", Ptt & "," & Format(DatumRacuna, "dd.MM.yyyy") & " " & Format(SatRacuna, "HH:mm:ss"))
            ' Due date is DatumRacuna plus Odgoda days, date only.
            cs.SetParameterValue("DatumValute", Format(DatumRacuna.AddDays(Odgoda), "dd.MM.yyyy"))
            cs.SetParameterValue("DatumIsporuke", Format(DatumRacuna, "dd.MM.yyyy") & " " & Format(SatRacuna, "HH:mm:ss"))
            ' The displayed number joins the bill number, cost centre and till, for example
            ' 125-2-1.
            cs.SetParameterValue("Broj", BrVirmana & "-" & MtID & "-" & BlagajnaID)

            If BezPoreza = True Then
                cs.SetParameterValue("BezPoreza", MLString.ml_string(5264, "OSLOBOĐENO PDV-a PO PRAVILNIKU O POREZU NA DODANU VRIJEDNOST"))
            Else
                cs.SetParameterValue("BezPoreza", "")
            End If

            ' When BrFakture is 0, the label and the field are collapsed to zero width so they do
            ' not appear. The parameter is still set below.
            If BrFakture = 0 Then
                cs.Section1.ReportObjects("Text6").Width = 0
                cs.Section1.ReportObjects("BrFakture1").Width = 0
            End If

            ' Formatted as number / year of the bill date, for example "57 / " followed by the
            ' four-digit year.
            cs.SetParameterValue("BrFakture", BrFakture & " / " & DateAndTime.Year(DatumRacuna))
            cs.SetParameterValue("NazivKupca", NazivKupca)
            cs.SetParameterValue("AdresaKupca", adr)
            cs.SetParameterValue("GradKupca", Grad)
            cs.SetParameterValue("MBKupca", MB)
            ' Payment reference is the customer's PB, a dash, and the bill number.
            cs.SetParameterValue("PozivNaBroj", PB & " - " & BrVirmana)
            cs.SetParameterValue("ImeOperatera", ImeOperatera)

            ' The result is kept in the form-level Prije_01072013 and read twice below, once for
            ' the title texts and once for the VAT note.
            If DatumRacuna < DateSerial(2013, 7, 1) Then
                Prije_01072013 = True
            Else
                Prije_01072013 = False
            End If

            ' For bills before the cutoff, the title goes into R1 and VrstaRacuna stays empty.
            ' Afterwards the title goes into VrstaRacuna, and R1 shows "R - 2" with its note only
            ' when mR12 is 2.
            If Prije_01072013 = True Then
                cs.SetParameterValue("R1", IIf(Kopija, MLString.ml_string(5265, "KOPIJA OTPREMNICA / RAČUN"), MLString.ml_string(5141, "OTPREMNICA / RAČUN")))
                cs.SetParameterValue("VrstaRacuna", "")
                cs.SetParameterValue("NapomenaR2", "")
            Else
                If mR12 = 2 Then 'umanjujemo obvezu PDV-a R-2
                    cs.SetParameterValue("R1", "R - 2")
                    cs.SetParameterValue("NapomenaR2", MLString.ml_string(5138, "Obračun prema naplaćenoj naknadi, po čl.197 st.4 Pravilnika o PDV-u"))
                Else
                    cs.SetParameterValue("R1", "")
                    cs.SetParameterValue("NapomenaR2", "")
                End If

                cs.SetParameterValue("VrstaRacuna", IIf(Kopija, MLString.ml_string(5265, "KOPIJA OTPREMNICA / RAČUN"), MLString.ml_string(5141, "OTPREMNICA / RAČUN")))
            End If

            ' The prefixes are added only to non-empty values, so a bill without ZKI or JIR prints
            ' nothing for it.
            cs.SetParameterValue("ZKI", IIf(Len(ZKI) > 0, "ZKI: " & ZKI, ""))
            cs.SetParameterValue("JIR", IIf(Len(JIR) > 0, "JIR: " & JIR, ""))

            ' mSUSPDV 0 prints a not-in-VAT note, whose wording depends on the cutoff, and hides
            ' Subreport2. Any other value clears the note and shows Subreport2.
            If mSUSPDV = 0 Then
                If Prije_01072013 = True Then
                    cs.SetParameterValue("NijeUSusPDV", MLString.ml_string(5136, "Obveznik nije u sustavu PDV-a sukladno članku 22.st.1. Zakona o PDV-u"))
                Else
                    cs.SetParameterValue("NijeUSusPDV", MLString.ml_string(5137, "Poduzetnik nije u sustavu PDV-a prema čl. 90. Zakona o PDV-u, PDV nije obračunat"))
                End If
                cs.ReportDefinition.ReportObjects("Subreport2").ObjectFormat.EnableSuppress = True
            Else
                cs.SetParameterValue("NijeUSusPDV", "")
                cs.ReportDefinition.ReportObjects("Subreport2").ObjectFormat.EnableSuppress = False
            End If

            cs.SetParameterValue("Footer1", PodaciZaFooter1)
            cs.SetParameterValue("Footer2", PodaciZaFooter2)
            cs.SetParameterValue("Footer3", PodaciZaFooter3)
            cs.SetParameterValue("PodaciORegi", PodaciORegi)

            ' Tells the report whether the tax summary has rows to show.
            If dt.Rows.Count > 0 Then
                cs.SetParameterValue("VisiblePorezi", 1)
            Else
                cs.SetParameterValue("VisiblePorezi", 0)
            End If

            ' Fixed layout in Crystal units (twips). The EAN column is 1730 wide and the name
            ' column starts at 2595 with width 2785, ending at 5380. Headings in Section2 and
            ' fields in Section3 get the same values so they stay aligned.
            cs.Section2.ReportObjects("txtEan").Width = 1730
            cs.Section3.ReportObjects("Ean1").Width = 1730
            cs.Section2.ReportObjects("txtNazivArtikla").Left = 2595
            cs.Section2.ReportObjects("txtNazivArtikla").Width = 2785
            cs.Section3.ReportObjects("NazivArtikla1").Left = 2595
            cs.Section3.ReportObjects("NazivArtikla1").Width = 2785

            poruka_radim(True, "", "")
            ' Shown modally and maximized. The function returns only after the viewer is closed.
            frmCR.WindowState = FormWindowState.Maximized
            frmCR.ShowDialog()

        Catch ex As Exception
            ' The exception is not passed on. The result stays as last assigned: False before the
            ' payment check and True after it.
            poruka_radim(True, "", "")
        End Try

    End Function

End Class
