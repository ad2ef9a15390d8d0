' Builds and displays a report copy of one stored invoice, reading from the
' MPRGlava/MPRStavke/MPRPorezi tables or from RacuniG/RacuniS/RacuniPorezi depending on the
' mZakljuceniRac flag. Header data (MT, Brivovik name, operator, date, discount) and the customer
' from Adresar are loaded first. The item rows are then copied into a new in-memory DataTable with
' a derived vpc and the main EAN added, while tax totals grouped by type and rate feed the first
' subreport. Report parameters are filled from these locals, module-level company settings and
' localized labels, and the shared frmCR viewer is shown maximized. The result is True only once
' the viewer is shown; a missing Vrsta 3 payment, an invoice with no items, or any exception
' yields False.
Partial Public Class frmPregledRacuna
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' IDRacuna is matched against the ID column in every header, payment, tax and item query, and
    ''' mZakljuceniRac = True selects the MPR* tables while False selects the Racuni* tables; the
    ''' result is True only on the path that reaches frmCR.Show.
    ''' </summary>
    Public Function KopijaVPRacuna(ByVal IDRacuna As Long, ByVal mZakljuceniRac As Boolean) As Boolean
        Dim dtRacuni As DataTable
        ' Holds the item SQL text built in whichever branch runs, so both branches feed the same
        ' copy loop below.
        Dim semafor As String = ""
        Dim dtStavke As DataTable
        Dim stavka As DataRow
        Dim dtUplate As DataTable
        Dim NazMT As String = ""
        Dim nazivBrivovik As String = ""
        Dim Naziv As String = ""
        Dim Adresa As String = ""
        Dim OIB As String = ""
        Dim Mjesto As String = ""
        ' Receives Odgoda from Adresar and is later added as days to the invoice date for
        ' DatumValute; it stays 0 without a customer, so the due date then equals the invoice
        ' date.
        Dim mVnp As Integer = 0
        Dim mJPrac As Boolean = False
        Dim dtEAN As DataTable
        Dim EAN As String = ""
        Dim Napomena As String = ""
        Dim NazOper As String = ""
        Dim Mjesto1 As String = ""
        Dim OpMjesto As String = ""
        ' Filled only in the MPR branch, while Footer1 to Footer3 are filled only in the Racuni
        ' branch; whichever set is not read reaches the report as empty strings.
        Dim Napomena_za_placanje As String = ""
        Dim Footer1 As String = ""
        Dim Footer2 As String = ""
        Dim Footer3 As String = ""
        Dim Popust1 As Decimal = 0
        Dim MT1 As Integer = 0
        Dim MTR As Integer = 0
        ' Operator ID taken from the header row and resolved to a name through Operateri after the
        ' item loop.
        Dim vBlagajnaPotvrdio As Long
        Dim BrRac As Long
        Dim kKupac As Long
        ' Assigned from DatumRacuna and Sat joined with a space as text, relying on late-bound
        ' string-to-Date conversion; it drives the due date, the reference number year, the print
        ' place line and the R1 text.
        Dim Dat As Date
        Dim d As Integer
        Dim dtPorezi As DataTable

        Try

            Dim dtRN As DataTable
            Dim GranicniRN As Long = 0

            ' Reads the threshold invoice number for the currently selected cboMT and cboKasa and
            ' a fixed year; any failure here is swallowed so GranicniRN stays 0, and the outer Try
            ' is not interrupted.
            Try
                dtRN = SelectResult("Select BrRacuna from UpdateDB where MT=" & Me.cboMT.SelectedValue & " and Kasa=" & Me.cboKasa.SelectedValue & " and Godina=2013", Nothing, True)
                ' A DBNull BrRacuna leaves the threshold at 0, which suppresses the original-print
                ' line for any positive invoice number.
                If Not IsDBNull(dtRN.Rows(0)("BrRacuna")) Then
                    GranicniRN = dtRN.Rows(0)("BrRacuna")
                Else
                    GranicniRN = 0
                End If
            Catch ex As Exception

            End Try

            If mZakljuceniRac = True Then

                ' If no header row exists the header locals keep their defaults and processing
                ' continues; the payment query below then decides whether the copy is produced.
                dtRacuni = SelectResult("Select * from MPRGlava where ID=" & IDRacuna, Nothing, True)
                If dtRacuni.Rows.Count > 0 Then

                    ' dtUplate is reused for several unrelated lookups; Rows(0) assumes the MT and
                    ' Brivovik rows exist, and a missing row throws into the outer Catch.
                    dtUplate = SelectResult("Select * from MT where MT=" & dtRacuni.Rows(0)("MT"), Nothing, True)
                    NazMT = dtUplate.Rows(0)("NazivMT")
                    Mjesto1 = dtUplate.Rows(0)("Grad")
                    OpMjesto = dtUplate.Rows(0)("PTT")
                    Napomena_za_placanje = dtUplate.Rows(0)("PorukaRacun")

                    dtUplate = SelectResult("Select NazivBrivovik from Brivovik where MT=" & dtRacuni.Rows(0)("MT") & " and BrBrivovik=" & dtRacuni.Rows(0)("Kasa"), Nothing, True)
                    nazivBrivovik = dtUplate.Rows(0)("NazivBrivovik")
                    Napomena = dtRacuni.Rows(0)("Napomena")

                    vBlagajnaPotvrdio = dtRacuni.Rows(0)("Operater")
                    Dat = dtRacuni.Rows(0)("DatumRacuna") & " " & dtRacuni.Rows(0)("Sat")
                    Popust1 = dtRacuni.Rows(0)("Popust")
                    MT1 = dtRacuni.Rows(0)("MT")
                    MTR = dtRacuni.Rows(0)("Kasa")

                End If

                ' Only invoices having a payment whose VrstePlacanja.Vrsta equals 3 can be printed
                ' by this method; the join returns one row per such payment line.
                dtUplate = SelectResult(" SELECT MPRGlava.Kupac, VrstePlacanja.Vrsta, MPRGlava.BrRacuna, MPRGlava.BrojFakture " & _
                                        " FROM MPRGlava INNER JOIN MPRPlacanja ON MPRGlava.ID = MPRPlacanja.ID INNER JOIN " & _
                                        " VrstePlacanja ON MPRPlacanja.IDPlacanja = VrstePlacanja.ID " & _
                                        " WHERE VrstePlacanja.Vrsta=3 and MPRGlava.ID=" & IDRacuna, Nothing, True)
                If dtUplate.Rows.Count = 0 Then
                    ' poruka_radim(True, "", "") is called before each False return that follows a
                    ' started operation, both here and in the outer Catch.
                    poruka_radim(True, "", "")
                    Return False
                End If
                ' With several qualifying payment lines only the first row supplies BrRacuna and
                ' Kupac.
                BrRac = dtUplate.Rows(0)("BrRacuna")
                ' A nonzero Kupac loads the customer from Adresar; if that ID has no Adresar row
                ' the customer fields stay empty strings.
                If dtUplate.Rows(0)("Kupac") <> 0 Then
                    mJPrac = True
                    kKupac = dtUplate.Rows(0)("Kupac")
                    dtUplate = SelectResult("Select NazivTvrtke,Adresa,Ptt,Grad,MB,PB,Odgoda from Adresar where ID=" & kKupac, Nothing, True)
                    If dtUplate.Rows.Count > 0 Then
                        Naziv = dtUplate.Rows(0)("NazivTvrtke")
                        Adresa = dtUplate.Rows(0)("Adresa")
                        Mjesto = dtUplate.Rows(0)("PTT") & " " & dtUplate.Rows(0)("Grad")
                        ' Combines the localized MB label, the MB value, the localized OIB label
                        ' and the PB value into one line for MBKupca.
                        OIB = MLString.ml_string(5127, "MB: ") & dtUplate.Rows(0)("MB") & MLString.ml_string(5142, " OIB: ") & dtUplate.Rows(0)("PB")
                        mVnp = dtUplate.Rows(0)("Odgoda")
                    End If
                End If
                ' Aggregates the invoice's taxes by VrstaPoreza and Stopa for subreport 0; for
                ' example two rows of type 0 at rate 25 with Osnovica 100 and 40 become one row
                ' with Osn 140.
                dtPorezi = SelectResult("select VrstaPoreza, Stopa, Sum(Osnovica) as Osn,Sum(IznosPoreza) as Izn from MPRPorezi where ID=" & IDRacuna & " group by VrstaPoreza,Stopa order by Vrstaporeza,Stopa", Nothing, True)
                ' Splits the tax table into VrstaPoreza 0 (alias pdv) and 1 (alias pp) rows joined
                ' per id and brstavke, then left-joins that onto the items so an item with no tax
                ' row still appears with null tax columns; more than one tax row of a type per
                ' item would repeat that item.
                semafor = " select MPRStavke.id,MPRStavke.brstavke,MPRStavke.nazivartikla,MPRStavke.kolicina, " & _
                         " MPRStavke.MPC,MPRStavke.Iznos, porezi.pdvid as PorezID,porezi.pdvosn as Osnovica,porezi.pdvstopa as Stopa, " & _
                         " porezi.pdviznosporeza as IznosPoreza, porezi.ppid,porezi.pposn,porezi.ppstopa, porezi.ppiznosporeza," & _
                         "MPRStavke.ambalaza,MPRStavke.popust,MPRStavke.idartikla,MPRStavke.napomena " & _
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

                dtStavke = SelectResult(semafor, Nothing, True)
            Else

                ' Mirrors the branch above against RacuniG, but reads Footer1 to Footer3 from MT
                ' instead of Grad, PTT and PorukaRacun.
                dtRacuni = SelectResult("Select * from RacuniG where ID=" & IDRacuna, Nothing, True)
                If dtRacuni.Rows.Count > 0 Then

                    dtUplate = SelectResult("Select * from MT where MT=" & dtRacuni.Rows(0)("MT"), Nothing, True)
                    NazMT = dtUplate.Rows(0)("NazivMT")
                    Footer1 = dtUplate.Rows(0)("Footer1")
                    Footer2 = dtUplate.Rows(0)("Footer2")
                    Footer3 = dtUplate.Rows(0)("Footer3")

                    dtUplate = SelectResult("Select NazivBrivovik from Brivovik where MT=" & dtRacuni.Rows(0)("MT") & " and BrBrivovik=" & dtRacuni.Rows(0)("Kasa"), Nothing, True)
                    nazivBrivovik = dtUplate.Rows(0)("NazivBrivovik")
                    Napomena = dtRacuni.Rows(0)("Napomena")

                    vBlagajnaPotvrdio = dtRacuni.Rows(0)("Operater")
                    Dat = dtRacuni.Rows(0)("DatumRacuna") & " " & dtRacuni.Rows(0)("Sat")
                    Popust1 = dtRacuni.Rows(0)("Popust")
                    MT1 = dtRacuni.Rows(0)("MT")
                    MTR = dtRacuni.Rows(0)("Kasa")

                End If

                ' Same Vrsta 3 requirement as the other branch, applied to RacuniP payment lines.
                dtUplate = SelectResult(" SELECT RacuniG.Kupac, VrstePlacanja.Vrsta, RacuniG.BrRacuna, RacuniG.BrojFakture " & _
                                        " FROM RacuniG INNER JOIN RacuniP ON RacuniG.ID = RacuniP.ID INNER JOIN " & _
                                        " VrstePlacanja ON RacuniP.IDPlacanja = VrstePlacanja.ID " & _
                                        " WHERE VrstePlacanja.Vrsta=3 and RacuniG.ID=" & IDRacuna, Nothing, True)
                If dtUplate.Rows.Count = 0 Then
                    poruka_radim(True, "", "")
                    Return False
                End If
                BrRac = dtUplate.Rows(0)("BrRacuna")
                If dtUplate.Rows(0)("Kupac") <> 0 Then
                    mJPrac = True
                    kKupac = dtUplate.Rows(0)("Kupac")
                    dtUplate = SelectResult("Select NazivTvrtke,Adresa,Ptt,Grad,MB,PB,Odgoda from Adresar where ID=" & kKupac, Nothing, True)
                    If dtUplate.Rows.Count > 0 Then
                        Naziv = dtUplate.Rows(0)("NazivTvrtke")
                        Adresa = dtUplate.Rows(0)("Adresa")
                        Mjesto = dtUplate.Rows(0)("PTT") & " " & dtUplate.Rows(0)("Grad")
                        OIB = MLString.ml_string(5127, "MB: ") & dtUplate.Rows(0)("MB") & MLString.ml_string(5142, " OIB: ") & dtUplate.Rows(0)("PB")
                        mVnp = dtUplate.Rows(0)("Odgoda")
                    End If
                End If
                ' Grouped tax totals for subreport 0, built the same way as in the other branch
                ' but from RacuniPorezi.
                dtPorezi = SelectResult("select VrstaPoreza, Stopa, Sum(Osnovica) as Osn,Sum(IznosPoreza) as Izn from RacuniPorezi where ID=" & IDRacuna & " group by VrstaPoreza,Stopa order by Vrstaporeza,Stopa", Nothing, True)
                semafor = " select RacuniS.id,RacuniS.brstavke,RacuniS.nazivartikla,RacuniS.kolicina, " & _
                         " RacuniS.MPC,RacuniS.Iznos, porezi.pdvid as PorezID,porezi.pdvosn as Osnovica,porezi.pdvstopa as Stopa, " & _
                         " porezi.pdviznosporeza as IznosPoreza, porezi.ppid,porezi.pposn,porezi.ppstopa, porezi.ppiznosporeza," & _
                         "RacuniS.ambalaza,RacuniS.popust,RacuniS.idartikla,RacuniS.napomena " & _
                         " from RacuniS " & _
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
                            " on RacuniS.id=porezi.id and RacuniS.brstavke=porezi.brstavke " & _
                            " where RacuniS.ID = " & IDRacuna & " ORDER BY RacuniS.BrStavke "

                dtStavke = SelectResult(semafor, Nothing, True)
            End If

            ' An invoice without item rows leaves through Exit Function, which returns the Boolean
            ' default False without any message or poruka_radim call.
            If dtStavke.Rows.Count = 0 Then Exit Function

            ' Create a new table
            Dim dt As DataTable = New DataTable("dtStavke")

            ' The declared types decide how values copied from dtStavke are converted on
            ' assignment; ean, vpc, napomena and napomenaS are not query columns and are computed
            ' or filled in the loop.
            Dim dc As DataColumn = New DataColumn("id", GetType(System.Int64))
            Dim dc1 As DataColumn = New DataColumn("brstavke", GetType(System.Int32))
            Dim dc20 As DataColumn = New DataColumn("nazivartikla", GetType(System.String))
            Dim dc2 As DataColumn = New DataColumn("kolicina", GetType(System.Decimal))
            Dim dc3 As DataColumn = New DataColumn("mpc", GetType(System.Decimal))
            Dim dc4 As DataColumn = New DataColumn("iznos", GetType(System.Decimal))
            Dim dc5 As DataColumn = New DataColumn("porezid", GetType(System.Int32))
            Dim dc6 As DataColumn = New DataColumn("osnovica", GetType(System.Decimal))
            Dim dc7 As DataColumn = New DataColumn("stopa", GetType(System.Decimal))
            Dim dc8 As DataColumn = New DataColumn("iznosporeza", GetType(System.Decimal))
            Dim dc9 As DataColumn = New DataColumn("ppid", GetType(System.Int32))
            Dim dc10 As DataColumn = New DataColumn("pposn", GetType(System.Decimal))
            Dim dc11 As DataColumn = New DataColumn("ppstopa", GetType(System.Decimal))
            Dim dc12 As DataColumn = New DataColumn("ppiznosporeza", GetType(System.Decimal))
            Dim dc13 As DataColumn = New DataColumn("ambalaza", GetType(System.Decimal))
            Dim dc14 As DataColumn = New DataColumn("popust", GetType(System.Decimal))
            Dim dc15 As DataColumn = New DataColumn("idartikla", GetType(System.Int64))
            Dim dc16 As DataColumn = New DataColumn("ean", GetType(System.String))
            Dim dc17 As DataColumn = New DataColumn("vpc", GetType(System.Decimal))
            Dim dc18 As DataColumn = New DataColumn("napomena", GetType(System.String))
            Dim dc19 As DataColumn = New DataColumn("napomenaS", GetType(System.String))

            ' Add the columns to the table.
            dt.Columns.Add(dc)
            ' The order of Add calls fixes column order, with nazivartikla (dc20) placed third.
            dt.Columns.Add(dc1)
            dt.Columns.Add(dc20)
            dt.Columns.Add(dc2)
            dt.Columns.Add(dc3)
            dt.Columns.Add(dc4)
            dt.Columns.Add(dc5)
            dt.Columns.Add(dc6)
            dt.Columns.Add(dc7)
            dt.Columns.Add(dc8)
            dt.Columns.Add(dc9)
            dt.Columns.Add(dc10)
            dt.Columns.Add(dc11)
            dt.Columns.Add(dc12)
            dt.Columns.Add(dc13)
            dt.Columns.Add(dc14)
            dt.Columns.Add(dc15)
            dt.Columns.Add(dc16)
            dt.Columns.Add(dc17)
            dt.Columns.Add(dc18)
            dt.Columns.Add(dc19)

            Dim PdvStavka, PPStavka As Decimal
            PdvStavka = 0
            PPStavka = 0
            ' Copies each item row in BrStavke order, adding one output row per source row.
            For d = 0 To dtStavke.Rows.Count - 1
                stavka = dt.NewRow()

                stavka("id") = dtStavke.Rows(d)("id")
                stavka("brstavke") = dtStavke.Rows(d)("brstavke")
                stavka("nazivartikla") = dtStavke.Rows(d)("nazivartikla")
                stavka("kolicina") = dtStavke.Rows(d)("kolicina")
                stavka("mpc") = dtStavke.Rows(d)("mpc")
                stavka("iznos") = dtStavke.Rows(d)("iznos")
                stavka("porezid") = dtStavke.Rows(d)("porezid")
                stavka("osnovica") = dtStavke.Rows(d)("osnovica")
                stavka("stopa") = dtStavke.Rows(d)("stopa")

                ' A missing PDV row from the left join is stored as 0 rather than DBNull, and the
                ' pp amount below is treated the same way; the other tax columns are copied
                ' unchanged and may stay DBNull.
                If IsDBNull(dtStavke.Rows(d)("iznosporeza")) Then
                    PdvStavka = 0
                Else
                    PdvStavka = dtStavke.Rows(d)("iznosporeza")
                End If
                stavka("iznosporeza") = PdvStavka
                stavka("ppid") = dtStavke.Rows(d)("ppid")
                stavka("pposn") = dtStavke.Rows(d)("pposn")
                stavka("ppstopa") = dtStavke.Rows(d)("ppstopa")

                If IsDBNull(dtStavke.Rows(d)("ppiznosporeza")) Then
                    PPStavka = 0
                Else
                    PPStavka = dtStavke.Rows(d)("ppiznosporeza")
                End If
                stavka("ppiznosporeza") = PPStavka

                stavka("ambalaza") = dtStavke.Rows(d)("ambalaza")
                stavka("popust") = dtStavke.Rows(d)("popust")
                stavka("idartikla") = dtStavke.Rows(d)("idartikla")
                ' vpc is mpc with the PDV rate removed, e.g. mpc 125 at stopa 25 gives 125 / 1.25
                ' = 100; with no rate vpc equals mpc.
                If IsDBNull(dtStavke.Rows(d)("stopa")) Then
                    stavka("vpc") = dtStavke.Rows(d)("mpc")
                Else
                    stavka("vpc") = dtStavke.Rows(d)("mpc") / (1 + (dtStavke.Rows(d)("stopa") / 100))
                End If
                ' Runs one query per item for its EAN flagged glavniean=1, taking the first row or
                ' an empty string when none exists.
                dtEAN = SelectResult("Select ean from ean where idartikla=" & dtStavke.Rows(d)("idartikla") & " and glavniean=1", Nothing, True)
                If dtEAN.Rows.Count = 0 Then
                    EAN = ""
                Else
                    EAN = dtEAN.Rows(0)("ean")
                End If
                stavka("ean") = EAN
                ' napomena repeats the invoice header note on every row, while napomenaS carries
                ' the item's own note.
                stavka("napomena") = Napomena
                stavka("napomenaS") = dtStavke.Rows(d)("napomena")
                dt.Rows.Add(stavka)
            Next

            ' dtRacuni is reused here for the operator lookup; an unknown operator ID prints as
            ' "???".
            dtRacuni = SelectResult("Select * from Operateri where ID=" & vBlagajnaPotvrdio, Nothing, True)
            If dtRacuni.Rows.Count > 0 Then
                NazOper = dtRacuni.Rows(0)("ImeOperatera")
            Else
                NazOper = "???"
            End If

            ' dt feeds the main report and dtPorezi subreport 0; the viewer gets the report before
            ' parameters are set but is only shown at the end.
            Dim rptFR As New rptVeleRacun
            rptFR.SetDataSource(dt)
            rptFR.Subreports(0).SetDataSource(dtPorezi)

            frmCR.CrystalReportViewer1.ReportSource = rptFR

            ' GetSetting reads the LogoNaDok value with default "1"; only "0" fills company
            ' details and their labels, and any other value blanks all ten parameters.
            If GetSetting("Bratenex", "OM", "LogoNaDok", "1") = "0" Then
                rptFR.SetParameterValue("NazivKorisnika", mNazivKorisnika)
                rptFR.SetParameterValue("AdresaKorisnika", mAdresaKorisnika)
                rptFR.SetParameterValue("Tel", mTelefon)
                rptFR.SetParameterValue("Fax", mFax)
                rptFR.SetParameterValue("Ziro", mZiro)
                rptFR.SetParameterValue("MB", mOIB)

                rptFR.SetParameterValue("mTel", MLString.ml_string(89, "Telefon:"))
                rptFR.SetParameterValue("mFax", MLString.ml_string(23, "Fax:"))
                rptFR.SetParameterValue("mZiro", MLString.ml_string(1298, "Žiro račun:"))
                rptFR.SetParameterValue("mMB", MLString.ml_string(15, "OIB:"))
            Else
                rptFR.SetParameterValue("NazivKorisnika", "")
                rptFR.SetParameterValue("AdresaKorisnika", "")
                rptFR.SetParameterValue("Tel", "")
                rptFR.SetParameterValue("Fax", "")
                rptFR.SetParameterValue("Ziro", "")
                rptFR.SetParameterValue("MB", "")

                rptFR.SetParameterValue("mTel", "")
                rptFR.SetParameterValue("mFax", "")
                rptFR.SetParameterValue("mZiro", "")
                rptFR.SetParameterValue("mMB", "")
            End If

            rptFR.SetParameterValue("mIban", MLString.ml_string(1295, "IBAN:"))
            rptFR.SetParameterValue("mSwift", MLString.ml_string(4211, "SWIFT:"))
            ' Appends the second and third IBAN only when non-empty, comma separated; for example
            ' mIban "A", mIban2 "" and mIban3 "C" give "A,C", and the SWIFT line follows the same
            ' rule.
            rptFR.SetParameterValue("Iban", mIban & IIf(Len(mIban2) > 0, "," & mIban2, "") & IIf(Len(mIban3) > 0, "," & mIban3, ""))
            rptFR.SetParameterValue("Swift", mSwift & IIf(Len(mSwift2) > 0, "," & mSwift2, "") & IIf(Len(mSwift3) > 0, "," & mSwift3, ""))

            rptFR.SetParameterValue("MT", NazMT)
            ' Stamps the print with the localized prefix, application major.minor.build version,
            ' machine name, user name and current local time.
            rptFR.SetParameterValue("rptInfo", MLString.ml_string(5135, " SmartPOS Ver:") _
                & My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor _
                & "." & My.Application.Info.Version.Build _
                & ", " & My.Computer.Name & ", " & My.User.Name _
                & ", " & Format(Date.Now, "dd.MM.yyyy HH:mm:ss"))
            rptFR.SetParameterValue("Blagajna", nazivBrivovik)
            ' Number is BrRac, MTFiskalOznaka(MT1) and MTR joined by hyphens, e.g. BrRac 15 and
            ' MTR 2 give "15-<code>-2"; the original-print text adds "MT" before the code and
            ' appears only when BrRac does not exceed GranicniRN.
            rptFR.SetParameterValue("Broj", BrRac & "-" & MTFiskalOznaka(MT1) & "-" & MTR)
            If BrRac <= GranicniRN Then
                rptFR.SetParameterValue("OriginalniIspis", "(Originalni ispis: " & BrRac & "-MT" & MTFiskalOznaka(MT1) & "-" & MTR & ")")
            Else
                rptFR.SetParameterValue("OriginalniIspis", "")
            End If

            ' Due date is the invoice date plus the customer's Odgoda days, e.g. day 10 with
            ' Odgoda 15 prints day 25.
            rptFR.SetParameterValue("DatumValute", Format(Dat.AddDays(mVnp), "dd.MM.yyyy"))

            rptFR.SetParameterValue("mBrRN", MLString.ml_string(2167, "Broj računa:"))
            rptFR.SetParameterValue("mMT", MLString.ml_string(55, "Mjesto troška:"))
            rptFR.SetParameterValue("mBlagajna", MLString.ml_string(2151, "Blagajna:"))
            rptFR.SetParameterValue("mDatum", MLString.ml_string(96, "Datum:"))
            rptFR.SetParameterValue("mDatumValute", MLString.ml_string(6657, "Datum valute:"))
            rptFR.SetParameterValue("mDjelatnik", MLString.ml_string(1681, "Djelatnik:"))
            rptFR.SetParameterValue("mRB", MLString.ml_string(57, "RB"))
            rptFR.SetParameterValue("mEAN", MLString.ml_string(6455, "Ean / šifra"))
            rptFR.SetParameterValue("mNazivArtikla", MLString.ml_string(120, "Naziv artikla"))
            rptFR.SetParameterValue("mKolicina", MLString.ml_string(446, "Količina"))
            rptFR.SetParameterValue("mPDV", MLString.ml_string(974, "PDV %"))
            rptFR.SetParameterValue("mVPC", MLString.ml_string(1036, "VPC"))
            rptFR.SetParameterValue("mPopust", MLString.ml_string(193, "Popust %"))
            rptFR.SetParameterValue("mIznos", MLString.ml_string(633, "Iznos"))
            rptFR.SetParameterValue("mIznosBezPopusta", MLString.ml_string(6456, "Iznos bez popusta:"))
            rptFR.SetParameterValue("mIznosPopusta", MLString.ml_string(1835, "Iznos popusta:"))
            rptFR.SetParameterValue("mIznosRN", MLString.ml_string(1038, "Iznos računa:"))
            rptFR.SetParameterValue("mIznosPoreza", MLString.ml_string(2849, "Iznos poreza:"))
            rptFR.SetParameterValue("mSveukupno", MLString.ml_string(6363, "SVEUKUPNO:"))
            rptFR.SetParameterValue("mPriPlacanju", MLString.ml_string(6458, "Pri plaćanju navedite poziv na broj:"))
            rptFR.SetParameterValue("mNacinPlacanja", MLString.ml_string(6658, "Način plaćanja:     TRANSAKCIJSKI RAČUN"))
            rptFR.SetParameterValue("mFakturirao", MLString.ml_string(6659, "Fakturirao:"))
            rptFR.SetParameterValue("mMP", MLString.ml_string(6413, "M.P"))


            rptFR.SetParameterValue("NazivKupca", Naziv)
            rptFR.SetParameterValue("AdresaKupca", Adresa)
            rptFR.SetParameterValue("GradKupca", Mjesto)
            rptFR.SetParameterValue("MBKupca", OIB)

            rptFR.SetParameterValue("ImeOperatera", NazOper)
            ' Reference number is the two-digit year of Dat, BrRac padded to nine digits, then
            ' RacunCheckDigit of those eleven characters; e.g. BrRac 1234 gives yy000001234
            ' followed by the check digit.
            rptFR.SetParameterValue("PozivNaBroj", Format(Dat, "yy") & Format(BrRac, "000000000") & RacunCheckDigit(Format(Dat, "yy") & Format(BrRac, "000000000")))
            rptFR.SetParameterValue("MjestoIspisa", Mjesto1 & ", " & Format(Dat, "dd.MM.yyyy HH:mm:ss"))


            rptFR.SetParameterValue("PorukaRacun", Napomena_za_placanje)

            ' The R1 heading depends on mSUSPDV being 0, 1 or 2 and on whether Dat falls before a
            ' fixed cutoff; any other mSUSPDV value leaves R1 unset.
            If mSUSPDV = 0 Then
                rptFR.SetParameterValue("R1", IIf(Dat < DateSerial(2013, 7, 1), "", MLString.ml_string(5137, "Poduzetnik nije u sustavu PDV-a prema čl. 90. Zakona o PDV-u, PDV nije obračunat")))
            ElseIf mSUSPDV = 1 Then
                rptFR.SetParameterValue("R1", IIf(Dat < DateSerial(2013, 7, 1), MLString.ml_string(5143, "RAČUN R-1"), MLString.ml_string(5144, "RAČUN")))
            ElseIf mSUSPDV = 2 Then
                rptFR.SetParameterValue("R1", IIf(Dat < DateSerial(2013, 7, 1), MLString.ml_string(5145, "RAČUN R-2"), MLString.ml_string(5144, "RAČUN") & vbCrLf & MLString.ml_string(5146, "(obračun prema naplaćenoj naknadi)")))
            End If

            ' In the MPR branch these three parameters receive empty strings because the footers
            ' are read only in the Racuni branch.
            rptFR.SetParameterValue("Footer1", Footer1)
            rptFR.SetParameterValue("Footer2", Footer2)
            rptFR.SetParameterValue("Footer3", Footer3)

            ' Header-level discount from the invoice row, passed to the report as is.
            rptFR.SetParameterValue("PopustRacun", Popust1)

            frmCR.WindowState = FormWindowState.Maximized
            ' Show is non-modal, so True is returned as soon as the viewer is displayed.
            frmCR.Show()
            Return True

        Catch ex As Exception
            ' Any exception in the method, including a missing row read through Rows(0), ends here
            ' with the message shown under the localized title and a False result.
            poruka_radim(True, "", "")
            XtraMessageBox.Show(ex.Message, MLString.ml_string(5125, "PREGLED RAČUNA"), MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End Try
    End Function
End Class
