' Builds and shows a printed invoice for the receipts ticked in the dgGlava grid. Ispis2 first
' walks the ticked rows. For each one it reads the receipt header and lines from the database,
' passes every line through mIzracunajFinParametre, adds the results to an in-memory table and
' builds the running total. It then reads the customer and the invoice number from the grid's
' highlighted row and totals taxes by type and rate across all ticked receipts. If the user
' chooses, it swaps the lines for one free-text line. Finally it picks a Crystal Reports layout,
' binds the data, sets parameters and section visibility from saved settings, and opens the report
' in frmCR.
Imports CrystalDecisions.CrystalReports.Engine
Imports System.Data.SqlClient
Imports DevExpress.XtraEditors
Partial Public Class frmPregledVirmanskihRacuna
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Takes no arguments. It reads the grid's Odabir check column and its highlighted row, the
    ''' form controls cboMT, dtpDatumFakture and chkIspisDatuma, and shared values such as mDrzava,
    ''' mSUSPDV and mR12. BezPoreza, Kasa, MT, NijeObveznik, PDVOSLID, Napomena and Operater are
    ''' overwritten for each ticked receipt, so after the loop they hold the last ticked receipt's
    ''' values.
    ''' </summary>
    Public Sub Ispis2()
        Dim DatumeKonzumacija As String = ""
        Dim BrojFakture As Long
        Dim DatumIzdavanjaFakture As Date
        Dim IznosPDV As Decimal
        Dim IznosPP As Decimal
        Dim BezPoreza As Boolean
        Dim PoljeZaJoin As String = ""
        Dim BrojRacuna As Long
        Dim Kasa As Integer
        Dim MT As Integer
        Dim PostojiReal As Boolean = False
        'provjereni Things
        For i As Integer = 0 To dgGlava.Rows.Count - 1
            If dgGlava.Rows(i).Cells("Odabir").Value = True Then
                PostojiReal = True
                Exit For
            End If
        Next
        If PostojiReal = False Then
            Poruka(MLString.ml_string(5248, "ODABERITE FAKTURU ZA ISPIS"))
            Exit Sub
        End If
        'provjereni Things
        Try
            ' poruka_radim is called with False before the loading and with True at every exit
            ' from it. The empty Try means a failure in this first call cannot stop the printing.
            poruka_radim(False, "", "")
        Catch ex As Exception
        End Try
        Dim dtFakturaGlava As New DataTable
        Dim dtFakturaKupacGlava As New DataTable
        Dim Query As String = ""
        Dim SqlFakturaGlava As New SqlCommand(Query, myConnection)
        Dim ZBIR As Decimal
        Dim NijeObveznik As Boolean = False
        Dim PorukaRacun As String = ""
        Dim Footer1 As String = ""
        Dim Footer2 As String = ""
        Dim Footer3 As String = ""
        Dim Operater As String = ""
        Dim Napomena As String = ""
        Dim PDVOSLID As Integer
        Dim PodaciORegi As String = ""
        Dim GradIspisa As String = ""
        Dim PTTIspisa As String = ""
        Dim GodinaFakture As Integer
        Dim PopustG As Decimal = 0
        Dim dt As DataTable
        Dim dtOperater As DataTable
        ' This table becomes the report's main data source. The single-row free-text query further
        ' down returns columns with the same names, so the report gets the same fields in either
        ' mode.
        dtFakturaKupacGlava.Columns.Add("NazivArtikla", GetType(String))
        dtFakturaKupacGlava.Columns.Add("Kolicina", GetType(Decimal))
        dtFakturaKupacGlava.Columns.Add("Ambalaza", GetType(Decimal))
        dtFakturaKupacGlava.Columns.Add("Popust", GetType(Decimal))
        dtFakturaKupacGlava.Columns.Add("VPC", GetType(Decimal))
        dtFakturaKupacGlava.Columns.Add("StopaPDV", GetType(Decimal))
        dtFakturaKupacGlava.Columns.Add("StopaPP", GetType(Decimal))
        dtFakturaKupacGlava.Columns.Add("IDMPR", GetType(Long))
        dtFakturaKupacGlava.Columns.Add("Datum", GetType(Date))
        dtFakturaKupacGlava.Columns.Add("BrStavke", GetType(Integer))
        dtFakturaKupacGlava.Columns.Add("Opis", GetType(String))
        dtFakturaKupacGlava.Columns.Add("IDArtikla", GetType(Long))
        dtFakturaKupacGlava.Columns.Add("MPC", GetType(Decimal))
        dtFakturaKupacGlava.Columns.Add("Iznos", GetType(Decimal))
        Try
            For i As Integer = 0 To dgGlava.Rows.Count - 1
                If dgGlava.Rows(i).Cells("Odabir").Value = True Then
                    ' Reads the header of each ticked receipt by its grid ID. The code reads
                    ' Rows(0) directly, so the ID must exist in Mprglava.
                    dt = SelectResult("Select BrRacuna,Kasa,BezPoreza,MT,USusPDV,OperaterFakturirao as Operater,PDVOslID,Napomena from Mprglava where ID=" & dgGlava.Rows(i).Cells("ID").Value, Nothing, True)
                    BezPoreza = dt.Rows(0)("BezPoreza")
                    BrojRacuna = dt.Rows(0)("BrRacuna")
                    Kasa = dt.Rows(0)("Kasa")
                    MT = dt.Rows(0)("MT")
                    NijeObveznik = dt.Rows(0)("USusPDV")
                    PDVOSLID = dt.Rows(0)("PDVOslID")
                    Napomena = dt.Rows(0)("Napomena")
                    ' Operator ID 99999999 is printed as "Administrator" without a lookup. For any
                    ' other ID, if no Operateri row matches, Operater keeps its earlier value:
                    ' empty, or the name from a previous receipt.
                    If dt.Rows(0)("Operater") = 99999999 Then
                        Operater = "Administrator"
                    Else
                        dtOperater = SelectResult("Select ImeOper + ' ' + PrezimeOper as ImeOperatera from Operateri where ID=" & dt.Rows(0)("Operater"), Nothing, True)
                        If dtOperater.Rows.Count > 0 Then
                            Operater = dtOperater.Rows(0)("ImeOperatera")
                        End If
                    End If
                    ' Adds ", date (BrRacuna-MT-Kasa)" for each receipt. For example, receipt 12
                    ' at MT 3 on register 1 adds " (12-3-1)" after its date. The leading comma is
                    ' removed after the loop.
                    DatumeKonzumacija = DatumeKonzumacija & ", " & Format(dgGlava.Rows(i).Cells("Datum").Value, "dd.MM.yyyy") & " (" & BrojRacuna & "-" & MT & "-" & Kasa & ")"
                    ' Picks one of two line queries. The first is used when the receipt is taxed
                    ' and its USusPDV flag is set. The second is used when the receipt is tax-free
                    ' or the flag is off.
                    If BezPoreza = False And NijeObveznik = True Then
                        ' Joins each stavka to its MprPorezi rows on ID and BrStavke. VrstaPoreza
                        ' 0 rows become the PDV columns and VrstaPoreza 1 rows the PP columns.
                        ' Lines with the same article, price, rates, packaging, discount and
                        ' description are summed. A line with no tax rows gets null rates, which
                        ' the fallbacks below handle.
                        dtFakturaGlava = SelectResult("" &
                          " select mprstavke.ID,mprstavke.idartikla,mprstavke.nazivartikla,sum(mprstavke.kolicina) as kolicina, " &
                          " mprstavke.MPC, " &
                          "sum(mprstavke.Iznos) as Iznos, " &
                          "porezi.pdvid as PorezID," &
                         "sum(porezi.pdvosn) as Osnovica, " &
                         " porezi.pdvstopa as Stopa, " &
                         "sum(porezi.pdviznosporeza) as IznosPoreza, " &
                         "porezi.ppid, " &
                         " sum(porezi.pposn) as pposn,porezi.ppstopa, sum(porezi.ppiznosporeza) as ppiznosporeza, " &
                         " mprstavke.ambalaza, mprstavke.popust as popust,mprstavke.opis1,mprstavke.opis2,mprstavke.opis3,mprstavke.opis4,mprstavke.opis5,mprstavke.ukiznos" &
                         " from mprstavke " &
                         " Left Join " &
                         " (select pdv.id,pdv.brstavke,pdv.pdvid,pdv.pdvosn,pdv.pdvstopa,pdv.pdviznosporeza, " &
                         " pp.ppid,pp.pposn,pp.ppstopa,pp.ppiznosporeza from " &
                         "(select mprporezi.id,mprporezi.brstavke,  " &
                         "mprporezi.porezid as pdvid, mprporezi.osnovica as pdvosn,mprporezi.stopa as pdvstopa, " &
                         " mprporezi.iznosporeza as pdviznosporeza from mprporezi " &
                         " where mprporezi.vrstaporeza=0)pdv " &
                         " Left Join " &
                         " (select mprporezi.id,mprporezi.brstavke,  " &
                         "mprporezi.porezid as ppid, mprporezi.osnovica as pposn,mprporezi.stopa as ppstopa, " &
                         " mprporezi.iznosporeza as ppiznosporeza " &
                         " from mprporezi " &
                         " where mprporezi.vrstaporeza=1)pp " &
                         " on pdv.id=pp.id and pdv.brstavke=pp.brstavke)porezi " &
                         " on mprstavke.id=porezi.id and mprstavke.brstavke=porezi.brstavke " &
                         " where mprstavke.ID =" & dgGlava.Rows(i).Cells("ID").Value &
                         " group by mprstavke.ID,mprstavke.idartikla,mprstavke.nazivartikla, " &
                         "mprstavke.MPC, porezi.pdvid, porezi.pdvstopa,mprstavke.Ambalaza, " &
                         " porezi.ppid, porezi.ppstopa,mprstavke.popust,mprstavke.opis1,mprstavke.opis2,mprstavke.opis3,mprstavke.opis4,mprstavke.opis5,mprstavke.ukiznos " &
                         "", Nothing, True)
                    Else
                        ' Takes the rates straight from MprStavke and computes the base in SQL as
                        ' (MPC - Ambalaza) * (1 - Popust/100). For example, MPC 12.50, Ambalaza
                        ' 0.50 and Popust 10 give 12 * 0.9 = 10.80. Column names differ in case
                        ' from the first query (Kolicina, PPStopa), but DataTable column lookup
                        ' ignores case.
                        dtFakturaGlava = SelectResult("" &
                        "" &
                         " select mprstavke.ID,mprstavke.idartikla,mprstavke.nazivartikla,sum(mprstavke.kolicina) as Kolicina, " &
                         " mprstavke.MPC, " &
                         "sum(mprstavke.Iznos) as Iznos, " &
                         "(mprstavke.MPC-mprstavke.Ambalaza) * (1 - mprstavke.Popust/100) as Osnovica, " &
                         " mprstavke.PDVStopa as Stopa, " &
                         "mprstavke.PPStopa, " &
                         " mprstavke.ambalaza, mprstavke.popust as popust,mprstavke.opis1,mprstavke.opis2,mprstavke.opis3,mprstavke.opis4,mprstavke.opis5,mprstavke.ukiznos" &
                         " from mprstavke " &
                         " where mprstavke.ID = " & dgGlava.Rows(i).Cells("ID").Value &
                         " group by mprstavke.ID,mprstavke.idartikla,mprstavke.nazivartikla,mprstavke.MPC,mprstavke.Ambalaza," &
                         " mprstavke.popust,mprstavke.opis1,mprstavke.opis2,mprstavke.opis3,mprstavke.opis4,mprstavke.opis5,mprstavke.ukiznos,mprstavke.PDVStopa,mprstavke.PPStopa", Nothing, True)
                    End If
                    PopustG = 0
                    Dim dtPop As DataTable
                    dtPop = Nothing
                    ' Reads the whole-receipt discount. It is reset for each receipt, so the
                    ' PopustG sent to the report is the last receipt's value, while the total
                    ' below applies each receipt's own value.
                    dtPop = SelectResult("Select Popust from MPRGlava where id=" & dgGlava.Rows(i).Cells("ID").Value, Nothing, True)
                    If dtPop.Rows.Count > 0 Then
                        PopustG = dtPop.Rows(0)("Popust")
                    Else
                        PopustG = 0
                    End If
                    For j As Integer = 0 To dtFakturaGlava.Rows.Count - 1
                        Dim IznosPPa As Decimal = 0
                        Dim IznosPDVa As Decimal = 0
                        Dim IznosDropaa As Decimal = 0
                        Dim dtVPCO As DataTable
                        dtVPCO = Nothing
                        ' mIzracunajFinParametre must return a table whose first row has VPC, VPV,
                        ' IznosPDV and IznosPP. A missing PDV rate on a taxed receipt is looked up
                        ' from the article through PDVID and PDVStopa, and a missing PP rate
                        ' becomes 0. IIf evaluates every argument, so that article lookup runs for
                        ' every line.
                        dtVPCO = mIzracunajFinParametre(dtFakturaGlava.Rows(j)("Kolicina"), dtFakturaGlava.Rows(j)("ukiznos"),
                                                        dtFakturaGlava.Rows(j)("Ambalaza"),
                                                        IIf(BezPoreza = False, IIf(IsDBNull(dtFakturaGlava.Rows(j)("Stopa")), PDVStopa(PDVID(dtFakturaGlava.Rows(j)("IDArtikla"), False)), dtFakturaGlava.Rows(j)("Stopa")), dtFakturaGlava.Rows(j)("Stopa")),
                                                        IIf(BezPoreza = False, IIf(IsDBNull(dtFakturaGlava.Rows(j)("ppstopa")), 0, dtFakturaGlava.Rows(j)("ppstopa")), dtFakturaGlava.Rows(j)("ppstopa")),
                                                        dtFakturaGlava.Rows(j)("Popust"), PopustG, IIf(mSUSPDV = 0, False, True), BezPoreza, False)

                        Dim DetaljniRed As DataRow
                        DetaljniRed = dtFakturaKupacGlava.NewRow
                        DetaljniRed("NazivArtikla") = dtFakturaGlava.Rows(j)("NazivArtikla")
                        DetaljniRed("Kolicina") = dtFakturaGlava.Rows(j)("Kolicina")
                        DetaljniRed("Ambalaza") = dtFakturaGlava.Rows(j)("Ambalaza")
                        DetaljniRed("Popust") = dtFakturaGlava.Rows(j)("Popust")
                        DetaljniRed("VPC") = dtVPCO.Rows(0)("VPC")
                        ' Null rates print as 0. The value passed to the calculation above can
                        ' differ, because it comes from the article lookup.
                        DetaljniRed("StopaPDV") = IIf(IsDBNull(dtFakturaGlava.Rows(j)("Stopa")), 0, dtFakturaGlava.Rows(j)("Stopa"))
                        DetaljniRed("StopaPP") = IIf(IsDBNull(dtFakturaGlava.Rows(j)("ppstopa")), 0, dtFakturaGlava.Rows(j)("ppstopa"))
                        DetaljniRed("IDMPR") = dgGlava.Rows(i).Cells("ID").Value
                        DetaljniRed("Datum") = dgGlava.Rows(i).Cells("Datum").Value
                        ' Every detailed row gets BrStavke 0; the free-text row uses 1.
                        DetaljniRed("BrStavke") = 0
                        DetaljniRed("Opis") = dtFakturaGlava.Rows(j)("opis1") & dtFakturaGlava.Rows(j)("opis2") & dtFakturaGlava.Rows(j)("opis3") & dtFakturaGlava.Rows(j)("opis4") & dtFakturaGlava.Rows(j)("opis5")
                        DetaljniRed("IDArtikla") = dtFakturaGlava.Rows(j)("IDArtikla")
                        DetaljniRed("MPC") = dtFakturaGlava.Rows(j)("MPC")
                        ' Lines with zero quantity print an amount of 0 instead of the computed
                        ' VPV.
                        DetaljniRed("Iznos") = IIf(dtFakturaGlava.Rows(j)("Kolicina") = 0, 0, dtVPCO.Rows(0)("VPV"))

                        dtFakturaKupacGlava.Rows.Add(DetaljniRed)

                        ' Adds to the line total: VPV less the line discount and the receipt
                        ' discount, plus packaging times quantity, plus taxes. Only PP is added
                        ' for a tax-free receipt. Example: VPV 100, Popust 10, PopustG 5, Ambalaza
                        ' 0.50, Kolicina 4, IznosPDV 21.25, IznosPP 0 gives 100 - 10 - 5 + 2 +
                        ' 21.25 = 108.25.
                        ZBIR = ZBIR + (dtVPCO.Rows(0)("VPV") - dtVPCO.Rows(0)("VPV") * dtFakturaGlava.Rows(j)("Popust") / 100 - dtVPCO.Rows(0)("VPV") * PopustG / 100) + dtFakturaGlava.Rows(j)("Ambalaza") * dtFakturaGlava.Rows(j)("Kolicina") + IIf(BezPoreza = True, dtVPCO.Rows(0)("IznosPP"), dtVPCO.Rows(0)("IznosPDV") + dtVPCO.Rows(0)("IznosPP"))
                    Next
                    ' Builds the tail of a WHERE clause from the ticked IDs. IDs 15 then 22 give
                    ' "15 or ID=22", which the later queries append to "ID=" to cover both
                    ' receipts.
                    If PoljeZaJoin = "" Then
                        PoljeZaJoin = dgGlava.Rows(i).Cells("ID").Value.ToString
                    Else
                        PoljeZaJoin = PoljeZaJoin & " or ID=" & dgGlava.Rows(i).Cells("ID").Value.ToString
                    End If

                End If
            Next
            ' Removes only the leading comma, so the text still starts with a space.
            If Mid(DatumeKonzumacija, 1, 1) = "," Then
                DatumeKonzumacija = Mid(DatumeKonzumacija, 2)
            End If
            ' If no stavke were found, the method closes the busy call and returns without a
            ' report or a message.
            If dtFakturaKupacGlava.Rows.Count = 0 Then
                poruka_radim(True, "", "")
                Exit Sub
            End If
            Dim SelectMT As DataTable
            ' The invoice year and the MT used for the header texts come from the receipt of the
            ' first collected line. The MT variable itself still holds the last ticked receipt's
            ' MT.
            SelectMT = SelectResult("Select * from MPRGlava where ID=" & dtFakturaKupacGlava.Rows(0)("IDMPR"), Nothing, True)
            GodinaFakture = SelectMT.Rows(0)("GodinaFakture")
            Dim dtMT As DataTable
            ' City, postcode, receipt message, footers and registration text are read directly
            ' from the MT row, so that row must exist.
            dtMT = SelectResult("Select * from MT where MT=" & SelectMT.Rows(0)("MT"), Nothing, True)
            GradIspisa = dtMT.Rows(0)("Grad")
            PTTIspisa = dtMT.Rows(0)("PTT")
            PorukaRacun = dtMT.Rows(0)("PorukaRacun")
            Footer1 = dtMT.Rows(0)("Footer1")
            Footer2 = dtMT.Rows(0)("Footer2")
            Footer3 = dtMT.Rows(0)("Footer3")
            PodaciORegi = dtMT.Rows(0)("PodaciORegi")

            poruka_radim(True, "", "")
        Catch ex As Exception
            poruka_radim(True, "", "")
            ' Any failure while loading ends the method with an error box and no report is shown.
            DevExpress.XtraEditors.XtraMessageBox.Show(MLString.ml_string(5249, "GREŠKA ") & vbNewLine & ex.Message, MLString.ml_string(5250, "ISPIS FAKTURE"), MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End Try
        Try
            poruka_radim(False, "", "")
        Catch ex As Exception
        End Try
        Dim NazivKupca As String = ""
        Dim AdresaKupca As String = ""
        Dim MBKupca As String = ""
        Dim Pptt As String = ""
        Dim OIBKupca As String = ""
        Dim TipOdgode As Integer = 0
        Dim DrzavaKupcaID As String = ""
        Dim mBP As String = ""
        Dim SelectKupac As DataTable
        ' The customer is taken from the highlighted grid row, not from the ticked ones, so at
        ' least one row must be selected. If no customer is found, every customer field stays
        ' empty.
        SelectKupac = SelectResult("Select * from adresar where ID=" & dgGlava.SelectedRows(0).Cells("IDKupca").Value, Nothing, True)
        If SelectKupac.Rows.Count > 0 Then
            NazivKupca = SelectKupac.Rows(0)("NazivTvrtke")
            AdresaKupca = SelectKupac.Rows(0)("Adresa")
            MBKupca = SelectKupac.Rows(0)("MB")
            Pptt = SelectKupac.Rows(0)("PTT") & " " & SelectKupac.Rows(0)("Grad")
            ' Odgoda is a number of days added to the invoice date to get the due date.
            TipOdgode = SelectKupac.Rows(0)("Odgoda")
            OIBKupca = SelectKupac.Rows(0)("PB")
            mBP = MLString.ml_string(5134, "BROJ UGOVORA: ") & SelectKupac.Rows(0)("BrojUgovora")
            DrzavaKupcaID = SelectKupac.Rows(0)("Drzava")
        End If
        Dim oturi As DataTable
        ' Invoice number, invoice date and BezPoreza now come from the highlighted receipt. This
        ' replaces the BezPoreza left by the loop, and that new value drives the net amount and
        ' the exemption text.
        oturi = SelectResult("Select BrojFakture, DatumFakture, BezPoreza from MprGlava where id=" & dgGlava.SelectedRows(0).Cells("ID").Value, Nothing, True)
        If oturi.Rows.Count > 0 Then
            BrojFakture = oturi.Rows(0)("BrojFakture")
            DatumIzdavanjaFakture = oturi.Rows(0)("DatumFakture")
            BezPoreza = oturi.Rows(0)("BezPoreza")
        End If

        Dim StopePDV As DataTable
        'Izracun po stopama
        StopePDV = SelectResult("select VrstaPoreza, Stopa, Sum(Osnovica) as Osn,Sum(IznosPoreza) as Izn from MprPorezi where ID=" & PoljeZaJoin & " group by VrstaPoreza,Stopa order by Vrstaporeza,Stopa", Nothing, True)
        For i As Integer = 0 To StopePDV.Rows.Count - 1
            If StopePDV.Rows(i)("VrstaPoreza") = 0 Then
                IznosPDV = IznosPDV + StopePDV.Rows(i)("Izn")
            ElseIf StopePDV.Rows(i)("VrstaPoreza") = 1 Then
                IznosPP = IznosPP + StopePDV.Rows(i)("Izn")
            End If
        Next

        Dim Osnovica As Decimal = 0
        Dim dtOsn As DataTable
        dtOsn = Nothing
        ' Sums the PDV bases over the ticked receipts.
        dtOsn = SelectResult("select Sum(Osnovica) as Osn from MprPorezi where VrstaPoreza=0 and mprporezi.id in ( Select ID from mprporezi where ID=" & PoljeZaJoin & ")", Nothing, True)
        ' Uses NijeObveznik from the last ticked receipt and BezPoreza from the highlighted one. A
        ' null sum becomes 0, and an empty result leaves the net at 0.
        If NijeObveznik = True And BezPoreza = False Then
            If dtOsn.Rows.Count > 0 Then
                If IsDBNull(dtOsn.Rows(0)("Osn")) Then
                    Osnovica = 0
                Else
                    Osnovica = dtOsn.Rows(0)("Osn")
                End If
            End If
        Else
            ' Otherwise the net is the running total minus PP. For example, ZBIR 150 and IznosPP 5
            ' give 145.
            Osnovica = ZBIR - IznosPP
        End If

        Dim TekstFakture As String = ""
        Dim Text As Boolean = False
        Dim dtText As DataTable
        ' The free text is keyed by the year of the first line's receipt, the receipts' MT and
        ' the invoice number.
        dtText = SelectResult("Select * from MPRFaktura_Tekst where Godina=" & GodinaFakture & " and MT=" & MT & " and BrojFakture=" & BrojFakture, Nothing, True)
        If dtText.Rows.Count > 0 Then
            ' The default button is No. Answering No switches to text mode, so the saved text
            ' replaces the item lines; Yes keeps the detailed lines.
            If XtraMessageBox.Show(MLString.ml_string(5251, "Detaljan ispis po stavkama ?"), MLString.ml_string(5252, "Na računu postoji tekst umjesto stavaka !"), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
                Text = True
                TekstFakture = dtText.Rows(0)("Tekst")
                ' The stored quantity divides the amount below, so it must not be zero.
                Dim Kolicina As Integer = dtText.Rows(0)("Kolicina")
                Dim AmbalazeZaFiskal As Decimal = 0
                Dim ZaIznos As Decimal = 0
                Dim ZaIznosBezPDV As Decimal = 0
                Dim ZaIznosStvarniBezPDVa As Decimal = 0
                Dim Ukupnopopust As Decimal = 0
                For i As Integer = 0 To dtFakturaKupacGlava.Rows.Count - 1
                    ' Sums packaging (quantity × Ambalaza) and line discounts (Iznos × Popust /
                    ' 100) over the detailed rows, so the single text line can carry them.
                    ZaIznosStvarniBezPDVa = dtFakturaKupacGlava.Rows(i)("VPC") * dtFakturaKupacGlava.Rows(i)("Kolicina")
                    ZaIznos = ZaIznos + ZaIznosStvarniBezPDVa
                    AmbalazeZaFiskal = AmbalazeZaFiskal + dtFakturaKupacGlava.Rows(i)("Kolicina") * dtFakturaKupacGlava.Rows(i)("Ambalaza")
                    Ukupnopopust = Ukupnopopust + dtFakturaKupacGlava.Rows(i)("Iznos") * dtFakturaKupacGlava.Rows(i)("Popust") / 100
                Next
                ' Builds one row from literals; TOP 1 keeps it to one row even when several IDs
                ' match. Decimals go through Replace so that a comma decimal separator becomes a
                ' SQL dot. Example: Osnovica 200, Ukupnopopust 20, Kolicina 2 give Iznos 220 and
                ' VPC 110. Quotes in the text are doubled to keep the literal intact.
                Dim fstupetka As String = "Select TOP 1 '" & Replace(TekstFakture, "'", "''") & "' as NazivArtikla, " & Kolicina & " as Kolicina, " & Replace(AmbalazeZaFiskal, ",", ".") & " as Ambalaza," & Replace(Ukupnopopust, ",", ".") & " as Popust, " & Replace(((Osnovica + Ukupnopopust) / Kolicina), ",", ".") & " as VPC, '-' as StopaPDV, '-' as StopaPP, 0 as IDMPR, '" & ZBO_Datum(CInt(cboMT.SelectedValue)) & "' as Datum, " & " 1 as BrStavke, '' as Opis, 0 as MPC, " & Replace(Osnovica + Ukupnopopust, ",", ".") & " as Iznos from MprGlava where id=" & PoljeZaJoin
                ' From here the report's main data is this single row instead of the detailed
                ' lines.
                dtFakturaKupacGlava = SelectResult(fstupetka, Nothing, True)
            End If
        End If

        Dim LogoNaDok As DataTable = Nothing
        ' The LogoNaDok setting is checked first, LogoDokPlusTekst only if it is off. Either way,
        ' the Config logo bytes are read as ASCII text.
        If GetSetting("Bratenex", "OM", "LogoNaDok", "0") = "1" Then
            LogoNaDok = SelectResult("Select Logo from Config", Nothing, True)
            Dim str As String = (New System.Text.ASCIIEncoding).GetString(CType(LogoNaDok.Rows(0)("Logo"), Byte()))
            ' A logo whose bytes decode to exactly four characters is treated as absent. Setting
            ' it to Nothing also drives the header suppression further down.
            If Len(str) = 4 Then
                LogoNaDok = Nothing
            End If
        ElseIf GetSetting("Bratenex", "OM", "LogoDokPlusTekst", "0") = "1" Then
            LogoNaDok = SelectResult("Select Logo from Config", Nothing, True)
            Dim str As String = (New System.Text.ASCIIEncoding).GetString(CType(LogoNaDok.Rows(0)("Logo"), Byte()))
            If Len(str) = 4 Then
                LogoNaDok = Nothing
            End If
        End If
        Dim rpt As ReportClass
        ' mDrzava 2 selects rptFaktura_SLO; any other value selects rptFaktura2.
        If mDrzava = 2 Then
            rpt = New rptFaktura_SLO
        Else
            rpt = New rptFaktura2
        End If

        Dim req As ReportDefinition
        req = rpt.ReportDefinition
        ' The same logo table feeds both logo subreports. It may be Nothing when the logo settings
        ' are off or the logo is treated as absent.
        rpt.Subreports("subFaktura_Porezi").SetDataSource(StopePDV)
        rpt.Subreports("subrptFakturaLogoDok").SetDataSource(LogoNaDok)
        rpt.Subreports("subrptMaliLogo").SetDataSource(LogoNaDok)
        ' The main data is either the detailed lines or the single text row, whichever was left by
        ' the steps above.
        rpt.SetDataSource(dtFakturaKupacGlava)

        frmCR.CrystalReportViewer1.ReportSource = rpt
        '####################################################################################
        'Standardno prosljeđivanje Labela
        '####################################################################################
        If mDrzava <> 2 Then
            rpt.SetParameterValue("mInterniBroj", MLString.ml_string(6718, "Interni broj:"))
            rpt.SetParameterValue("mBrojRacuna", MLString.ml_string(2167, "Broj računa:"))
            rpt.SetParameterValue("mMjestoiDatumRacuna", MLString.ml_string(6719, "Mjesto i datum računa:"))
            rpt.SetParameterValue("mDatumDospijeca", MLString.ml_string(5988, "Datum dospijeća:"))
            rpt.SetParameterValue("mFakturirao", MLString.ml_string(6659, "Fakturirao:"))
            rpt.SetParameterValue("mFakturiraniDatumi", MLString.ml_string(6720, "Fakturirani datumi (brojevi) konzumacija:"))
            rpt.SetParameterValue("mRB", MLString.ml_string(57, "RB"))
            rpt.SetParameterValue("mNazivArtikla", MLString.ml_string(120, "Naziv artikla"))
            rpt.SetParameterValue("mKolicina", MLString.ml_string(446, "Količina"))
            rpt.SetParameterValue("mVPC", MLString.ml_string(1036, "VPC"))
            rpt.SetParameterValue("mPopust", MLString.ml_string(1406, "Popust"))
            rpt.SetParameterValue("mStopaPDV", MLString.ml_string(2517, "StopaPDV"))
            rpt.SetParameterValue("mStopaPP", MLString.ml_string(6721, "StopaPP"))
            rpt.SetParameterValue("mAmbalaza", MLString.ml_string(90, "Ambalaža"))
            rpt.SetParameterValue("mIznos", MLString.ml_string(633, "Iznos"))
            rpt.SetParameterValue("mUkupanIznos", MLString.ml_string(6396, "UKUPAN IZNOS:"))
            rpt.SetParameterValue("mIznosPopustaStavke", MLString.ml_string(6722, "IZNOS POPUSTA STAVKE:"))
            rpt.SetParameterValue("mIznosPopNaCijeliRN", MLString.ml_string(6723, "IZNOS POPUSTA NA CJELI RAČUN:"))
            rpt.SetParameterValue("mNetoIznos", MLString.ml_string(6724, "NETO IZNOS:"))
            rpt.SetParameterValue("mIznosPDVa", MLString.ml_string(6725, "IZNOS PDV-a:"))
            rpt.SetParameterValue("mIznosPPa", MLString.ml_string(6726, "IZNOS PP-a:"))
            rpt.SetParameterValue("mPovratnaNaknada", MLString.ml_string(6727, "POVRATNA NAKNADA:"))
            rpt.SetParameterValue("mSveukupno", MLString.ml_string(6363, "SVEUKUPNO:"))
            rpt.SetParameterValue("mPovratnaNaknadaJe", MLString.ml_string(6728, "Povratna naknada je prolazna stavka prema čl.8. st.1 Zakona o PDV-u i čl.54.st.9. pravilnika o PDV-u"))
            rpt.SetParameterValue("mPriPlacanjuNavedite", MLString.ml_string(6458, "Pri plaćanju navedite poziv na broj:"))
            rpt.SetParameterValue("mNacinPlacanja", MLString.ml_string(6729, "NAČIN PLAĆANJA:     TRANSAKCIJSKI RAČUN"))
            rpt.SetParameterValue("mOdgovornaOsoba", MLString.ml_string(6730, "Odgovorna osoba"))
            rpt.SetParameterValue("mMP", MLString.ml_string(6413, "M.P"))

        End If
        '####################################################################################


        'Prikaz firme gore lijevo na računu
        If GetSetting("Bratenex", "OM", "IspisiNazivFirmeNaA4", "1") = "1" And GetSetting("Bratenex", "OM", "LogoDokPlusTekst", "0") = "0" Then
            req.Sections("PageHeaderSection5").SectionFormat.EnableSuppress = True
            req.Sections("Section2").SectionFormat.EnableSuppress = True
            req.Sections("PageHeaderSection4").SectionFormat.EnableSuppress = True
            rpt.SetParameterValue("NazivKorisnika", mNazivKorisnika)
            rpt.SetParameterValue("AdresaKorisnika", mAdresaKorisnika)
            rpt.SetParameterValue("Tel", mTelefon)
            rpt.SetParameterValue("Fax", mFax)
            If mZiro = "" Then
                rpt.SetParameterValue("Ziro", "")
                rpt.SetParameterValue("mZiro", "")
            Else
                rpt.SetParameterValue("Ziro", mZiro)
                If mDrzava = 2 Then
                    rpt.SetParameterValue("mZiro", "TRR:")
                Else
                    rpt.SetParameterValue("mZiro", MLString.ml_string(1298, "Žiro račun:"))

                End If
            End If
            If mMB = "" Then
                rpt.SetParameterValue("MB", "")
                rpt.SetParameterValue("mMB", "")
            Else
                rpt.SetParameterValue("MB", mMB)
                If mDrzava = 2 Then
                    rpt.SetParameterValue("mMB", MLString.ml_string(4853, "MŠ:"))
                Else
                    rpt.SetParameterValue("mMB", MLString.ml_string(3393, "MB:"))
                End If
            End If
            rpt.SetParameterValue("OIB", mOIB)
            rpt.SetParameterValue("mTel", MLString.ml_string(89, "Telefon:"))
            rpt.SetParameterValue("mFax", MLString.ml_string(23, "Fax:"))
            rpt.SetParameterValue("mOIB", MLString.ml_string(15, "OIB:"))

            rpt.SetParameterValue("mIban", MLString.ml_string(1295, "IBAN:"))
            rpt.SetParameterValue("mSwift", MLString.ml_string(4211, "SWIFT:"))
            rpt.SetParameterValue("Iban", mIban & IIf(Len(mIban2) > 0, "," & mIban2, "") & IIf(Len(mIban3) > 0, "," & mIban3, ""))
            rpt.SetParameterValue("Swift", mSwift & IIf(Len(mSwift2) > 0, "," & mSwift2, "") & IIf(Len(mSwift3) > 0, "," & mSwift3, ""))
            rpt.SetParameterValue("mOIB", MLString.ml_string(15, "OIB:"))
            rpt.SetParameterValue("txtOIBKupca", MLString.ml_string(15, "OIB:"))
            rpt.SetParameterValue("txtMBKupca", MLString.ml_string(3393, "MB:"))
            rpt.SetParameterValue("MBKupca", MBKupca)
            rpt.SetParameterValue("DrzavaKupca", DrzavaKupcaID)


        ElseIf GetSetting("Bratenex", "OM", "IspisiNazivFirmeNaA4", "1") = "0" And GetSetting("Bratenex", "OM", "LogoDokPlusTekst", "0") = "1" Then
            req.Sections("PageHeaderSection5").SectionFormat.EnableSuppress = True
            req.Sections("Section2").SectionFormat.EnableSuppress = True
            req.Sections("PageHeaderSection4").SectionFormat.EnableSuppress = False
            req.Sections("PageHeaderSection1").SectionFormat.EnableSuppress = True
            rpt.SetParameterValue("NazivKorisnika", mNazivKorisnika)
            rpt.SetParameterValue("AdresaKorisnika", mAdresaKorisnika)
            rpt.SetParameterValue("Tel", mTelefon)
            rpt.SetParameterValue("Fax", mFax)
            If mZiro = "" Then
                rpt.SetParameterValue("Ziro", "")
                rpt.SetParameterValue("mZiro", "")
            Else
                rpt.SetParameterValue("Ziro", mZiro)
                If mDrzava = 2 Then
                    rpt.SetParameterValue("mZiro", MLString.ml_string(4342, "TRR:"))
                Else
                    rpt.SetParameterValue("mZiro", MLString.ml_string(1298, "Žiro račun:"))
                End If
            End If
            If mMB = "" Then
                rpt.SetParameterValue("MB", "")
                rpt.SetParameterValue("mMB", "")
            Else
                rpt.SetParameterValue("MB", mMB)
                If mDrzava = 2 Then
                    rpt.SetParameterValue("mMB", MLString.ml_string(4853, "MŠ:"))
                Else
                    rpt.SetParameterValue("mMB", MLString.ml_string(3393, "MB:"))
                End If
            End If
            rpt.SetParameterValue("OIB", mOIB)
            rpt.SetParameterValue("mTel", MLString.ml_string(89, "Telefon:"))
            rpt.SetParameterValue("mFax", MLString.ml_string(23, "Fax:"))
            rpt.SetParameterValue("mOIB", MLString.ml_string(15, "OIB:"))
            rpt.SetParameterValue("mIban", MLString.ml_string(1295, "IBAN:"))
            rpt.SetParameterValue("mSwift", MLString.ml_string(4211, "SWIFT:"))
            rpt.SetParameterValue("Iban", mIban & IIf(Len(mIban2) > 0, "," & mIban2, "") & IIf(Len(mIban3) > 0, "," & mIban3, ""))
            rpt.SetParameterValue("Swift", mSwift & IIf(Len(mSwift2) > 0, "," & mSwift2, "") & IIf(Len(mSwift3) > 0, "," & mSwift3, ""))
            rpt.SetParameterValue("mOIB", MLString.ml_string(15, "OIB:"))
            rpt.SetParameterValue("txtOIBKupca", MLString.ml_string(15, "OIB:"))
            rpt.SetParameterValue("txtMBKupca", MLString.ml_string(3393, "MB:"))
            rpt.SetParameterValue("MBKupca", MBKupca)
            rpt.SetParameterValue("DrzavaKupca", DrzavaKupcaID)

        Else
            rpt.SetParameterValue("mOIB", MLString.ml_string(15, "OIB:"))
            rpt.SetParameterValue("txtOIBKupca", MLString.ml_string(15, "OIB:"))
            rpt.SetParameterValue("txtMBKupca", MLString.ml_string(3393, "MB:"))
            rpt.SetParameterValue("MBKupca", MBKupca)
            rpt.SetParameterValue("DrzavaKupca", DrzavaKupcaID)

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
        '--------------------------------------------------------

        If GetSetting("Bratenex", "OM", "IspisNaMemorandum", "0") = "1" Then
            req.Sections("PageHeaderSection5").SectionFormat.EnableSuppress = True
            req.Sections("Section2").SectionFormat.EnableSuppress = False
            req.Sections("PageHeaderSection4").SectionFormat.EnableSuppress = True
            req.Sections("PageHeaderSection1").SectionFormat.EnableSuppress = True
            ' Section heights are the saved number times a fixed factor. The default "2" gives 2 ×
            ' 566.929… ≈ 1134 report units. When the memorandum is off, its footer gets height 0.
            req.Sections("Section2").Height = CInt(Convert.ToInt32(GetSetting("Bratenex", "OM", "VisinaMemoranduma", "2")) * 566.929133858)
            req.Sections("PageFooterSection2").Height = CInt(Convert.ToInt32(GetSetting("Bratenex", "OM", "VisinaMemorandumaFooter", "2")) * 566.929133858)
        Else
            req.Sections("Section2").SectionFormat.EnableSuppress = True
            req.Sections("PageFooterSection2").Height = 0
        End If
        ' The LogoNaDok setting wins over everything above: only PageHeaderSection5 can remain
        ' visible, and only when a logo was actually loaded.
        If GetSetting("Bratenex", "OM", "LogoNaDok", "0") = "1" Then
            req.Sections("Section2").SectionFormat.EnableSuppress = True
            req.Sections("PageHeaderSection4").SectionFormat.EnableSuppress = True
            req.Sections("PageHeaderSection1").SectionFormat.EnableSuppress = True
            If IsNothing(LogoNaDok) Then
                req.Sections("PageHeaderSection5").SectionFormat.EnableSuppress = True
            Else
                req.Sections("PageHeaderSection5").SectionFormat.EnableSuppress = False
            End If

        End If

        ' The printed total is the running sum ZBIR, which already includes the taxes, not the
        ' tax-table sums.
        rpt.SetParameterValue("IznosRacuna", ZBIR)
        rpt.SetParameterValue("IznosPDV", IznosPDV)
        rpt.SetParameterValue("NazivKupca", NazivKupca)
        rpt.SetParameterValue("DatumKonzumacije", DatumeKonzumacija)
        ' Example: an Odgoda of 15 makes the due date 15 days after the invoice date.
        rpt.SetParameterValue("DospijeceFakture", DateAdd(DateInterval.Day, TipOdgode, DatumIzdavanjaFakture))
        ' For example, invoice 123 prints as "123 / " followed by the invoice date's year.
        rpt.SetParameterValue("BrojFakture", BrojFakture.ToString & " / " & DatumIzdavanjaFakture.Year.ToString)
        rpt.SetParameterValue("BrojFiskRacuna", BrojFakture.ToString & "-" & MTFiskalOznaka(MT) & "-" & "99999")
        rpt.SetParameterValue("AdresaKupca", AdresaKupca)
        rpt.SetParameterValue("GradKupca", Pptt)
        rpt.SetParameterValue("OIBKupca", OIBKupca)
        ' The place line joins the MT city with the invoice date and time.
        rpt.SetParameterValue("MjestoIspisa", GradIspisa & ", " & Format(DatumIzdavanjaFakture, "dd.MM.yyyy HH:mm:ss"))
        rpt.SetParameterValue("PorukaRacun", PorukaRacun)
        rpt.SetParameterValue("Operater", Operater)
        rpt.SetParameterValue("Napomena", Napomena)
        '####################################################################################
        'Provjera treba li ispisivati tekst u busnom roku
        If DatumIzdavanjaFakture < DateSerial(2013, 7, 1) Then
            Prije_01072013 = True
        Else
            Prije_01072013 = False
        End If
        '####################################################################################
        If mSUSPDV = 0 Then
            If Prije_01072013 = True Then
                rpt.SetParameterValue("NijeUSusPDV", MLString.ml_string(5136, "Obveznik nije u sustavu PDV-a sukladno članku 22.st.1. Zakona o PDV-u"))
            Else
                rpt.SetParameterValue("NijeUSusPDV", MLString.ml_string(5137, "Poduzetnik nije u sustavu PDV-a prema čl. 90. Zakona o PDV-u, PDV nije obračunat"))
            End If
            rpt.ReportDefinition.ReportObjects("Subreport3").ObjectFormat.EnableSuppress = True
        Else
            rpt.SetParameterValue("NijeUSusPDV", "")
            rpt.ReportDefinition.ReportObjects("Subreport3").ObjectFormat.EnableSuppress = False
        End If
        '####################################################################################
        'Provjera za R-2
        If Prije_01072013 = True Then
            rpt.SetParameterValue("R1", MLString.ml_string(5158, "R - 1"))
            rpt.SetParameterValue("NapomenaR2", "")
        Else
            If mR12 = 2 Then
                rpt.SetParameterValue("R1", MLString.ml_string(5159, "R - 2"))
                rpt.SetParameterValue("NapomenaR2", MLString.ml_string(5138, "Obračun prema naplaćenoj naknadi, po čl.197 st.4 Pravilnika o PDV-u"))
            Else
                rpt.SetParameterValue("R1", "")
                rpt.SetParameterValue("NapomenaR2", "")
            End If
        End If
        '####################################################################################
        rpt.SetParameterValue("VrstaRacuna", MLString.ml_string(5247, "R A Č U N"))
        ' On a tax-free invoice, the exemption description comes from the PDVOSLID of the last
        ' ticked receipt. The contract text built from the customer row is printed with it.
        If BezPoreza = True Then
            Dim dtprgl As DataTable
            dtprgl = SelectResult("Select Opis from PDVOslobodjenja where ID=" & PDVOSLID, Nothing, True)
            Dim PodaciBP As String = ""
            If dtprgl.Rows.Count > 0 Then
                PodaciBP = dtprgl.Rows(0)("Opis")
            End If
            rpt.SetParameterValue("BezPoreza", PodaciBP)
            rpt.SetParameterValue("BrojUgovora", mBP)
        Else
            rpt.SetParameterValue("BezPoreza", "")
            rpt.SetParameterValue("BrojUgovora", "")
        End If
        ' When mDrzava is 1, the payment reference and the PP fields are hidden by setting their
        ' width to 0, and PP is sent as 0.
        If mDrzava = 1 Then
            req.Sections("Section4").ReportObjects("txtPozivNaBroj").Width = 0
            rpt.SetParameterValue("PozivNaBroj", "")
            req.Sections("Section4").ReportObjects("txtIznosPP").Width = 0
            req.Sections("Section4").ReportObjects("IznosPP1").Width = 0
            rpt.SetParameterValue("IznosPP", 0)

        Else
            ' The reference is the two-digit year from dtpDatumFakture, then the invoice number
            ' padded to nine digits, then RacunCheckDigit of that string. For invoice 123 the
            ' middle part is "000000123". The year comes from the form's date picker, not from the
            ' stored invoice date.
            rpt.SetParameterValue("PozivNaBroj", Format(dtpDatumFakture.Value, "yy") & Format(BrojFakture, "000000000") & RacunCheckDigit(Format(dtpDatumFakture.Value, "yy") & Format(BrojFakture, "000000000")))
            rpt.SetParameterValue("IznosPP", IznosPP)
        End If
        rpt.SetParameterValue("Footer1", Footer1)
        rpt.SetParameterValue("Footer2", Footer2)
        rpt.SetParameterValue("Footer3", Footer3)
        rpt.SetParameterValue("PodaciORegi", PodaciORegi)
        rpt.SetParameterValue("PopustG", PopustG)

        ' Neto is the net amount chosen above, the tax-table sum or ZBIR minus PP. In text mode it
        ' also fixes the single line's amount.
        rpt.SetParameterValue("Neto", Osnovica)
        rpt.SetParameterValue("BezStavaka", Text)
        ' Unticking chkIspisDatuma replaces the consumption-date text set earlier with an empty
        ' string and hides both date fields by giving them zero width.
        If chkIspisDatuma.Checked = False Then
            rpt.SetParameterValue("DatumKonzumacije", "")
            req.Sections("PageHeaderSection3").ReportObjects("txtDatumKonzumacije").Width = 0
            req.Sections("PageHeaderSection3").ReportObjects("DatumKonzumacije1").Width = 0
        End If

        ' The footer info line holds the application version, the machine name, the user name and
        ' the print time.
        rpt.SetParameterValue("rptInfo", MLString.ml_string(3339, " SmartOffice Ver:") & My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor & "." & My.Application.Info.Version.Build & ", " & My.Computer.Name & ", " & My.User.Name & ", " & Format(DateTime.Now, "dd.MM.yyyy HH:mm:ss"))

        ' The busy call opened before the customer lookup is closed only here, just before the
        ' viewer opens maximized.
        poruka_radim(True, "", "")
        frmCR.WindowState = FormWindowState.Maximized
        frmCR.Show()
    End Sub

End Class
