' Turns the receipts ticked in dgGlava into one invoice for the chosen cost centre and year, marks
' them inside one transaction, then prints the invoice through Crystal Reports. After the checks,
' the number is one above the highest in MPRGlava and MPRFaktura_Tekst, or a gap the user accepts.
' Each ticked receipt's lines are priced by mIzracunajFinParametre into dtIzvjestaj and the gross
' total PDV, and its header gets the number; optional free text joins the same transaction. After
' the commit the invoice is read back by number, year and cost centre for customer, tax and net
' figures, SrediUREIRE runs, and frmCR shows the report.
Imports DevExpress.XtraEditors

Partial Public Class frmPregledVirmanskihRacuna
    Inherits DevExpress.XtraEditors.XtraForm

    Private Sub btnFaktura_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnFaktura.Click

        ' The summary display lists invoices rather than receipts, so nothing here can be invoiced
        ' or printed.
        If cb_poBrFakture.Checked = True Then XtraMessageBox.Show(MLString.ml_string(5227, "ODABRAN JE ZBIRNI PRIKAZ I ISPIS NIJE MOGUĆ !"), MLString.ml_string(3330, "OPREZ"), MessageBoxButtons.OK, MessageBoxIcon.Error) : Return

        ' An empty grid ends the click silently, before any permission or confirmation step.
        If dgGlava.RowCount = 0 Then Exit Sub

        ' Already invoiced receipts are only reprinted; no new number is assigned.
        If rbFakturirano.Checked = True Then Ispis2() : Exit Sub

        ' Several of these locals carry state through the whole handler. PDV, strPDV and strPP add
        ' up over every receipt and tax row, while the per-receipt values read in the loop end up
        ' holding the last receipt's data.
        Dim BrojRacuna As Long
        Dim strPDV As Decimal
        Dim strPP As Decimal
        Dim PDV As Decimal
        Dim odabranZapis As Boolean
        Dim StavkeZbirniUnos As String
        Dim KasaX As Integer
        Dim MTX As Integer
        Dim AdresaKupca As String
        Dim MBKupca As String
        Dim GradKupca As String
        Dim OdgodaX As Integer
        Dim OIB_Kupca As String
        Dim BrojUgovoraX As String
        Dim strDrzavaKupca As String
        Dim IDMPR As Long
        Dim IDRacuna As Long
        Dim cnPDV As SqlClient.SqlConnection
        Dim cmdPDV As SqlClient.SqlCommand
        Dim strID As String
        Dim MyTransaction As SqlClient.SqlTransaction
        Dim mVPV As Decimal
        Dim KupacIme As String
        Dim PDVOslID As Integer
        Dim Napomena As String
        Dim PopustStavke As Decimal
        Dim BezPDV As Boolean
        Dim OSL_PDV As Boolean
        Dim UpravoFakturiraniDatumi As String
        Dim DatumEpohe As Long
        Dim GradMT As String
        Dim PTT As String
        Dim PorukaR As String

        Dim DatumFakture As Date


        ' When DozvolaOK refuses right 175 for gUserID, the handler stops here before any other
        ' check.
        If Not DozvolaOK(175, gUserID, True) Then Exit Sub
        ' SelectedValue 0 is not a real cost centre, and every number query and update below
        ' filters or writes by MT, so one must be chosen.
        If cboMT.SelectedValue = 0 Then XtraMessageBox.Show(MLString.ml_string(5228, "ODABERITE MJESTO TROŠKA !"), MLString.ml_string(3330, "OPREZ"), MessageBoxButtons.OK, MessageBoxIcon.Error) : Exit Sub

        If rbZbirnoDA.Checked = True Then
            ' Collective invoicing needs one customer chosen, because the customer block below
            ' prints a single address.
            If cboKupac.SelectedValue = 0 Then XtraMessageBox.Show(MLString.ml_string(5229, "ZBIRNA FAKTURA DOZVOLJENA JE SAMO ZA POJEDINAČNOG KUPCA !"), MLString.ml_string(3330, "OPREZ"), MessageBoxButtons.OK, MessageBoxIcon.Error) : Exit Sub
        End If

        ' The loop sets these flags only in collective mode, so outside it both stay False and the
        ' mixed-tax check below never stops the invoice.
        Dim SaPorezom As Boolean = False
        Dim BezOsl As Boolean = False


        Dim sindex As Integer

        ' In collective mode every ticked row is checked so a mix of tax-exempt and taxed receipts
        ' can be refused. Otherwise the first ticked row is enough.
        For sindex = 0 To dgGlava.Rows.Count - 1
            If dgGlava.Rows(sindex).Cells("Odabir").Value = True Then
                If rbZbirnoDA.Checked = True Then
                    If dgGlava.Rows(sindex).Cells("BezPoreza").Value = True Then BezOsl = True Else SaPorezom = True
                End If
                ' In non-collective mode the loop leaves at the first ticked row, so odabranZapis
                ' only says that at least one receipt is ticked.
                odabranZapis = True
                If rbZbirnoDA.Checked = False Then Exit For
            End If
        Next

        If odabranZapis = False Then Poruka(MLString.ml_string(5230, "ODABERITE RAČUN ZA FAKTURIRANJE")) : Exit Sub

        If BezOsl = True And SaPorezom = True Then
            XtraMessageBox.Show(MLString.ml_string(5231, "NE MOŽETE FAKTURIRATI DOKUMENTE OD KOJIH JE JEDAN OSLOBOĐEN POREZA A DRUGI NIJE  !"), MLString.ml_string(3330, "OPREZ"), MessageBoxButtons.OK, MessageBoxIcon.Information) : Exit Sub
        End If


        ' Answering No ends here, before the connection or transaction is opened.
        If XtraMessageBox.Show(MLString.ml_string(3310, "JESTE LI SIGURNI ?"), MLString.ml_string(5232, "FAKTURIRANJE"), MessageBoxButtons.YesNo, MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.No Then Exit Sub

        Try
            ' An error while showing the busy message is ignored so it cannot stop invoicing.
            poruka_radim(False, "", "")
        Catch ex As Exception

        End Try


        ' dtIzvjestaj is the report's main data source, and its columns are the fields the report
        ' reads. Each ticked receipt appends its lines here, unless a free-text row replaces them
        ' all after the commit.
        Dim dtIzvjestaj As New DataTable
        Dim sSQLzbrojiviPDV As String = ""

        IDMPR = 0
        BrojRacuna = 0
        IDRacuna = 0
        Dim BrojRacunaTekst As Long = 0

        ' Only statements sent through cmdPDV run in the transaction opened below: the number
        ' reads, the header updates and the text insert. SelectResult calls are not given that
        ' transaction.
        cnPDV = New SqlClient.SqlConnection(My.Settings.RenveRiaConnectionString)
        cmdPDV = New SqlClient.SqlCommand(sSQLzbrojiviPDV, cnPDV)
        strID = ""
        ' PDV here is the running gross total, not a rate; it starts at 0 and grows with every
        ' priced line.
        PDV = 0
        strPDV = 0
        strPP = 0
        StavkeZbirniUnos = ""
        UpravoFakturiraniDatumi = ""
        BezPDV = False
        OSL_PDV = False
        GradMT = ""
        PTT = ""
        PorukaR = ""
        PDVOslID = 0
        ' PDVOslID and Napomena start empty and take each ticked receipt's values in the loop.
        Napomena = ""
        PopustStavke = 0

        dtIzvjestaj.Columns.Add("NazivArtikla", GetType(System.String))
        dtIzvjestaj.Columns.Add("Kolicina", GetType(System.Decimal))
        dtIzvjestaj.Columns.Add("Ambalaza", GetType(System.Decimal))
        dtIzvjestaj.Columns.Add("Popust", GetType(System.Decimal))
        dtIzvjestaj.Columns.Add("VPC", GetType(System.Decimal))
        dtIzvjestaj.Columns.Add("StopaPDV", GetType(System.Decimal))
        dtIzvjestaj.Columns.Add("StopaPP", GetType(System.Decimal))
        dtIzvjestaj.Columns.Add("IDMPR", GetType(System.Int64))
        dtIzvjestaj.Columns.Add("Datum", GetType(System.DateTime))
        dtIzvjestaj.Columns.Add("BrStavke", GetType(System.Int32))
        dtIzvjestaj.Columns.Add("Opis", GetType(System.String))
        dtIzvjestaj.Columns.Add("IDArtikla", GetType(System.Int64))
        dtIzvjestaj.Columns.Add("MPC", GetType(System.Decimal))
        dtIzvjestaj.Columns.Add("Iznos", GetType(System.Decimal))

        ' The transaction starts before the number is read, so the reads, the header updates and
        ' the text insert commit or roll back as one unit.
        cnPDV.Open()
        MyTransaction = cnPDV.BeginTransaction
        cmdPDV.Transaction = MyTransaction
        ' A timeout of 0 lets each statement wait without limit.
        cmdPDV.CommandTimeout = 0

        Dim PrviPovratak As Integer = 0
        Dim BrojSlobodanPovratak As Integer = 0

        Dim ds As DataTable = Nothing

        Try
        ' The list is sorted ascending and holds each used number once; the gap search below
        ' relies on this when it compares row k with number k + 1.
        ds = SelectResult("select brojfakture from MPRGlava where Fakturirano=1 and MT=" & cboMT.SelectedValue & " and GodinaFakture=" & _
                 dtpDatumFakture.Value.Year & " group by BrojFakture" & " order by BrojFakture", Nothing, True)


        ' Looks for the first free invoice number for this cost centre and year among invoiced
        ' receipts. If the lowest used number is not 1, the gap is 1 (used 3,4 gives 1). Otherwise
        ' row k should hold number k+1, and the first mismatch is the gap (used 1,2,4 gives 3).
        ' With no gap, BrojSlobodanPovratak stays 0 and no choice is offered.
        If ds.Rows.Count > 0 Then
            PrviPovratak = ds.Rows(0).Item("BrojFakture")
            If PrviPovratak <> 1 Then
                BrojSlobodanPovratak = 1
            Else
                'Tazimo slobodanPovratak
                For IDBroja As Integer = PrviPovratak To ds.Rows.Count
                    If IDBroja = ds.Rows(IDBroja - PrviPovratak).Item("BrojFakture") Then
                    Else
                        BrojSlobodanPovratak = IDBroja
                        Exit For
                    End If
                Next
            End If
        End If

        ' This maximum covers every MPRGlava row of the cost centre and year, not only those with
        ' Fakturirano=1, and it is read through cmdPDV inside the transaction.
        sSQLzbrojiviPDV = "Select max(BrojFakture) as ZadnjaFaktura from mprglava where MT=" & cboMT.SelectedValue & " and GodinaFakture=" & Year(dtpDatumFakture.Value)
        cmdPDV.CommandText = sSQLzbrojiviPDV
        ' NULL means no invoice yet for this cost centre and year, so numbering starts from 1.
        If IsDBNull(cmdPDV.ExecuteScalar) Then
            IDRacuna = 0
        Else
            ' ExecuteScalar is called again to read the value, so the query runs a second time.
            IDRacuna = cmdPDV.ExecuteScalar
        End If

        sSQLzbrojiviPDV = "Select max(BrojFakture) as ZadnjaFaktura from MPRFaktura_Tekst where MT=" & cboMT.SelectedValue & " and Godina = " & Year(dtpDatumFakture.Value)
        cmdPDV.CommandText = sSQLzbrojiviPDV

        If IsDBNull(cmdPDV.ExecuteScalar) Then
            BrojRacunaTekst = 0
        Else
            ' The same two-step read for the free-text table, whose year column is Godina rather
            ' than GodinaFakture.
            BrojRacunaTekst = cmdPDV.ExecuteScalar
        End If
        Catch ex As Exception
            ' Cleans up before the rethrow: the transaction is rolled back, the connection closed
            ' and the busy message hidden. The original exception then leaves the handler.
            MyTransaction.Rollback()
            cnPDV.Close()
            poruka_radim(True, "", "")
            Throw
        End Try

        ' The next number must be above the highest one in both MPRGlava and MPRFaktura_Tekst,
        ' because free-text invoices are numbered from the same sequence. For example, max 12 in
        ' MPRGlava and 14 in the text table gives 15.
        If IDRacuna >= BrojRacunaTekst Then
            BrojRacuna = IDRacuna
        ElseIf BrojRacunaTekst >= IDRacuna Then
            BrojRacuna = BrojRacunaTekst
        End If


        ' IDMPR is still 0 here, so this branch always gives BrojRacuna + 1.
        If BrojRacuna >= IDMPR Then
            IDMPR = BrojRacuna + 1
        Else
            IDMPR = IDMPR + 1
        End If

        ' The gap search reads only MPRGlava, so a number offered here may already be used by a
        ' row in MPRFaktura_Tekst.
        If BrojSlobodanPovratak <> 0 Then
            Dim strporuka As String
            strporuka = MLString.ml_string(5233, "U NIZU BROJEVA POSTOJI PRAZNINA.") & vbNewLine & MLString.ml_string(5234, "PRVI SLOBODNI BROJ FAKTURE JE ") & _
                        BrojSlobodanPovratak & "." & vbNewLine & vbNewLine & MLString.ml_string(5235, "UKOLIKO ŽELITE PONUĐENI BROJ ") & BrojSlobodanPovratak & MLString.ml_string(5236, " ODABERITE (DA).") & vbNewLine & vbNewLine & _
                        MLString.ml_string(5237, "U PROTIVNOM ĆE BROJ FAKTURE BITI SLIJEDEĆI BROJ U NIZU ") & IDMPR & "."
            ' Yes takes the gap number. No keeps BrojRacuna + 1. Cancel or closing the dialog
            ' leaves without invoicing.
            Select Case XtraMessageBox.Show((strporuka), MLString.ml_string(5232, "FAKTURIRANJE"), MessageBoxButtons.YesNoCancel, MessageBoxIcon.Information)
                Case Windows.Forms.DialogResult.Yes
                    ' The gap replaces the next number. Every later step uses IDMPR: the header
                    ' update, the text insert, the read-back and the printout.
                    IDMPR = BrojSlobodanPovratak

                Case Windows.Forms.DialogResult.No ' ima novog dok. broja 
                Case Else
                    ' Nothing has been written yet; the rollback ends the transaction before the
                    ' connection closes.
                    MyTransaction.Rollback()
                    cnPDV.Close()
                    poruka_radim(True, "", "")
                    Exit Sub

            End Select

        End If

        DatumEpohe = 0
        KasaX = 0
        MTX = 0
        mVPV = 0
        Dim IDZbirnoFakturiranje As Long = 0

        Try

            ' This loop takes every ticked row in either mode; only the check loop above stops at
            ' the first row in non-collective mode.
            For jndex = 0 To dgGlava.Rows.Count - 1 Step 1
                If dgGlava.Rows(jndex).Cells("Odabir").Value = True Then
                    IDZbirnoFakturiranje = dgGlava.Rows(jndex).Cells("ID").Value()

                    Dim dtEpoheFakture As DataTable

                    ' The header is read by the ID from the grid, and Rows(0) assumes the receipt
                    ' still exists.
                    dtEpoheFakture = SelectResult("Select BezPoreza, BrRacuna, Kasa,MT,USusPDV,PDVOslID,Napomena from Mprglava where ID=" & dgGlava.Rows(jndex).Cells("ID").Value, Nothing, True)

                    ' These values are overwritten for every ticked receipt, so after the loop
                    ' they hold the last receipt's values. MTX, OSL_PDV, PDVOslID and Napomena are
                    ' used that way on the printout.
                    BezPDV = dtEpoheFakture.Rows(0).Item("BezPoreza")

                    ' DatumEpohe receives the receipt number BrRacuna, which appears in brackets
                    ' in the list of consumption dates.
                    DatumEpohe = dtEpoheFakture.Rows(0).Item("BrRacuna")

                    KasaX = dtEpoheFakture.Rows(0).Item("Kasa")
                    MTX = dtEpoheFakture.Rows(0).Item("MT")

                    OSL_PDV = dtEpoheFakture.Rows(0).Item("USusPDV")
                    PDVOslID = dtEpoheFakture.Rows(0).Item("PDVOslID")
                    Napomena = dtEpoheFakture.Rows(0).Item("Napomena")

                    ' Each receipt adds ", dd.MM.yyyy (BrRacuna-MT-Kasa)", for example ",
                    ' dd.MM.yyyy (17-1-2)". The leading comma of the first entry is removed after
                    ' the loop.
                    UpravoFakturiraniDatumi = UpravoFakturiraniDatumi & ", " & Format(dgGlava.Rows(jndex).Cells("Datum").Value, "dd.MM.yyyy") & " (" & DatumEpohe & "-" & MTX & "-" & KasaX & ")"

                    Dim dtTB As DataTable

                    ' Receipts with stored tax rows take bases and rates from MprPorezi, where
                    ' VrstaPoreza 0 is joined as PDV and 1 as PP. Others take the rates from the
                    ' item line itself.
                    If BezPDV = False And OSL_PDV = True Then
                        ' Grouping merges lines of one receipt that share article, price, tax ids
                        ' and rates, packaging, discount and descriptions, summing their
                        ' quantities, amounts and bases, so repeated lines of the same article
                        ' print once. The left join keeps lines without tax rows; their Stopa and
                        ' ppstopa come back NULL.
                        dtTB = SelectResult(" select mprstavke.ID,mprstavke.idartikla,mprstavke.nazivartikla,sum(mprstavke.kolicina) as kolicina, " & _
                            " mprstavke.MPC, sum(mprstavke.Iznos) as Iznos, porezi.pdvid as PorezID,sum(porezi.pdvosn) as Osnovica, " & _
                            " porezi.pdvstopa as Stopa, sum(porezi.pdviznosporeza) as IznosPoreza, porezi.ppid, " & _
                            " sum(porezi.pposn) as pposn,porezi.ppstopa, sum(porezi.ppiznosporeza) as ppiznosporeza, " & _
                            " mprstavke.ambalaza, mprstavke.popust as popust,mprstavke.opis1,mprstavke.opis2,mprstavke.opis3,mprstavke.opis4,mprstavke.opis5,mprstavke.ukiznos from mprstavke " & _
                            " Left Join " & _
                            " (select pdv.id,pdv.brstavke,pdv.pdvid,pdv.pdvosn,pdv.pdvstopa,pdv.pdviznosporeza, " & _
                            " pp.ppid,pp.pposn,pp.ppstopa,pp.ppiznosporeza from (select mprporezi.id,mprporezi.brstavke, " & _
                            " mprporezi.porezid as pdvid, mprporezi.osnovica as pdvosn,mprporezi.stopa as pdvstopa, " & _
                            " mprporezi.iznosporeza as pdviznosporeza from mprporezi " & _
                            " where mprporezi.vrstaporeza=0)pdv " & _
                            " Left Join " & _
                            " (select mprporezi.id,mprporezi.brstavke, " & _
                            " mprporezi.porezid as ppid, mprporezi.osnovica as pposn,mprporezi.stopa as ppstopa, " & _
                            " mprporezi.iznosporeza as ppiznosporeza " & _
                            " from mprporezi " & _
                            " where mprporezi.vrstaporeza=1)pp " & _
                            " on pdv.id=pp.id and pdv.brstavke=pp.brstavke)porezi " & _
                            " on mprstavke.id=porezi.id and mprstavke.brstavke=porezi.brstavke " & _
                            " where mprstavke.ID =" & dgGlava.Rows(jndex).Cells("ID").Value & _
                            " group by mprstavke.ID,mprstavke.idartikla,mprstavke.nazivartikla, mprstavke.MPC, porezi.pdvid, porezi.pdvstopa,mprstavke.Ambalaza, " & _
                            " porezi.ppid, porezi.ppstopa,mprstavke.popust,mprstavke.opis1,mprstavke.opis2,mprstavke.opis3,mprstavke.opis4,mprstavke.opis5,mprstavke.ukiznos ", Nothing, True)

                    Else
                        ' Osnovica here is (MPC - Ambalaza) × (1 - Popust/100). For example, MPC
                        ' 12, Ambalaza 2, Popust 10 gives 9.
                        dtTB = SelectResult(" select mprstavke.ID,mprstavke.idartikla,mprstavke.nazivartikla,sum(mprstavke.kolicina) as Kolicina, " & _
                          " mprstavke.MPC, sum(mprstavke.Iznos) as Iznos, (mprstavke.MPC-mprstavke.Ambalaza) * (1 - mprstavke.Popust/100) as Osnovica, " & _
                          " mprstavke.PDVStopa as Stopa, mprstavke.PPStopa, " & _
                          " mprstavke.ambalaza, mprstavke.popust as popust,mprstavke.opis1,mprstavke.opis2,mprstavke.opis3,mprstavke.opis4,mprstavke.opis5,mprstavke.ukiznos from mprstavke " & _
                          " where mprstavke.ID = " & dgGlava.Rows(jndex).Cells("ID").Value & _
                          " group by mprstavke.ID,mprstavke.idartikla,mprstavke.nazivartikla,mprstavke.MPC,mprstavke.Ambalaza," & _
                          " mprstavke.popust,mprstavke.opis1,mprstavke.opis2,mprstavke.opis3,mprstavke.opis4,mprstavke.opis5,mprstavke.ukiznos,mprstavke.PDVStopa,mprstavke.PPStopa", Nothing, True)
                    End If

                    ' Reset per receipt so one receipt's header discount never reaches the next
                    ' receipt's lines.
                    PopustStavke = 0

                    Dim dtPopustGlavni As DataTable = Nothing

                    ' The header discount is used on every line of this receipt; it is 0 when the
                    ' header row is missing.
                    dtPopustGlavni = SelectResult("Select Popust from MPRGlava where id=" & dgGlava.Rows(jndex).Cells("ID").Value, Nothing, True)

                    If dtPopustGlavni.Rows.Count > 0 Then
                        ' The header discount is passed to every line calculation of this receipt,
                        ' and it is printed as PopustG after the loop.
                        PopustStavke = dtPopustGlavni.Rows(0).Item("Popust")
                    Else
                        PopustStavke = 0
                    End If


                    ' Each grouped line of the current receipt gives one invoice line and one
                    ' addition to the totals.
                    For o = 0 To dtTB.Rows.Count - 1 Step 1


                        Dim Vrijednost As Decimal = 0
                        Dim UiznosU As Decimal = 0
                        Dim PDVStopa As Decimal = 0
                        Dim dtArray As DataTable = Nothing

                        ' IIf evaluates every argument, so PDVStopa(PDVID(...)) runs for each line
                        ' whichever branch is kept. The looked-up rate is used only when the line
                        ' has no stored rate and the receipt is not tax-exempt.
                        dtArray = mIzracunajFinParametre(dtTB.Rows(o).Item("Kolicina"), dtTB.Rows(o).Item("ukiznos"), _
                                                                 dtTB.Rows(o).Item("Ambalaza"), _
                                                                  IIf(BezPDV = False, IIf(IsDBNull(dtTB.Rows(o).Item("Stopa")) = True, modSmartOffice.PDVStopa(PDVID(dtTB.Rows(o).Item("IDArtikla"), False)), dtTB.Rows(o).Item("Stopa")), dtTB.Rows(o).Item("Stopa")), _
                                                                  (IIf(BezPDV = False, IIf(IsDBNull(dtTB.Rows(o).Item("ppstopa")), 0, dtTB.Rows(o).Item("ppstopa")), dtTB.Rows(o).Item("ppstopa"))), _
                                                                  dtTB.Rows(o).Item("Popust"), _
                                                                  PopustStavke, _
                                                                  IIf(mSUSPDV = 0, False, True), BezPDV, False)

                        Dim drk As DataRow

                        drk = dtIzvjestaj.NewRow
                        drk("NazivArtikla") = dtTB.Rows(o).Item("NazivArtikla")
                        drk("Kolicina") = dtTB.Rows(o).Item("Kolicina")
                        drk("Ambalaza") = dtTB.Rows(o).Item("Ambalaza")
                        drk("Popust") = dtTB.Rows(o).Item("Popust")
                        ' VPC and the VPV used below both come from the first row of the table
                        ' that mIzracunajFinParametre returns.
                        drk("VPC") = dtArray.Rows(0).Item("VPC")
                        ' Only the stored rate is printed; a NULL shows as 0 even when the
                        ' calculation used the article's looked-up rate.
                        drk("StopaPDV") = IIf(IsDBNull(dtTB.Rows(o).Item("Stopa")) = True, 0, dtTB.Rows(o).Item("Stopa"))
                        drk("StopaPP") = IIf(IsDBNull(dtTB.Rows(o).Item("ppstopa")) = True, 0, dtTB.Rows(o).Item("ppstopa"))
                        drk("IDMPR") = dgGlava.Rows(jndex).Cells("ID").Value
                        drk("Datum") = dgGlava.Rows(jndex).Cells("Datum").Value
                        ' Every line gets BrStavke 0, so the receipt's own line numbers are not
                        ' carried into the invoice.
                        drk("BrStavke") = 0
                        ' The five description columns are joined without separators into one Opis
                        ' text.
                        drk("Opis") = dtTB.Rows(o).Item("opis1") & dtTB.Rows(o).Item("opis2") & dtTB.Rows(o).Item("opis3") & dtTB.Rows(o).Item("opis4") & dtTB.Rows(o).Item("opis5")
                        drk("IDArtikla") = dtTB.Rows(o).Item("IDArtikla")
                        drk("MPC") = dtTB.Rows(o).Item("MPC")
                        ' Lines with zero quantity print a zero amount.
                        drk("Iznos") = IIf(dtTB.Rows(o).Item("Kolicina") = 0, 0, dtArray.Rows(0).Item("VPV"))

                        dtIzvjestaj.Rows.Add(drk)

                        mVPV = mVPV + dtArray.Rows(0).Item("VPV")

                        ' PDV collects the gross total that is printed as IznosRacuna. Both
                        ' discounts are taken from the same VPV rather than compounded; packaging
                        ' is added per unit, then tax, with only PP for tax-exempt receipts.
                        ' Example: VPV 100, line discount 10 %, header discount 5 %, Ambalaza 0.5
                        ' × 4, PDV 25, PP 0 gives 100 - 10 - 5 + 2 + 25 = 112.
                        PDV = PDV + (dtArray.Rows(0).Item("VPV") - (dtArray.Rows(0).Item("VPV") * dtTB.Rows(o).Item("Popust") / 100) _
                        - (dtArray.Rows(0).Item("VPV") * PopustStavke / 100)) + dtTB.Rows(o).Item("Ambalaza") * dtTB.Rows(o).Item("Kolicina") + _
                        IIf(BezPDV = True, dtArray.Rows(0).Item("IznosPP"), dtArray.Rows(0).Item("IznosPDV") + dtArray.Rows(0).Item("IznosPP"))

                    Next

                    ' The busy message is shown again after each receipt's lines are priced.
                    poruka_radim(False, "", "")


                    ' Every ticked receipt gets the same BrojFakture, GodinaFakture and MT. Later
                    ' queries find the invoice's receipts and customer by that triple. The date is
                    ' written as a fixed yyyy-MM-dd literal so it does not depend on the PC's
                    ' regional format.
                    cmdPDV.CommandText = "Update MprGlava set  SmartSRVStatus=0,Fakturirano=1, DatumFakture='" & Format(dtpDatumFakture.Value, "yyyy-MM-dd HH:mm:ss") & "', UserFakture=@UserFakture" & _
                                         ", BrojFakture=" & IDMPR & ", GodinaFakture=" & Year(dtpDatumFakture.Value) & _
                                         ", OperaterFakturirao=" & gUserID & " WHERE ID=" & dgGlava.Rows(jndex).Cells("ID").Value
                    ' The command is reused for every statement, so old parameters must be cleared
                    ' before each execute.
                    cmdPDV.Parameters.Clear()
                    ' gUserName & "" turns Nothing into an empty string, so the parameter always
                    ' has a string value.
                    cmdPDV.Parameters.AddWithValue("@UserFakture", gUserName & "")
                    cmdPDV.ExecuteNonQuery()


                    ' Builds "12 or ID=15 or ID=18", so later queries ending in "where ID=" &
                    ' strID match every receipt on this invoice.
                    If strID = "" Then
                        strID = dgGlava.Rows(jndex).Cells("ID").Value.ToString
                    Else
                        strID = strID & " or ID=" & dgGlava.Rows(jndex).Cells("ID").Value.ToString
                    End If

                End If

            Next

            ' Mid is 1-based and only the comma is removed, so the text keeps the space that
            ' followed it.
            If Mid(UpravoFakturiraniDatumi, 1, 1) = "," Then UpravoFakturiraniDatumi = Mid(UpravoFakturiraniDatumi, 2)

            poruka_radim(True, "", "")


            ' GetSetting reads the current Windows user's VB program settings in the registry and
            ' returns "0" when the value is absent, so the free-text offer appears only where
            ' DefApp is 1.
            If GetSetting("Bratenex", "OM", "DefApp", "0") = "1" Then

                If XtraMessageBox.Show(MLString.ml_string(5238, "Želite li unijeti tekst na fakturi umjesto ") _
                                                & vbCrLf & MLString.ml_string(5239, "detaljnog ispisa stavaka ?"), MLString.ml_string(5240, "Promjena stavaka"), MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then

                    Dim zatekst As Integer
                    Dim rtekst As String

                    Dim TekstNaFakturi As String

                    ' An empty result skips the text row, and the invoice keeps its detailed
                    ' lines.
                    TekstNaFakturi = frmTekstNaFakturi.FTekstNaFakturi(MLString.ml_string(5241, "Konzumacija jela i pića"), 1)

                    If TekstNaFakturi <> "" Then


                        Dim stavka(1)

                        rtekst = ""
                        zatekst = 1

                        ' The dialog result is "text¤quantity". A result without ¤ makes stavka(1)
                        ' throw, and the Catch then rolls back the whole invoice.
                        stavka = Split(TekstNaFakturi, "¤")

                        ' The text goes into the insert as the @Tekst parameter, so quotes in it
                        ' need no escaping there.
                        rtekst = stavka(0)
                        ' zatekst is an Integer, so the quantity text is converted on assignment:
                        ' a fraction is rounded, and text that is not a number throws into the
                        ' Catch below.
                        zatekst = stavka(1)


                        ' Inserted inside the same transaction, so the free text commits or rolls
                        ' back together with the receipts.
                        cmdPDV.CommandText = "INSERT INTO MPRFaktura_Tekst (Godina,MT,BrojFakture,Tekst,Kolicina) VALUES(" & Year(dtpDatumFakture.Value) & "," & cboMT.SelectedValue & "," & IDMPR & _
                                              ",@Tekst," & Replace(zatekst, ",", ".") & ")"
                        ' Clears the @UserFakture parameter left by the last update before @Tekst
                        ' is added.
                        cmdPDV.Parameters.Clear()
                        cmdPDV.Parameters.AddWithValue("@Tekst", rtekst)

                        cmdPDV.ExecuteNonQuery()
                    End If
                End If
            End If

            ' Commits only after every receipt is updated and the optional text is stored. Any
            ' exception before this leaves no receipt marked as invoiced.
            cmdPDV.Transaction.Commit()
            ' After the commit the connection is closed; everything below goes through
            ' SelectResult and the report.
            cnPDV.Close()

            PrikaziNew(0)

            ' Success is reported before the customer, tax and print steps, which run outside this
            ' Try.
            XtraMessageBox.Show(MLString.ml_string(5242, "Uspješno generirana faktura broj ") & IDMPR & ".", MLString.ml_string(623, "Fakturiranje"), MessageBoxButtons.OK, MessageBoxIcon.Information)

        Catch ex As Exception
            ' IDZbirnoFakturiranje is set at the start of each iteration, so the message names the
            ' receipt that was being processed when the error happened.
            ' After the commit the transaction no longer has a connection; the invoice is stored
            ' and processing continues.
            If MyTransaction.Connection Is Nothing Then
                poruka_radim(True, "", "")
                XtraMessageBox.Show(MLString.ml_string(5242, "Uspješno generirana faktura broj ") & IDMPR & "." & vbNewLine & ex.Message, MLString.ml_string(5244, "ZAKLJUČENJE FAKTURE"), MessageBoxButtons.OK, MessageBoxIcon.Error)
            Else
            cmdPDV.Transaction.Rollback()
            cnPDV.Close()
            poruka_radim(True, "", "")
            XtraMessageBox.Show(MLString.ml_string(4081, "GREŠKA PRI SNIMANJU !") & vbNewLine & MLString.ml_string(5243, "IDRacuna: ") & IDZbirnoFakturiranje & vbNewLine & ex.Message, MLString.ml_string(5244, "ZAKLJUČENJE FAKTURE"), MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
            End If
        End Try

        ' The customer fields are reset so they print empty when no address row is found.
        KupacIme = ""
        AdresaKupca = ""
        MBKupca = ""
        GradKupca = ""
        OdgodaX = 0
        OIB_Kupca = ""
        BrojUgovoraX = ""
        strDrzavaKupca = ""

        Dim dt As DataTable

        ' Read back after the commit. If no row matches, DatumFakture keeps the Date default,
        ' which then drives the due date and the wording chosen below.
        dt = SelectResult("Select BezPoreza,DatumFakture from MprGlava where BrojFakture=" & IDMPR & " and GodinaFakture=" & Year(dtpDatumFakture.Value) & _
                                   " and MT=" & cboMT.SelectedValue, Nothing, True)

        If dt.Rows.Count > 0 Then
            ' The stored invoice date and the tax flag of the first matching receipt replace the
            ' values left by the loop.
            DatumFakture = dt.Rows(0).Item("DatumFakture")
            BezPDV = dt.Rows(0).Item("BezPoreza")
        Else
            BezPDV = False
        End If

        Dim IDKupca As Long = 0


        Dim dtKupac As DataTable

        ' Without a chosen customer, the customer comes from the receipts on this invoice, and
        ' only the first row found is used.
        If cboKupac.SelectedValue <> 0 Then
            ' A customer chosen in the combo takes precedence over the customers on the receipts.
            dtKupac = SelectResult("Select * from adresar where ID=" & cboKupac.SelectedValue, Nothing, True)
        Else
            dtKupac = SelectResult(" Select ID,NazivTvrtke,Adresa,MB,PTT,Grad,Odgoda,PB,BrojUgovora,Drzava from Adresar where ID in " & _
              " (Select Kupac From MPRGlava where BrojFakture=" & IDMPR & " and GodinaFakture=" & Year(dtpDatumFakture.Value) & _
              " and MT=" & cboMT.SelectedValue & ")", Nothing, True)
        End If

        If dtKupac.Rows.Count > 0 Then
            ' Only the first row is read; its ID is kept for SrediUREIRE below.
            IDKupca = dtKupac.Rows(0).Item("ID")
            KupacIme = dtKupac.Rows(0).Item("NazivTvrtke")
            AdresaKupca = dtKupac.Rows(0).Item("Adresa")
            MBKupca = dtKupac.Rows(0).Item("MB")
            ' GradKupca is PTT and Grad joined by a space.
            GradKupca = dtKupac.Rows(0).Item("PTT") & " " & dtKupac.Rows(0).Item("Grad")
            OdgodaX = dtKupac.Rows(0).Item("Odgoda")
            OIB_Kupca = dtKupac.Rows(0).Item("PB")
            ' The contract text always carries its label, even when BrojUgovora is empty.
            BrojUgovoraX = MLString.ml_string(5134, "BROJ UGOVORA: ") & dtKupac.Rows(0).Item("BrojUgovora")
            strDrzavaKupca = dtKupac.Rows(0).Item("Drzava")
        End If
        Dim dtPDV As DataTable

        ' Tax per type and rate across all receipts on the invoice; VrstaPoreza 0 sums into strPDV
        ' and 1 into strPP.
        dtPDV = SelectResult("select VrstaPoreza, Stopa, Sum(Osnovica) as Osn,Sum(IznosPoreza) as Izn from MprPorezi where ID=" & strID _
                             & " group by VrstaPoreza,Stopa order by Vrstaporeza,Stopa", Nothing, True)

        ' The subreport lists tax types other than 0 and 1, but they add to neither total.
        For G = 0 To dtPDV.Rows.Count - 1 Step 1
            If dtPDV.Rows(G).Item("VrstaPoreza") = 0 Then
                strPDV = strPDV + dtPDV.Rows(G).Item("Izn")
            ElseIf dtPDV.Rows(G).Item("VrstaPoreza") = 1 Then
                strPP = strPP + dtPDV.Rows(G).Item("Izn")
            End If
        Next G

        Dim lngNeto As Decimal = 0
        Dim dtNeto As DataTable = Nothing

        ' The OR list from strID has to stay inside the parentheses. Otherwise "or ID=…" would
        ' match rows without the VrstaPoreza=0 condition.
        dtNeto = SelectResult("select Sum(Osnovica) as Osn from MprPorezi where VrstaPoreza=0 and mprporezi.id in ( Select ID from mprporezi where ID=" & strID & ")", Nothing, True)

        ' With stored tax rows, the net is the sum of PDV bases. Otherwise it is the gross total
        ' minus PP.
        If OSL_PDV = True And BezPDV = False Then
            ' An empty or NULL sum, as when the receipts have no VAT rows, gives a net of 0.
            If dtNeto.Rows.Count > 0 Then
                If IsDBNull(dtNeto.Rows(0).Item("Osn")) = True Then
                    lngNeto = 0
                Else
                    lngNeto = dtNeto.Rows(0).Item("Osn")
                End If
            End If
        Else
            ' For example, a gross PDV of 112 with strPP 3 gives a net of 109.
            lngNeto = PDV - strPP
        End If

        Dim dtTekstFak As DataTable

        ' Reads the free text committed above for this year, cost centre and number.
        dtTekstFak = SelectResult("Select * from MPRFaktura_Tekst where Godina=" & Year(dtpDatumFakture.Value) & _
                                  " and MT=" & cboMT.SelectedValue & _
                                  " and BrojFakture=" & IDMPR, Nothing, True)

        Dim BezStavaka As Boolean = False

        ' Any text row with this year, cost centre and number counts, not only one inserted in
        ' this run.
        If dtTekstFak.Rows.Count > 0 Then

            ' BezStavaka tells the report that one text line replaced the item lines.
            BezStavaka = True

            Dim Iznos1 As Decimal = 0
            Dim Kolicina As Decimal = 0
            Dim Ambalaza As Decimal = 0
            Dim IznosVPV As Decimal = 0
            Dim IznosPopusta As Decimal = 0


            For j = 0 To dtIzvjestaj.Rows.Count - 1

                If BezPDV = True Then
                    Iznos1 = Iznos1 + dtIzvjestaj.Rows(j).Item("Iznos")
                Else
                    IznosVPV = dtIzvjestaj.Rows(j).Item("VPC") * dtIzvjestaj.Rows(j).Item("Kolicina")
                    Iznos1 = Iznos1 + IznosVPV
                End If

                ' The summed packaging (Kolicina × Ambalaza) goes into the Ambalaza column of the
                ' single free-text line.
                Kolicina = Kolicina + dtIzvjestaj.Rows(j).Item("Kolicina") * dtIzvjestaj.Rows(j).Item("Ambalaza")
                ' Each line's discount is Iznos × Popust / 100, so Iznos 200 with Popust 5 adds
                ' 10. The sum goes into the text line's Popust column and back into its VPC and
                ' Iznos.
                IznosPopusta = IznosPopusta + dtIzvjestaj.Rows(j).Item("Iznos") * dtIzvjestaj.Rows(j).Item("Popust") / 100


            Next


            ' Replaces all item lines with one free-text line. VPC = (net + discount) / text
            ' quantity and Iznos = net + discount. For example, net 90, discount 10, quantity 2
            ' gives VPC 50, Iznos 100. Decimals are switched from comma to dot so they stay valid
            ' SQL literals, and quotes in the text are doubled. TOP 1 keeps a single row however
            ' many IDs strID lists.
            dtIzvjestaj = SelectResult("Select TOP 1 '" & Replace(dtTekstFak.Rows(0).Item("Tekst") & "", "'", "''") & _
                                                  "' as NazivArtikla," & _
                                                 dtTekstFak.Rows(0).Item("Kolicina") & " as Kolicina, " & Replace(Kolicina, ",", ".") & " as Ambalaza," & _
                                                 Replace(IznosPopusta, ",", ".") & " as Popust, " & Replace((lngNeto + IznosPopusta) / dtTekstFak.Rows(0).Item("Kolicina"), ",", ".") & " as VPC, '-' as StopaPDV, '-' as StopaPP, 0 as IDMPR, '" & _
                                                 ZBO_Datum(cboMT.SelectedValue) & "' as Datum, " & _
                                                 " 1 as BrStavke, '' as Opis, 0 as MPC, " & Replace(lngNeto + IznosPopusta, ",", ".") & " as Iznos from MprGlava where id=" & strID, Nothing, True)


        End If


        ' Due date = invoice date + the customer's Odgoda days; Odgoda 15 gives 15 days later.
        ' This runs after the commit, outside the receipt transaction.
        SrediUREIRE(cboMT.SelectedValue, Year(dtpDatumFakture.Value), IDMPR, 4, IDKupca, dtpDatumFakture.Value, DateAdd(DateInterval.Day, OdgodaX, dtpDatumFakture.Value), _
                                strPDV, PDV, False, StavkeZbirniUnos, False)


        ' Choosing No only skips printing; the invoice is already stored.
        If XtraMessageBox.Show(MLString.ml_string(5245, "ŽELITE LI ISPIS FAKTURE ?"), MLString.ml_string(623, "Fakturiranje"), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = DialogResult.No Then
            Exit Sub
        End If

        Try
            ' As before the transaction, an error while showing the busy message is ignored.
            poruka_radim(False, "", "")
        Catch ex As Exception

        End Try


        Dim strFooter1 As String = ""
        Dim strFooter2 As String = ""
        Dim strFooter3 As String = ""
        Dim PodaciORegi As String = ""

        Dim dtFooter As DataTable

        ' Rows(0) assumes the chosen MT has a row. This part runs outside any Try, so an exception
        ' here comes after the invoice is already stored.
        dtFooter = SelectResult("Select * from MT where MT=" & cboMT.SelectedValue, Nothing, True)
        GradMT = dtFooter.Rows(0).Item("Grad")
        PTT = dtFooter.Rows(0).Item("PTT")

        ' PorukaRacun, the three footers and PodaciORegi are passed to the report unchanged.
        PorukaR = dtFooter.Rows(0).Item("PorukaRacun")

        strFooter1 = dtFooter.Rows(0).Item("Footer1")
        strFooter2 = dtFooter.Rows(0).Item("Footer2")
        strFooter3 = dtFooter.Rows(0).Item("Footer3")

        PodaciORegi = dtFooter.Rows(0).Item("PodaciORegi")


        Dim dtx As DataTable
        Dim Firma As String = ""

        ' User 99999999 is printed as Administrator without an operator lookup.
        If gUserID = 99999999 Then
            Firma = "Administrator"
        Else
            ' Firma stays empty when no operator row matches gUserID.
            dtx = SelectResult("Select ImeOper + ' ' + PrezimeOper as ImeOperatera from Operateri where ID=" & gUserID, Nothing, True)


            If dtx.Rows.Count > 0 Then
                Firma = dtx.Rows(0).Item("ImeOperatera")
            End If
        End If

        Dim dtIzvjestaj2 As DataTable

        dtIzvjestaj2 = Nothing

        ' LogoNaDok is checked first; LogoDokPlusTekst loads the logo only when LogoNaDok is off.
        If GetSetting("Bratenex", "OM", "LogoNaDok", "0") = "1" Then
            dtIzvjestaj2 = SelectResult("Select Logo from Config", Nothing, True)

            Dim Str As String

            ' The bytes are turned into text only to measure their length, and Rows(0) assumes
            ' Config has a row.
            Str = (New System.Text.ASCIIEncoding).GetString(CType(dtIzvjestaj2.Rows(0).Item("Logo"), Byte()))

            ' A logo value that decodes to exactly four characters is treated as no logo, and
            ' header section 5 stays suppressed.
            If Len(Str) = 4 Then
                dtIzvjestaj2 = Nothing
            End If
        ElseIf GetSetting("Bratenex", "OM", "LogoDokPlusTekst", "0") = "1" Then
            dtIzvjestaj2 = SelectResult("Select Logo from Config", Nothing, True)

            Dim Str As String

            Str = (New System.Text.ASCIIEncoding).GetString(CType(dtIzvjestaj2.Rows(0).Item("Logo"), Byte()))

            If Len(Str) = 4 Then
                dtIzvjestaj2 = Nothing
            End If
        End If

        Dim rpt As CrystalDecisions.CrystalReports.Engine.ReportClass

        ' The label parameters below are set only for the non-SLO layout.
        If mDrzava = 2 Then
            ' The later parameter and section calls are made on either layout, so both reports
            ' must expose those names.
            rpt = New rptFaktura_SLO
        Else
            rpt = New rptFaktura2
        End If


        Dim report As CrystalDecisions.CrystalReports.Engine.ReportDefinition
        report = rpt.ReportDefinition

        ' dtIzvjestaj2 may be Nothing here, and the two logo subreports then receive it as their
        ' source.
        rpt.Subreports.Item("subFaktura_Porezi").SetDataSource(dtPDV)
        rpt.Subreports.Item("subrptFakturaLogoDok").SetDataSource(dtIzvjestaj2)
        rpt.Subreports.Item("subrptMaliLogo").SetDataSource(dtIzvjestaj2)

        ' The main data is dtIzvjestaj, which holds either the detailed lines or the single
        ' free-text row.
        rpt.SetDataSource(dtIzvjestaj)
        ' The viewer gets the report before its parameters are set; they are all in place by the
        ' time frmCR is shown at the end.
        frmCR.CrystalReportViewer1.ReportSource = rpt

        If mDrzava <> 2 Then

            'ako nije Slovenija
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


        ' Two settings choose one of three header layouts. Company name on A4 without
        ' logo-plus-text hides sections 5, 2 and 4 and fills the company parameters. Name off with
        ' logo-plus-text shows section 4 and hides section 1. Any other combination blanks every
        ' company parameter and label.
        If GetSetting("Bratenex", "OM", "IspisiNazivFirmeNaA4", "1") = "1" And GetSetting("Bratenex", "OM", "LogoDokPlusTekst", "0") = "0" Then

            report.Sections.Item("PageHeaderSection5").SectionFormat.EnableSuppress = True
            report.Sections.Item("Section2").SectionFormat.EnableSuppress = True
            report.Sections.Item("PageHeaderSection4").SectionFormat.EnableSuppress = True

            rpt.SetParameterValue("NazivKorisnika", mNazivKorisnika)
            rpt.SetParameterValue("AdresaKorisnika", mAdresaKorisnika)
            rpt.SetParameterValue("Tel", mTelefon)
            rpt.SetParameterValue("Fax", mFax)

            ' In this single-line If, everything after Else belongs to the non-empty case,
            ' including the nested If on mDrzava. Country 2 gets the TRR label; others get the
            ' Žiro label.
            If mZiro = "" Then rpt.SetParameterValue("Ziro", "") : rpt.SetParameterValue("mZiro", "") Else rpt.SetParameterValue("Ziro", mZiro) : If mDrzava = 2 Then rpt.SetParameterValue("mZiro", MLString.ml_string(4342, "TRR:")) Else rpt.SetParameterValue("mZiro", MLString.ml_string(1298, "Žiro račun:"))
            ' MB follows the same pattern: country 2 labels it MŠ, others MB.
            If mMB = "" Then rpt.SetParameterValue("MB", "") : rpt.SetParameterValue("mMB", "") Else rpt.SetParameterValue("MB", mMB) : If mDrzava = 2 Then rpt.SetParameterValue("mMB", MLString.ml_string(4853, "MŠ:")) Else rpt.SetParameterValue("mMB", MLString.ml_string(3393, "MB:"))
            rpt.SetParameterValue("OIB", mOIB)

            rpt.SetParameterValue("mTel", MLString.ml_string(89, "Telefon:"))
            rpt.SetParameterValue("mFax", MLString.ml_string(23, "Fax:"))

            rpt.SetParameterValue("mOIB", MLString.ml_string(15, "OIB:"))

            rpt.SetParameterValue("mIban", MLString.ml_string(1295, "IBAN:"))
            rpt.SetParameterValue("mSwift", MLString.ml_string(4211, "SWIFT:"))

            ' Joins up to three IBANs with commas and skips empty ones, so mIban A, an empty
            ' mIban2 and mIban3 C give "A,C". SWIFT below follows the same rule.
            rpt.SetParameterValue("Iban", mIban & IIf(Len(mIban2) > 0, "," & mIban2, "") & IIf(Len(mIban3) > 0, "," & mIban3, ""))
            rpt.SetParameterValue("Swift", mSwift & IIf(Len(mSwift2) > 0, "," & mSwift2, "") & IIf(Len(mSwift3) > 0, "," & mSwift3, ""))

            rpt.SetParameterValue("mOIB", MLString.ml_string(15, "OIB:"))
            rpt.SetParameterValue("txtOIBKupca", MLString.ml_string(15, "OIB:"))

            rpt.SetParameterValue("txtMBKupca", MLString.ml_string(3393, "MB:"))
            rpt.SetParameterValue("MBKupca", MBKupca)

            rpt.SetParameterValue("DrzavaKupca", strDrzavaKupca)

        ElseIf GetSetting("Bratenex", "OM", "IspisiNazivFirmeNaA4", "1") = "0" And GetSetting("Bratenex", "OM", "LogoDokPlusTekst", "0") = "1" Then
            report.Sections.Item("PageHeaderSection5").SectionFormat.EnableSuppress = True
            report.Sections.Item("Section2").SectionFormat.EnableSuppress = True
            report.Sections.Item("PageHeaderSection4").SectionFormat.EnableSuppress = False
            report.Sections.Item("PageHeaderSection1").SectionFormat.EnableSuppress = True

            rpt.SetParameterValue("NazivKorisnika", mNazivKorisnika)
            rpt.SetParameterValue("AdresaKorisnika", mAdresaKorisnika)
            rpt.SetParameterValue("Tel", mTelefon)
            rpt.SetParameterValue("Fax", mFax)

            If mZiro = "" Then rpt.SetParameterValue("Ziro", "") : rpt.SetParameterValue("mZiro", "") Else rpt.SetParameterValue("Ziro", mZiro) : If mDrzava = 2 Then rpt.SetParameterValue("mZiro", MLString.ml_string(4342, "TRR:")) Else rpt.SetParameterValue("mZiro", MLString.ml_string(1298, "Žiro račun:"))
            If mMB = "" Then rpt.SetParameterValue("MB", "") : rpt.SetParameterValue("mMB", "") Else rpt.SetParameterValue("MB", mMB) : If mDrzava = 2 Then rpt.SetParameterValue("mMB", MLString.ml_string(4853, "MŠ:")) Else rpt.SetParameterValue("mMB", MLString.ml_string(3393, "MB:"))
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

            rpt.SetParameterValue("DrzavaKupca", strDrzavaKupca)
        Else

            rpt.SetParameterValue("mOIB", MLString.ml_string(15, "OIB:"))
            rpt.SetParameterValue("txtOIBKupca", MLString.ml_string(15, "OIB:"))

            rpt.SetParameterValue("txtMBKupca", MLString.ml_string(3393, "MB:"))
            rpt.SetParameterValue("MBKupca", MBKupca)

            rpt.SetParameterValue("DrzavaKupca", strDrzavaKupca)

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

        ' The memorandum setting overrides the header layout chosen above: only Section2 stays
        ' visible at the top, sized from the settings.
        If GetSetting("Bratenex", "OM", "IspisNaMemorandum", "0") = "1" Then
            report.Sections.Item("PageHeaderSection5").SectionFormat.EnableSuppress = True
            report.Sections.Item("Section2").SectionFormat.EnableSuppress = False
            report.Sections.Item("PageHeaderSection4").SectionFormat.EnableSuppress = True
            report.Sections.Item("PageHeaderSection1").SectionFormat.EnableSuppress = True


            ' Converts centimetres from the setting into twips (1440 / 2.54 per cm). The default 2
            ' gives 1134.
            report.Sections.Item("Section2").Height = CInt(Convert.ToInt32(GetSetting("Bratenex", "OM", "VisinaMemoranduma", "2")) * 566.929133858)
            report.Sections.Item("PageFooterSection2").Height = CInt(Convert.ToInt32(GetSetting("Bratenex", "OM", "VisinaMemorandumaFooter", "2")) * 566.929133858)
        Else
            ' Without a memorandum, the top space is hidden and the footer area gets no height.
            report.Sections.Item("Section2").SectionFormat.EnableSuppress = True
            report.Sections.Item("PageFooterSection2").Height = 0
        End If

        ' Runs after the header and memorandum blocks, so its suppression settings win over
        ' theirs.
        If GetSetting("Bratenex", "OM", "LogoNaDok", "0") = "1" Then
            report.Sections.Item("Section2").SectionFormat.EnableSuppress = True
            report.Sections.Item("PageHeaderSection4").SectionFormat.EnableSuppress = True
            report.Sections.Item("PageHeaderSection1").SectionFormat.EnableSuppress = True
            If IsNothing(dtIzvjestaj2) Then
                report.Sections.Item("PageHeaderSection5").SectionFormat.EnableSuppress = True
            Else
                report.Sections.Item("PageHeaderSection5").SectionFormat.EnableSuppress = False
            End If
        End If

        ' IznosRacuna is the running gross total collected in PDV; IznosPDV is the VAT summed from
        ' MprPorezi.
        rpt.SetParameterValue("IznosRacuna", PDV)
        rpt.SetParameterValue("IznosPDV", strPDV)
        rpt.SetParameterValue("NazivKupca", KupacIme)

        rpt.SetParameterValue("DatumKonzumacije", UpravoFakturiraniDatumi)
        ' The due date counts OdgodaX days from the stored DatumFakture, while SrediUREIRE above
        ' counted them from the picker's date.
        rpt.SetParameterValue("DospijeceFakture", DateAdd(DateInterval.Day, OdgodaX, DatumFakture))
        ' Printed as "number / year", for example "42 / yyyy".
        rpt.SetParameterValue("BrojFakture", IDMPR.ToString & " / " & DatumFakture.Year.ToString)
        ' Joins IDMPR, the fiscal mark of the last receipt's cost centre MTX and a fixed last part
        ' with dashes.
        rpt.SetParameterValue("BrojFiskRacuna", IDMPR.ToString & "-" & MTFiskalOznaka(MTX) & "-" & "99999")

        rpt.SetParameterValue("AdresaKupca", AdresaKupca)
        rpt.SetParameterValue("GradKupca", GradKupca)

        rpt.SetParameterValue("OIBKupca", OIB_Kupca)
        ' The place line is the cost centre's city followed by the stored invoice date and time.
        rpt.SetParameterValue("MjestoIspisa", GradMT & ", " & Format(DatumFakture, "dd.MM.yyyy HH:mm:ss"))
        rpt.SetParameterValue("PorukaRacun", PorukaR)
        rpt.SetParameterValue("Operater", Firma)
        rpt.SetParameterValue("Napomena", Napomena)

        ' Invoices dated before this cutoff get the older wording for non-VAT payers and the R - 1
        ' mark.
        If DatumFakture < DateSerial(2013, 7, 1) Then
            ' Prije_01072013 is not declared in this method, so the value it gets here outlives
            ' the call.
            Prije_01072013 = True
        Else
            Prije_01072013 = False
        End If


        ' With mSUSPDV 0 the non-VAT-payer wording is printed and Subreport3 is hidden; otherwise
        ' the wording is empty and Subreport3 is shown.
        If mSUSPDV = 0 Then
            If Prije_01072013 = True Then rpt.SetParameterValue("NijeUSusPDV", MLString.ml_string(5136, "Obveznik nije u sustavu PDV-a sukladno članku 22.st.1. Zakona o PDV-u")) Else rpt.SetParameterValue("NijeUSusPDV", MLString.ml_string(5137, "Poduzetnik nije u sustavu PDV-a prema čl. 90. Zakona o PDV-u, PDV nije obračunat"))
            rpt.ReportDefinition.ReportObjects("Subreport3").ObjectFormat.EnableSuppress = True
        Else
            rpt.SetParameterValue("NijeUSusPDV", "")
            rpt.ReportDefinition.ReportObjects("Subreport3").ObjectFormat.EnableSuppress = False
        End If

        If Prije_01072013 = True Then
            rpt.SetParameterValue("R1", MLString.ml_string(5158, "R - 1"))
            rpt.SetParameterValue("NapomenaR2", "")
        Else
            ' From the cutoff on, mR12 2 prints R - 2 with its note; any other value leaves both
            ' empty.
            If mR12 = 2 Then
                rpt.SetParameterValue("R1", MLString.ml_string(5159, "R - 2"))
                rpt.SetParameterValue("NapomenaR2", MLString.ml_string(5138, "Obračun prema naplaćenoj naknadi, po čl.197 st.4 Pravilnika o PDV-u"))
            Else
                rpt.SetParameterValue("R1", "")
                rpt.SetParameterValue("NapomenaR2", "")
            End If
        End If


        rpt.SetParameterValue("VrstaRacuna", MLString.ml_string(5247, "R A Č U N"))

        If BezPDV = True Then
            Dim dtOslob As DataTable
            ' The exemption text comes from PDVOslID of the last receipt in the loop; with no
            ' match, BezPoreza prints empty.
            dtOslob = SelectResult("Select Opis from PDVOslobodjenja where ID=" & PDVOslID, Nothing, True)
            Dim Opis As String = ""

            If dtOslob.Rows.Count > 0 Then
                Opis = dtOslob.Rows(0).Item("Opis")
            End If

            rpt.SetParameterValue("BezPoreza", Opis)
            ' BrojUgovora gets the labelled contract text in both branches; only BezPoreza
            ' differs.
            rpt.SetParameterValue("BrojUgovora", BrojUgovoraX)
        Else
            rpt.SetParameterValue("BezPoreza", "")
            rpt.SetParameterValue("BrojUgovora", BrojUgovoraX)
        End If

        ' For mDrzava 1, the reference number and PP fields are hidden by setting their width to
        ' 0.
        If mDrzava = 1 Then
            report.Sections.Item("Section4").ReportObjects.Item("txtPozivNaBroj").Width = 0
            rpt.SetParameterValue("PozivNaBroj", "")
            report.Sections.Item("Section4").ReportObjects.Item("txtIznosPP").Width = 0
            report.Sections.Item("Section4").ReportObjects.Item("IznosPP1").Width = 0
            rpt.SetParameterValue("IznosPP", 0)

        Else
            ' Reference number = two-digit year + IDMPR padded to nine digits + check digit. For
            ' example, IDMPR 42 gives yy, then 000000042, then RacunCheckDigit of those eleven
            ' digits.
            rpt.SetParameterValue("PozivNaBroj", Format(dtpDatumFakture.Value, "yy") & Format(IDMPR, "000000000") & RacunCheckDigit(Format(dtpDatumFakture.Value, "yy") & Format(IDMPR, "000000000")))
            ' Outside mDrzava 1, the PP total summed from MprPorezi is printed.
            rpt.SetParameterValue("IznosPP", strPP)
        End If

        rpt.SetParameterValue("Footer1", strFooter1)
        rpt.SetParameterValue("Footer2", strFooter2)
        rpt.SetParameterValue("Footer3", strFooter3)
        rpt.SetParameterValue("PodaciORegi", PodaciORegi)

        ' PopustG is the header discount of the last receipt processed.
        rpt.SetParameterValue("PopustG", PopustStavke)
        ' Neto is lngNeto from above: either the sum of PDV bases or the gross total minus PP.
        rpt.SetParameterValue("Neto", lngNeto)
        rpt.SetParameterValue("BezStavaka", BezStavaka)

        ' When unticked, the consumption dates are blanked and both of their fields are shrunk to
        ' width 0.
        If chkIspisDatuma.Checked = False Then
            rpt.SetParameterValue("DatumKonzumacije", "")
            report.Sections.Item("PageHeaderSection3").ReportObjects.Item("txtDatumKonzumacije").Width = 0
            report.Sections.Item("PageHeaderSection3").ReportObjects.Item("DatumKonzumacije1").Width = 0
        End If


        ' The info line carries the application's major.minor.build version, the computer name,
        ' the user name and the current time.
        rpt.SetParameterValue("rptInfo", MLString.ml_string(3339, " SmartOffice Ver:") & My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor & "." & My.Application.Info.Version.Build & ", " & My.Computer.Name & ", " & My.User.Name & ", " & Format(Date.Now, "dd.MM.yyyy HH:mm:ss"))

        ' The busy message is hidden before the report window opens. Show returns at once and
        ' leaves the report open beside this form.
        poruka_radim(True, "", "")
        frmCR.WindowState = FormWindowState.Maximized

        frmCR.Show()

    End Sub


End Class
