' Builds a printable copy of the receipt selected in the dgvGlave grid and shows it in a Crystal
' Reports viewer. One click handler reads the header, recipient, customer, operator, line, payment
' and tax rows for that receipt ID, keeps them in local variables, then fills one rptRacuniKopija
' with three subreports and many named parameters. The rbNezakljuceni option decides which of two
' table families every receipt query reads. Which parameter set is used depends on whether the
' receipt has a customer and what Vrsta its first payment row has. Layout switches come from
' stored settings read through GetSetting, and any exception in the lookups or the filling ends in
' the single Catch.
Imports System.Data.OleDb
Imports CrystalDecisions.CrystalReports.Engine


Partial Public Class frmPregledRacunaTekstil
    Inherits DevExpress.XtraEditors.XtraForm


    ''' <summary>
    ''' Handles the whole copy on one click: a permission check, the grid selection, a chain of
    ''' Select queries through SelectResult, then a modal preview. Outside its locals it changes
    ''' only Prije_01072013 and the viewer form frmCR.
    ''' </summary>
    Private Sub btnKopija_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnKopija.Click
        ' When DozvolaOK returns False for key 171 and gUserID, the handler returns before it
        ' reads the grid or queries the database.
        If DozvolaOK(171, gUserID, True) = False Then Exit Sub
        ' dtGlava is reused for several unrelated lookups, one after another. dtStavke, dtPorezi
        ' and dtPlacanja are each filled once and become report data sources.
        Dim dtGlava As DataTable = Nothing
        Dim dtStavke As DataTable = Nothing
        Dim dtPorezi As DataTable = Nothing
        Dim dtPlacanja As DataTable = Nothing
        ' spupniv, mmbupniv, mdid, mAdresa and mPtt hold the customer block with its labels
        ' already prefixed. They stay empty when the receipt has no customer or the lookup finds
        ' no row, so the report prints those lines blank.
        Dim spupniv As String = ""
        ' mpupniv is set to "" before the NazivStola handling. Only the "¤" lookup replaces it,
        ' with a phone number.
        Dim mpupniv As String
        Dim mmbupniv As String = ""
        Dim mdid As String = ""
        Dim mAdresa As String = ""
        Dim mPtt As String = ""
        Dim mBrRacuna As Long = 0
        ' mpost holds the Kupac ID from the payment-joined header row and keys the Adresar or
        ' AdresarEvidencijski lookup.
        Dim mpost As Long
        ' Despite its name, mObveznikPdv is copied from the BezPoreza column. When it is True, the
        ' report prints the PDVOslobodjenja description and the contract number.
        Dim mObveznikPdv As Boolean = False
        Dim mbrugovora As String = ""
        ' Both flags are set in the customer block. mHasPOS decides which of the two report
        ' branches runs. mNijeUsuspdv only changes the R1 and NapomenaR2 texts inside the first
        ' branch.
        Dim mNijeUsuspdv As Boolean = False
        Dim mHasPOS As Boolean = False
        ' mImaKupca becomes True only for a nonzero Kupac. Together with mHasPOS it makes exactly
        ' one report branch run.
        Dim mImaKupca As Boolean = False
        ' mdatum is built from the DatumRacuna and Sat columns. It feeds the printed invoice date,
        ' delivery date and due date.
        Dim mdatum As Date
        ' The three footers and mDatumLogo come from the MT row of the selected cost centre and
        ' reach the report unchanged.
        Dim mfootereins1 As String = ""
        Dim mfootereins2 As String = ""
        Dim mfootereins3 As String = ""
        Dim mDatumLogo As String = ""
        ' mPoreznoOslobodjenje is read from the Adresar Odgoda column and used as a day count for
        ' the due date. In every other case it stays 0, so the due date equals the invoice date.
        Dim mPoreznoOslobodjenje As Integer = 0
        ' Despite its name, mOIBkupca2 receives the PTT and Grad of the selected MT, and is later
        ' put in front of the Datum parameter.
        Dim mOIBkupca2 As String = ""
        ' ZKI, JIR and the Paragon number are printed only in the first branch, each with a label
        ' prefix, and only when non-empty.
        Dim mZKI As String = ""
        Dim mJIR As String = ""
        Dim mParagon As String = ""
        Dim mNapomena As String = ""
        Dim mBlagajnik As String = ""
        ' mPopust is the receipt-level Popust column and is handed to the PopustRacun parameter.
        Dim mPopust As Decimal = 0


        ' These reads run before any Try block. Without a grid selection the method returns
        ' before reading the row.
        Dim mMT As Integer = cboMT.SelectedValue
        ' The combo values drive the name lookup, the MT footer lookup, the customer lookup and
        ' the printed receipt number, whichever receipt is selected in the grid.
        Dim mKasa As Integer = cboKasa.SelectedValue
        If dgvGlave.SelectedRows.Count = 0 Then Exit Sub
        ' The ID cell of the first selected row is the key for every per-receipt query below.
        Dim mReceiptID As Long = dgvGlave.SelectedRows.Item(0).Cells("ID").Value
        ' mPorezID gets PDVOslID from the header row. It selects the PDVOslobodjenja description
        ' when BezPoreza is set.
        Dim mPorezID As Integer = 0

        ' Both stay empty when the MT/Brivovik join finds no row, so the report then prints blank
        ' cost-centre and register names.
        Dim mNazivMT As String = ""
        Dim mNazivKasa As String = ""

        ' The five ...Nap values describe the recipient stored in the header's NazivStola column.
        ' They are separate from the Kupac-based customer block and are printed in both branches.
        Dim mNazivKupacNap As String
        Dim mAdresaKupacNap As String
        Dim mPostaNap As String
        Dim mNapomenaKupacNap As String
        Dim mOIBkupcaNap As String

        ' Errors from poruka_radim or DoEvents are swallowed so they cannot stop the copy. The
        ' same routine is called again with True on the early exit and in the Catch.
        Try
            poruka_radim(False, "", "")
            ' DoEvents lets the form process pending messages before the database calls hold the
            ' UI thread.
            Application.DoEvents()
        Catch ex As Exception
        End Try
        Try
            ' Joins MT with Brivovik to get the cost-centre and register names for the two combo
            ' values.
            dtGlava = SelectResult("Select MT.NazivMT, Brivovik.NazivBrivovik from MT inner join Brivovik on MT.MT = Brivovik.MT where MT.MT = " & mMT & " and Brivovik.BrBrivovik= " & mKasa, Nothing, True)
            If dtGlava.Rows.Count > 0 Then
                mNazivMT = dtGlava.Rows(0).Item("NazivMT")
                mNazivKasa = dtGlava.Rows(0).Item("NazivBrivovik")
            End If

            ' When rbNezakljuceni is checked, all receipt queries use RacuniG with RacuniS,
            ' RacuniP and RacuniPorezi; otherwise they use MPRGlava with MPRStavke, MPRPlacanja
            ' and MPRPorezi. Here Datum is aliased to Dat and DatumRacuna to Datum. So
            ' Item("Datum") below reads DatumRacuna, while the cutoff test reads the stored Datum
            ' column.
            If rbNezakljuceni.Checked = True Then dtGlava = SelectResult("Select BrRacuna, Datum as Dat, DatumRacuna as Datum, Sat, ZKI, JIR, ParagonBrRacun,NazivStola,Napomena,PDVOslID from RacuniG where ID=" & mReceiptID, Nothing, True) _
            Else dtGlava = SelectResult("Select BrRacuna, Datum as Dat, DatumRacuna as Datum, Sat, ZKI, JIR, ParagonBrRacun,NazivStola,Napomena,PDVOslID from MPRGlava where ID=" & mReceiptID, Nothing, True)

            If dtGlava.Rows.Count > 0 Then
                mBrRacuna = dtGlava.Rows(0).Item("BrRacuna")
                ' The date text and the Sat text are joined with a space and converted implicitly
                ' to Date on assignment.
                mdatum = dtGlava.Rows(0).Item("Datum") & " " & dtGlava.Rows(0).Item("Sat")
                mZKI = dtGlava.Rows(0).Item("ZKI")
                mJIR = dtGlava.Rows(0).Item("JIR")
                mParagon = dtGlava.Rows(0).Item("ParagonBrRacun")
                ' Prije_01072013 is not declared in this method. It is set by comparing the stored
                ' Datum column with the DateSerial cutoff. In both report branches it then chooses
                ' between the older and newer VAT texts and R labels.
                If dtGlava.Rows(0).Item("Dat") < DateSerial(2013, 7, 1) Then
                    Prije_01072013 = True
                Else
                    Prije_01072013 = False
                End If
                ' The header note goes to the Napomena parameter in both branches.
                mNapomena = dtGlava.Rows(0).Item("Napomena")
                mPorezID = dtGlava.Rows(0).Item("PDVOslID")
            End If

            ' All recipient fields are reset before the NazivStola checks. An empty NazivStola
            ' therefore leaves them blank.
            mpupniv = ""
            mNazivKupacNap = ""
            mPostaNap = ""
            mAdresaKupacNap = ""
            mNapomenaKupacNap = ""
            mOIBkupcaNap = ""
            ' The first character of NazivStola decides how the value is read. "ß" means the rest
            ' is an AdresarEvidencijski ID. "¤" means the rest is two comma-separated IDs for the
            ' delivery address tables. Anything else is printed as the recipient name as it
            ' stands.
            If Len(dtGlava.Rows(0).Item("NazivStola")) > 0 Then
                If Strings.Left(dtGlava.Rows(0).Item("NazivStola"), 1) = "ß" Then
                    Dim dt As DataTable = Nothing
                    ' This lookup takes MT from the Param settings through GetSetting, with
                    ' default "1", not from cboMT. Example: NazivStola "ß42" queries ID=42.
                    dt = SelectResult("Select PB,Naziv,Adresa,PTT,Grad from AdresarEvidencijski where MT=" & GetSetting(My.Application.Info.AssemblyName, "Param", "MT", "1") & " and ID=" & Mid(dtGlava.Rows(0).Item("NazivStola"), 2), Nothing, True)
                    If dt.Rows.Count > 0 Then
                        mNazivKupacNap = dt.Rows(0).Item("Naziv")
                        mAdresaKupacNap = dt.Rows(0).Item("Adresa")
                        ' PTT and Grad are joined with a space into one town line, and PB fills
                        ' the recipient OIB.
                        mPostaNap = dt.Rows(0).Item("PTT") & " " & dt.Rows(0).Item("Grad")
                        mOIBkupcaNap = dt.Rows(0).Item("PB")
                    End If
                ElseIf Strings.Left(dtGlava.Rows(0).Item("NazivStola"), 1) = "¤" Then
                    Dim ar(1) As Object
                    ' Split replaces the two-element array declared above. Example: "¤12,3" gives
                    ' ar(0)="12" and ar(1)="3", used as ID and ID2. A value without a comma has no
                    ' ar(1), and the index error goes to the Catch.
                    ar = Split(Mid(dtGlava.Rows(0).Item("NazivStola"), 2), ",")
                    Dim dt As DataTable = Nothing
                    ' MT and register both come from the Param settings here (MT and BrBrivovik,
                    ' each defaulting to "1"). AdresarDostava supplies only the phone number; the
                    ' other fields come from AdresarDostavaDodatno.
                    dt = SelectResult("Select AdresarDostava.BrojTelefona,AdresarDostavaDodatno.Naziv, AdresarDostavaDodatno.Adresa, AdresarDostavaDodatno.Grad, " & _
                                        "AdresarDostavaDodatno.KontaktOsoba,AdresarDostavaDodatno.OIB, " & _
                                        "AdresarDostavaDodatno.Email,AdresarDostavaDodatno.Odjel,AdresarDostavaDodatno.Kat, " & _
                                        "AdresarDostavaDodatno.Napomena1,AdresarDostavaDodatno.Napomena2 " & _
                                        "from AdresarDostavaDodatno inner join AdresarDostava on AdresarDostava.ID=AdresarDostavaDodatno.ID " & _
                                        "where AdresarDostava.MT=" & GetSetting(My.Application.Info.AssemblyName, "Param", "MT", "1") & " and AdresarDostava.Kasa=" & GetSetting(My.Application.Info.AssemblyName, "Param", "BrBrivovik", "1") & " and AdresarDostavaDodatno.ID=" & ar(0) & " and AdresarDostavaDodatno.ID2=" & ar(1), Nothing, True)
                    If dt.Rows.Count > 0 Then
                        ' The phone number goes into mpupniv, which is appended after the
                        ' recipient name with a space in NazivKupcaNap.
                        mpupniv = dt.Rows(0).Item("BrojTelefona")
                        mNazivKupacNap = dt.Rows(0).Item("Naziv")
                        mAdresaKupacNap = dt.Rows(0).Item("Adresa")
                        mPostaNap = dt.Rows(0).Item("Grad")
                        mOIBkupcaNap = dt.Rows(0).Item("OIB")
                        mNapomenaKupacNap = dt.Rows(0).Item("Napomena1")
                    End If
                Else
                    ' Any other non-empty value becomes the recipient name without a lookup.
                    mNazivKupacNap = dtGlava.Rows(0).Item("NazivStola")
                End If
            End If


            ' dtGlava is reused for the MT row. Footers, registration text and the cost centre's
            ' postal code and town come from here.
            dtGlava = SelectResult("Select Footer1,Footer2,Footer3,PodaciORegi,PTT,Grad from MT where MT=" & mMT, Nothing, True)
            mfootereins1 = dtGlava.Rows(0).Item("Footer1")
            mfootereins2 = dtGlava.Rows(0).Item("Footer2")
            mfootereins3 = dtGlava.Rows(0).Item("Footer3")
            mDatumLogo = dtGlava.Rows(0).Item("PodaciORegi")
            mOIBkupca2 = dtGlava.Rows(0).Item("PTT") & " " & dtGlava.Rows(0).Item("Grad")

            ' This header query is joined to the payments, so it returns one row per payment. Only
            ' Rows(0) is read, so Vrsta comes from the first payment row returned. Kupac,
            ' Operater, BezPoreza and Popust are header columns, the same on every row.
            If rbNezakljuceni.Checked = True Then dtGlava = SelectResult(" SELECT RacuniG.Kupac,RacuniG.BrojR1, VrstePlacanja.Vrsta, RacuniG.Operater, RacuniG.BezPoreza, RacuniG.Popust " & _
                                                 " FROM RacuniG INNER JOIN RacuniP ON RacuniG.ID = RacuniP.ID INNER JOIN " & _
                                                 " VrstePlacanja ON RacuniP.IDPlacanja = VrstePlacanja.ID " & _
                                                 " WHERE RacuniG.ID=" & mReceiptID, Nothing, True) _
            Else dtGlava = SelectResult(" SELECT MPRGlava.Kupac,MPRGlava.BrojR1, VrstePlacanja.Vrsta, MPRGlava.Operater, MPRGlava.BezPoreza, MPRGlava.Popust " & _
                                             " FROM MPRGlava INNER JOIN MPRPlacanja ON MPRGlava.ID = MPRPlacanja.ID INNER JOIN " & _
                                             " VrstePlacanja ON MPRPlacanja.IDPlacanja = VrstePlacanja.ID " & _
                                             " WHERE MPRGlava.ID=" & mReceiptID, Nothing, True)


            ' A receipt with no payment rows yields no rows through the inner joins. The handler
            ' then calls poruka_radim with True and leaves without a report.
            If dtGlava.Rows.Count = 0 Then poruka_radim(True, "", "") : Exit Sub

            Dim dtOper As DataTable
            ' The name printed as Djelatnik comes from operateri by the header's Operater ID.
            ' "???" is used when that ID has no row.
            dtOper = SelectResult("Select * from operateri where ID=" & dtGlava.Rows(0).Item("Operater"), Nothing, True)
            If dtOper.Rows.Count = 0 Then mBlagajnik = "???" Else mBlagajnik = dtOper.Rows(0).Item("ImeOperatera")

            ' These values, and Kupac and Vrsta below, must be read before dtGlava is replaced by
            ' the customer lookup, because that reassignment drops the payment-joined row.
            mObveznikPdv = dtGlava.Rows(0).Item("BezPoreza")
            mPopust = dtGlava.Rows(0).Item("Popust")

            ' Outcomes: Kupac 0 sets mHasPOS True. A nonzero Kupac with Vrsta other than 3 sets
            ' mHasPOS and mNijeUsuspdv True and looks in AdresarEvidencijski. A nonzero Kupac with
            ' Vrsta 3 leaves mHasPOS False, looks in Adresar and sends the report to the second
            ' branch.
            If dtGlava.Rows(0).Item("Kupac") <> 0 Then
                mImaKupca = True
                If dtGlava.Rows(0).Item("Vrsta") = 3 Then
                    mpost = dtGlava.Rows(0).Item("Kupac")
                    ' Only Adresar supplies the contract number and Odgoda. The other lookup
                    ' leaves mbrugovora empty and mPoreznoOslobodjenje 0.
                    dtGlava = SelectResult("Select NazivTvrtke,Adresa,Ptt,Grad,MB,PB,BrojUgovora,Odgoda from Adresar where ID=" & mpost, Nothing, True)
                    If dtGlava.Rows.Count > 0 Then
                        ' Each customer line carries its own ml_string label, so the report
                        ' receives finished text such as "Kupac: " followed by the company name.
                        mdid = ml_string(5131, "Kupac: ") & dtGlava.Rows(0).Item("NazivTvrtke")
                        mAdresa = ml_string(5132, "Adresa: ") & dtGlava.Rows(0).Item("Adresa")
                        mPtt = ml_string(5133, "Grad: ") & dtGlava.Rows(0).Item("PTT") & " " & dtGlava.Rows(0).Item("Grad")
                        mmbupniv = ml_string(5127, "MB: ") & dtGlava.Rows(0).Item("MB")
                        spupniv = ml_string(5128, "OIB: ") & dtGlava.Rows(0).Item("PB")
                        mbrugovora = ml_string(5134, "BROJ UGOVORA: ") & dtGlava.Rows(0).Item("BrojUgovora")
                        ' Odgoda is later added as days to mdatum for DatumValute. Example: Odgoda
                        ' 15 gives a due date 15 days after the invoice date.
                        mPoreznoOslobodjenje = dtGlava.Rows(0).Item("Odgoda")
                    End If
                Else
                    mNijeUsuspdv = True
                    mHasPOS = True
                    mpost = dtGlava.Rows(0).Item("Kupac")
                    ' Unlike the Adresar lookup, this one filters by the selected mMT as well as
                    ' the ID. Its address label uses ml_string key 17.
                    dtGlava = SelectResult("Select Naziv,Adresa,Ptt,Grad,MB,PB from AdresarEvidencijski where ID=" & mpost & " and MT=" & mMT, Nothing, True)
                    If dtGlava.Rows.Count > 0 Then
                        mdid = ml_string(5131, "Kupac: ") & dtGlava.Rows(0).Item("Naziv")
                        mAdresa = ml_string(17, "Adresa:") & dtGlava.Rows(0).Item("Adresa")
                        mPtt = ml_string(5133, "Grad: ") & dtGlava.Rows(0).Item("PTT") & " " & dtGlava.Rows(0).Item("Grad")
                        mmbupniv = ml_string(5127, "MB: ") & dtGlava.Rows(0).Item("MB")
                        spupniv = ml_string(5128, "OIB: ") & dtGlava.Rows(0).Item("PB")
                    End If
                End If
            Else
                ' With no customer, the customer lines stay empty and the first report branch
                ' runs.
                mNijeUsuspdv = False
                mHasPOS = True
            End If

            ' Line items are joined to their taxes on id and brstavke. The pdv set holds
            ' RacuniPorezi/MPRPorezi rows with vrstaporeza 0, and the pp set holds rows with
            ' vrstaporeza 1. These are placed side by side, so each item row carries both tax
            ' kinds as columns. Items without tax rows still appear, with null tax columns, and
            ' ORDER BY BrStavke sets the print order.
            If rbNezakljuceni.Checked = True Then dtStavke = SelectResult(" select racunis.id as IDStavke,racunis.brstavke,racunis.nazivartikla,racunis.kolicina, " & _
                                                     " racunis.MPC,racunis.Iznos as IznosStavke, porezi.pdvid as PorezID,porezi.pdvosn as Osnovica,porezi.pdvstopa as Stopa, " & _
                                                     " racunis.popust, racunis.ambalaza, " & _
                                                     " porezi.pdviznosporeza as IznosPoreza, porezi.ppid,porezi.pposn,porezi.ppstopa, " & _
                                                     "porezi.ppiznosporeza, racunis.opis1 + racunis.opis2 + racunis.opis3 + racunis.opis4 + racunis.opis5 as Opis " & _
                                                     " from racunis " & _
                                                     " Left Join  " & _
                                                     "(select pdv.id,pdv.brstavke,pdv.pdvid,pdv.pdvosn,pdv.pdvstopa,pdv.pdviznosporeza, " & _
                                                     " pp.ppid,pp.pposn,pp.ppstopa,pp.ppiznosporeza from  " & _
                                                     "(select RacuniPorezi.id,RacuniPorezi.brstavke, RacuniPorezi.porezid as pdvid, " & _
                                                     " RacuniPorezi.osnovica as pdvosn,RacuniPorezi.stopa as pdvstopa, " & _
                                                     " RacuniPorezi.iznosporeza as pdviznosporeza " & _
                                                     " from RacuniPorezi where RacuniPorezi.vrstaporeza=0)pdv " & _
                                                     " Left Join " & _
                                                     " (select RacuniPorezi.id,RacuniPorezi.brstavke, RacuniPorezi.porezid as ppid, " & _
                                                     " RacuniPorezi.osnovica as pposn,RacuniPorezi.stopa as ppstopa, RacuniPorezi.iznosporeza as ppiznosporeza " & _
                                                     " from RacuniPorezi where RacuniPorezi.vrstaporeza=1)pp  " & _
                                                     "on pdv.id=pp.id and pdv.brstavke=pp.brstavke)porezi  " & _
                                                     "on racunis.id=porezi.id and racunis.brstavke=porezi.brstavke " & _
                                                     " where racunis.ID = " & mReceiptID & " ORDER BY racunis.BrStavke ", Nothing, True) _
            Else dtStavke = SelectResult(" select MPRStavke.id as IDStavke,MPRStavke.brstavke,MPRStavke.nazivartikla,MPRStavke.kolicina, " & _
                                                      " MPRStavke.MPC,MPRStavke.Iznos as IznosStavke, porezi.pdvid as PorezID,porezi.pdvosn as Osnovica,porezi.pdvstopa as Stopa, " & _
                                               " MPRStavke.popust, MPRStavke.ambalaza, " & _
                                                      " porezi.pdviznosporeza as IznosPoreza, porezi.ppid,porezi.pposn,porezi.ppstopa, " & _
                                                      "porezi.ppiznosporeza, MPRStavke.opis1 + MPRStavke.opis2 + MPRStavke.opis3 + MPRStavke.opis4 + MPRStavke.opis5 as Opis " & _
                                                      " from MPRStavke " & _
                                                      " Left Join  " & _
                                                      "(select pdv.id,pdv.brstavke,pdv.pdvid,pdv.pdvosn,pdv.pdvstopa,pdv.pdviznosporeza, " & _
                                                      " pp.ppid,pp.pposn,pp.ppstopa,pp.ppiznosporeza from  " & _
                                                      "(select MPRPorezi.id,MPRPorezi.brstavke, MPRPorezi.porezid as pdvid, " & _
                                                      " MPRPorezi.osnovica as pdvosn,MPRPorezi.stopa as pdvstopa, " & _
                                                      " MPRPorezi.iznosporeza as pdviznosporeza " & _
                                                      " from MPRPorezi where MPRPorezi.vrstaporeza=0)pdv " & _
                                                      " Left Join " & _
                                                      " (select MPRPorezi.id,MPRPorezi.brstavke, MPRPorezi.porezid as ppid, " & _
                                                      " MPRPorezi.osnovica as pposn,MPRPorezi.stopa as ppstopa, MPRPorezi.iznosporeza as ppiznosporeza " & _
                                                      " from MPRPorezi where MPRPorezi.vrstaporeza=1)pp  " & _
                                                      "on pdv.id=pp.id and pdv.brstavke=pp.brstavke)porezi  " & _
                                                      "on MPRStavke.id=porezi.id and MPRStavke.brstavke=porezi.brstavke " & _
                                                      " where MPRStavke.ID = " & mReceiptID & " ORDER BY MPRStavke.BrStavke ", Nothing, True)


            ' Returns one row per payment, with its VrstePlacanja name and amount, for the
            ' subrptplacanjenaracunu subreport. The LEFT join keeps payments whose type has no
            ' VrstePlacanja row, with a null name.
            If rbNezakljuceni.Checked = True Then dtPlacanja = SelectResult("Select Naziv as NazivPlacanja,Iznos as IznosPlacanja from RacuniP LEFT Join VrstePlacanja on RacuniP.IDPlacanja=VrstePlacanja.ID where RacuniP.ID=" & mReceiptID, Nothing, True) _
                Else dtPlacanja = SelectResult("Select Naziv as NazivPlacanja,Iznos as IznosPlacanja from MPRPlacanja LEFT Join VrstePlacanja on MPRPlacanja.IDPlacanja=VrstePlacanja.ID where MPRPlacanja.ID=" & mReceiptID, Nothing, True)

            ' Sums taxes per kind and rate for the subrptporezi subreport. Example: two rows of
            ' kind 0 at rate 25, with bases 10 and 20 and taxes 2.5 and 5, give one row with Osn
            ' 30 and Izn 7.5.
            If rbNezakljuceni.Checked = True Then dtPorezi = SelectResult("select VrstaPoreza, Stopa, Sum(Osnovica) as Osn,Sum(IznosPoreza) as Izn from RacuniPorezi where ID=" & mReceiptID & " group by VrstaPoreza,Stopa order by Vrstaporeza,Stopa", Nothing, True) _
                Else dtPorezi = SelectResult("select VrstaPoreza, Stopa, Sum(Osnovica) as Osn,Sum(IznosPoreza) as Izn from MPRPorezi where ID=" & mReceiptID & " group by VrstaPoreza,Stopa order by Vrstaporeza,Stopa", Nothing, True)

            Dim dtLogo As DataTable = Nothing
            ' Only one logo setting drives the query: LogoNaDok is checked first, and
            ' LogoDokPlusTekst only when LogoNaDok is off. When neither is "1", dtLogo stays
            ' Nothing.
            If GetSetting("Bratenex", "OM", "LogoNaDok", "0") = "1" Then
                dtLogo = SelectResult("Select Logo from Config", Nothing, True)
                ' The Logo bytes are decoded as ASCII only to measure their length. A decoded
                ' length of exactly 4 clears dtLogo, which later hides the logo header. An empty
                ' Config table makes Rows(0) fail into the Catch.
                Dim Logo As String = New System.Text.ASCIIEncoding().GetString(DirectCast(dtLogo.Rows(0).Item("Logo"), Byte()))
                If Len(Logo) = 4 Then dtLogo = Nothing
            ElseIf GetSetting("Bratenex", "OM", "LogoDokPlusTekst", "0") = "1" Then
                dtLogo = SelectResult("Select Logo from Config", Nothing, True)
                Dim LogoTekst As String = New System.Text.ASCIIEncoding().GetString(DirectCast(dtLogo.Rows(0).Item("Logo"), Byte()))
                If Len(LogoTekst) = 4 Then dtLogo = Nothing
            End If

            ' Exactly one branch runs, as traced at the customer block. This branch prints ZKI,
            ' JIR and Paragon, leaves ImeOperatera blank and uses the single copy title.
            If mHasPOS Then
                Dim rd0 As New rptRacuniKopija
                ' The subreports get their tables before the main SetDataSource, and the viewer is
                ' bound to rd0 before the parameters are set.
                rd0.Subreports("subrptplacanjenaracunu").SetDataSource(dtPlacanja)
                rd0.Subreports("subrptporezi").SetDataSource(dtPorezi)
                rd0.Subreports("subrptRacuniKopijaLogoDok").SetDataSource(dtLogo)

                rd0.SetDataSource(dtStavke)
                frmCR.CrystalReportViewer1.ReportSource = rd0
                ' Column and caption labels go through ml_string with a numeric key and a default
                ' text. Both branches use the same keys.
                rd0.SetParameterValue("mMT", ml_string(55, "Mjesto troška:"))
                rd0.SetParameterValue("mFiskalniBrRN", ml_string(6642, "Fiskalni broj računa:"))
                rd0.SetParameterValue("mBlagajna", ml_string(2151, "Blagajna:"))
                rd0.SetParameterValue("mDatum", ml_string(96, "Datum:"))
                rd0.SetParameterValue("mDatumIsporuke", ml_string(1628, "Datum isporuke:"))
                rd0.SetParameterValue("mDatumDospijeca", ml_string(5988, "Datum dospijeća:"))
                rd0.SetParameterValue("mDjelatnik", ml_string(1681, "Djelatnik:"))
                rd0.SetParameterValue("mRB", ml_string(6643, "rb"))
                rd0.SetParameterValue("mNazivArtikla", ml_string(6644, "naziv artikla"))
                rd0.SetParameterValue("mKolicina", ml_string(6645, "količina"))
                rd0.SetParameterValue("mPopust", ml_string(6646, "popust %"))
                rd0.SetParameterValue("mMPC", ml_string(6647, "mpc"))
                rd0.SetParameterValue("mAmbalaza", ml_string(6648, "ambalaža"))
                rd0.SetParameterValue("mOsnovica", ml_string(6649, "osnovica"))
                rd0.SetParameterValue("mStopa", ml_string(2893, "stopa"))
                rd0.SetParameterValue("mIznosPoreza", ml_string(6650, "iznos poreza"))
                rd0.SetParameterValue("mIznos", ml_string(6651, "iznos"))
                rd0.SetParameterValue("mUkupanIznosStavki", ml_string(6652, "ukupan iznos stavki:"))
                rd0.SetParameterValue("mPopustNaCijeliRN", ml_string(6653, "popust na cijeli račun %:"))
                rd0.SetParameterValue("mIznosPopustaNaCijeliRN", ml_string(6654, "iznos popusta na cijeli račun:"))
                rd0.SetParameterValue("mUkupanIznos", ml_string(6655, "ukupan iznos:"))
                rd0.SetParameterValue("mFakturirao", ml_string(6656, "fakturirao:"))
                ' Two settings choose the header mode. IspisiNazivFirmeNaA4 "1" with
                ' LogoDokPlusTekst "0" hides both PageHeaderSection5 and Section2 and fills the
                ' company fields. "0" with "1" shows PageHeaderSection5 and fills the same fields.
                ' Any other pair sets every company parameter to "".
                If GetSetting("Bratenex", "OM", "IspisiNazivFirmeNaA4", "1") = "1" And GetSetting("Bratenex", "OM", "LogoDokPlusTekst", "0") = "0" Then
                    rd0.PageHeaderSection5.SectionFormat.EnableSuppress = True
                    rd0.Section2.SectionFormat.EnableSuppress = True
                    ' The company name, address, phone, fax, giro, MB, OIB, IBAN and SWIFT values
                    ' are not declared in this method and are passed as they are.
                    rd0.SetParameterValue("NazivKorisnika", mNazivKorisnika)
                    rd0.SetParameterValue("AdresaKorisnika", mAdresaKorisnika)
                    rd0.SetParameterValue("Tel", mTelefon)
                    rd0.SetParameterValue("Fax", mFax)
                    rd0.SetParameterValue("Ziro", mZiro)
                    rd0.SetParameterValue("MB", mMB)
                    rd0.SetParameterValue("OIB", mOIB)
                    rd0.SetParameterValue("mTel", ml_string(89, "Telefon:"))
                    rd0.SetParameterValue("mFax", ml_string(23, "Fax:"))
                    rd0.SetParameterValue("mZiro", ml_string(1298, "Žiro račun:"))
                    rd0.SetParameterValue("mMB", ml_string(3393, "MB:"))
                    rd0.SetParameterValue("mOIB", ml_string(15, "OIB:"))
                    rd0.SetParameterValue("mIban", ml_string(1295, "IBAN:"))
                    rd0.SetParameterValue("mSwift", ml_string(4211, "SWIFT:"))
                    ' Up to three IBANs are joined with commas, and empty extras are skipped.
                    ' Example: mIban "A", mIban2 "" and mIban3 "C" give "A,C". SWIFT codes are
                    ' joined the same way.
                    rd0.SetParameterValue("Iban", mIban & IIf(Len(mIban2) > 0, "," & mIban2, "") & IIf(Len(mIban3) > 0, "," & mIban3, ""))
                    rd0.SetParameterValue("Swift", mSwift & IIf(Len(mSwift2) > 0, "," & mSwift2, "") & IIf(Len(mSwift3) > 0, "," & mSwift3, ""))
                ElseIf GetSetting("Bratenex", "OM", "IspisiNazivFirmeNaA4", "1") = "0" And GetSetting("Bratenex", "OM", "LogoDokPlusTekst", "0") = "1" Then
                    rd0.PageHeaderSection5.SectionFormat.EnableSuppress = False
                    rd0.Section2.SectionFormat.EnableSuppress = True
                    rd0.SetParameterValue("NazivKorisnika", mNazivKorisnika)
                    rd0.SetParameterValue("AdresaKorisnika", mAdresaKorisnika)
                    rd0.SetParameterValue("Tel", mTelefon)
                    rd0.SetParameterValue("Fax", mFax)
                    rd0.SetParameterValue("Ziro", mZiro)
                    rd0.SetParameterValue("MB", mMB)
                    rd0.SetParameterValue("OIB", mOIB)
                    rd0.SetParameterValue("mTel", ml_string(89, "Telefon:"))
                    rd0.SetParameterValue("mFax", ml_string(23, "Fax:"))
                    rd0.SetParameterValue("mZiro", ml_string(1298, "Žiro račun:"))
                    rd0.SetParameterValue("mMB", ml_string(3393, "MB:"))
                    rd0.SetParameterValue("mOIB", ml_string(15, "OIB:"))
                    rd0.SetParameterValue("mIban", ml_string(1295, "IBAN:"))
                    rd0.SetParameterValue("mSwift", ml_string(4211, "SWIFT:"))
                    rd0.SetParameterValue("Iban", mIban & IIf(Len(mIban2) > 0, "," & mIban2, "") & IIf(Len(mIban3) > 0, "," & mIban3, ""))
                    rd0.SetParameterValue("Swift", mSwift & IIf(Len(mSwift2) > 0, "," & mSwift2, "") & IIf(Len(mSwift3) > 0, "," & mSwift3, ""))
                Else
                    rd0.SetParameterValue("NazivKorisnika", "")
                    rd0.SetParameterValue("AdresaKorisnika", "")
                    rd0.SetParameterValue("Tel", "")
                    rd0.SetParameterValue("Fax", "")
                    rd0.SetParameterValue("Ziro", "")
                    rd0.SetParameterValue("MB", "")
                    rd0.SetParameterValue("OIB", "")
                    rd0.SetParameterValue("mTel", "")
                    rd0.SetParameterValue("mFax", "")
                    rd0.SetParameterValue("mZiro", "")
                    rd0.SetParameterValue("mMB", "")
                    rd0.SetParameterValue("mOIB", "")
                    rd0.SetParameterValue("mIban", "")
                    rd0.SetParameterValue("mSwift", "")
                    rd0.SetParameterValue("Iban", "")
                    rd0.SetParameterValue("Swift", "")
                End If
                ' The memorandum step runs after the header mode and overrides it: it hides
                ' PageHeaderSection5 and shows Section2. Each height setting, default "2", is
                ' multiplied by 566.929133858, so "2" gives about 1133.86. A non-numeric setting
                ' makes Convert.ToInt32 throw into the Catch. With the setting off, Section2 is
                ' hidden and the page footer height is 0.
                If GetSetting("Bratenex", "OM", "IspisNaMemorandum", "0") = "1" Then
                    rd0.PageHeaderSection5.SectionFormat.EnableSuppress = True
                    rd0.Section2.SectionFormat.EnableSuppress = False
                    rd0.Section2.Height = Convert.ToInt32(GetSetting("Bratenex", "OM", "VisinaMemoranduma", "2")) * 566.929133858
                    rd0.PageFooterSection2.Height = Convert.ToInt32(GetSetting("Bratenex", "OM", "VisinaMemorandumaFooter", "2")) * 566.929133858

                Else
                    rd0.Section2.SectionFormat.EnableSuppress = True
                    rd0.PageFooterSection2.Height = 0
                End If

                ' This check runs last. With either logo setting on, PageHeaderSection5 then
                ' depends only on dtLogo: shown when it holds the Config row, hidden when it is
                ' Nothing, even if an earlier step hid or showed it.
                If GetSetting("Bratenex", "OM", "LogoNaDok", "0") = "1" Or GetSetting("Bratenex", "OM", "LogoDokPlusTekst", "0") = "1" Then
                    If IsNothing(dtLogo) Then
                        rd0.PageHeaderSection5.SectionFormat.EnableSuppress = True
                    Else
                        rd0.PageHeaderSection5.SectionFormat.EnableSuppress = False
                    End If
                End If
                rd0.SetParameterValue("MT", mNazivMT)
                ' The info line joins a label with the application's major, minor and build
                ' version, the computer name, the current user name and the current time.
                rd0.SetParameterValue("rptInfo", ml_string(5135, " SmartPOS Ver:") & My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor & "." & My.Application.Info.Version.Build & ", " & My.Computer.Name & ", " & My.User.Name & ", " & Format(Date.Now, "dd.MM.yyyy HH:mm:ss"))

                'Nastavak setiranja paramtera od vrha
                rd0.SetParameterValue("Blagajna", mNazivKasa)
                ' The cost centre's postal code and town come before the formatted invoice date,
                ' separated by a comma.
                rd0.SetParameterValue("Datum", mOIBkupca2 & "," & Format(mdatum, "dd.MM.yyyy HH:mm:ss"))
                ' Adds mPoreznoOslobodjenje days to mdatum. 0 prints the invoice date, and 30
                ' prints the date 30 days later. The format drops the time part.
                rd0.SetParameterValue("DatumValute", Format(mdatum.AddDays(mPoreznoOslobodjenje), "dd.MM.yyyy"))
                rd0.SetParameterValue("DatumIsporuke", Format(mdatum, "dd.MM.yyyy HH:mm:ss"))
                ' Joins receipt number, cost centre and register. Example: 125, 2 and 1 give
                ' "125-2-1".
                rd0.SetParameterValue("Broj", mBrRacuna & "-" & mMT & "-" & mKasa)
                rd0.SetParameterValue("NazivKupca", mdid)
                rd0.SetParameterValue("AdresaKupca", mAdresa)
                rd0.SetParameterValue("GradKupca", mPtt)
                rd0.SetParameterValue("MBKupca", mmbupniv)
                rd0.SetParameterValue("OIBKupca", spupniv)
                rd0.SetParameterValue("Djelatnik", mBlagajnik)
                ' NijeUSusPDV is blanked first, so it stays empty unless mSUSPDV is 0.
                rd0.SetParameterValue("NijeUSusPDV", "")
                ' In this branch, True marks a customer from AdresarEvidencijski and False a
                ' receipt without a customer. The two cases differ only in the R1 and NapomenaR2
                ' texts.
                If mNijeUsuspdv = True Then
                    rd0.SetParameterValue("ImeOperatera", "")
                    ' mSUSPDV and mR12 are not declared in this method. When mSUSPDV is 0, the
                    ' not-in-VAT text is printed, with wording chosen by Prije_01072013.
                    If mSUSPDV = 0 Then
                        If Prije_01072013 = True Then
                            rd0.SetParameterValue("NijeUSusPDV", ml_string(5136, "Obveznik nije u sustavu PDV-a sukladno članku 22.st.1. Zakona o PDV-u"))
                        Else
                            rd0.SetParameterValue("NijeUSusPDV", ml_string(5137, "Poduzetnik nije u sustavu PDV-a prema čl. 90. Zakona o PDV-u, PDV nije obračunat"))
                        End If
                    End If
                    ' Before the cutoff, R1 is the ml_string "R - 1" text. After it, mR12 equal to
                    ' 2 prints "R - 2" with the note; any other value leaves both blank.
                    If Prije_01072013 = True Then
                        rd0.SetParameterValue("R1", ml_string(5158, "R - 1"))
                        rd0.SetParameterValue("NapomenaR2", "")
                    Else
                        If mR12 = 2 Then
                            rd0.SetParameterValue("R1", ml_string(5159, "R - 2"))
                            rd0.SetParameterValue("NapomenaR2", ml_string(5138, "Obračun prema naplaćenoj naknadi, po čl.197 st.4 Pravilnika o PDV-u"))
                        Else
                            rd0.SetParameterValue("R1", "")
                            rd0.SetParameterValue("NapomenaR2", "")
                        End If
                    End If
                    rd0.SetParameterValue("VrstaRacuna", ml_string(5139, "KOPIJA RAČUNA"))
                Else
                    rd0.SetParameterValue("ImeOperatera", "")
                    If mSUSPDV = 0 Then
                        If Prije_01072013 = True Then
                            rd0.SetParameterValue("NijeUSusPDV", ml_string(5136, "Obveznik nije u sustavu PDV-a sukladno članku 22.st.1. Zakona o PDV-u"))
                        Else
                            rd0.SetParameterValue("NijeUSusPDV", ml_string(5137, "Poduzetnik nije u sustavu PDV-a prema čl. 90. Zakona o PDV-u, PDV nije obračunat"))
                        End If
                    End If
                    ' Without a customer, "R - 1" is passed as a literal before the cutoff. After
                    ' the cutoff, R1 and NapomenaR2 are blank whatever mR12 holds.
                    If Prije_01072013 = True Then
                        rd0.SetParameterValue("R1", "R - 1")
                        rd0.SetParameterValue("NapomenaR2", "")
                    End If
                    If Prije_01072013 = False Then
                        If mR12 = 2 Then
                            rd0.SetParameterValue("R1", "")
                            rd0.SetParameterValue("NapomenaR2", "")
                        Else
                            rd0.SetParameterValue("R1", "")
                            rd0.SetParameterValue("NapomenaR2", "")
                        End If
                    End If
                    rd0.SetParameterValue("VrstaRacuna", ml_string(5139, "KOPIJA RAČUNA"))
                End If
                ' When BezPoreza was set, the exemption description comes from PDVOslobodjenja by
                ' the header's PDVOslID, or "" if no row matches. mbrugovora is filled only on the
                ' Adresar path, which never reaches this branch, so it is always "" here.
                If mObveznikPdv = True Then
                    Dim dtPO As DataTable
                    dtPO = SelectResult("Select Opis from PDVOslobodjenja where ID=" & mPorezID, Nothing, True)
                    Dim mOpis As String = ""
                    If dtPO.Rows.Count > 0 Then mOpis = dtPO.Rows(0).Item("Opis")
                    rd0.SetParameterValue("BezPoreza", mOpis)
                    rd0.SetParameterValue("BrojUgovora", mbrugovora)
                Else
                    rd0.SetParameterValue("BezPoreza", "")
                    rd0.SetParameterValue("BrojUgovora", "")
                End If
                ' VisiblePorezi is 1 when the grouped tax query returned any row, otherwise 0.
                If dtPorezi.Rows.Count > 0 Then rd0.SetParameterValue("VisiblePorezi", 1) Else rd0.SetParameterValue("VisiblePorezi", 0)
                rd0.SetParameterValue("Footer1", mfootereins1)
                rd0.SetParameterValue("Footer2", mfootereins2)
                rd0.SetParameterValue("Footer3", mfootereins3)
                rd0.SetParameterValue("PopustRacun", mPopust)
                rd0.SetParameterValue("PodaciORegi", mDatumLogo)
                ' Each fiscal code gets its label only when non-empty, so an empty ZKI, JIR or
                ' Paragon prints nothing in that field.
                rd0.SetParameterValue("ZKI", IIf(mZKI <> "", ml_string(5160, "ZKI: ") & mZKI, ""))
                rd0.SetParameterValue("JIR", IIf(mJIR <> "", ml_string(5161, "JIR: ") & mJIR, ""))
                rd0.SetParameterValue("Paragon", IIf(mParagon <> "", ml_string(5162, "Paragon: ") & mParagon, ""))
                ' The recipient name and the phone from the "¤" lookup are joined by a space.
                ' Without a phone, the name ends in a trailing space.
                rd0.SetParameterValue("NazivKupcaNap", mNazivKupacNap & " " & mpupniv)
                rd0.SetParameterValue("AdresaKupcaNap", mAdresaKupacNap)
                rd0.SetParameterValue("GradKupcaNap", mPostaNap)
                rd0.SetParameterValue("OIBKupcaNap", mOIBkupcaNap)
                rd0.SetParameterValue("NapomenaKupacNap", mNapomenaKupacNap)
                rd0.SetParameterValue("Napomena", mNapomena)
                ' ShowDialog blocks until the preview closes. The report is then unbound from
                ' frmCR's viewer before Close and Dispose, so the form no longer refers to the
                ' disposed document.
                frmCR.WindowState = FormWindowState.Maximized
                frmCR.ShowDialog()
                frmCR.CrystalReportViewer1.ReportSource = Nothing
                rd0.Close()
                rd0.Dispose()
            ElseIf mImaKupca Then
                Dim rd0 As New rptRacuniKopija
                rd0.Subreports("subrptplacanjenaracunu").SetDataSource(dtPlacanja)
                rd0.Subreports("subrptporezi").SetDataSource(dtPorezi)
                rd0.Subreports("subrptRacuniKopijaLogoDok").SetDataSource(dtLogo)
                rd0.SetDataSource(dtStavke)
                frmCR.CrystalReportViewer1.ReportSource = rd0
                rd0.SetParameterValue("mMT", ml_string(55, "Mjesto troška:"))
                rd0.SetParameterValue("mFiskalniBrRN", ml_string(6642, "Fiskalni broj računa:"))
                rd0.SetParameterValue("mBlagajna", ml_string(2151, "Blagajna:"))
                rd0.SetParameterValue("mDatum", ml_string(96, "Datum:"))
                rd0.SetParameterValue("mDatumIsporuke", ml_string(1628, "Datum isporuke:"))
                rd0.SetParameterValue("mDatumDospijeca", ml_string(5988, "Datum dospijeća:"))
                rd0.SetParameterValue("mDjelatnik", ml_string(1681, "Djelatnik:"))
                rd0.SetParameterValue("mRB", ml_string(6643, "rb"))
                rd0.SetParameterValue("mNazivArtikla", ml_string(6644, "naziv artikla"))
                rd0.SetParameterValue("mKolicina", ml_string(6645, "količina"))
                rd0.SetParameterValue("mPopust", ml_string(6646, "popust %"))
                rd0.SetParameterValue("mMPC", ml_string(6647, "mpc"))
                rd0.SetParameterValue("mAmbalaza", ml_string(6648, "ambalaža"))
                rd0.SetParameterValue("mOsnovica", ml_string(6649, "osnovica"))
                rd0.SetParameterValue("mStopa", ml_string(2893, "stopa"))
                rd0.SetParameterValue("mIznosPoreza", ml_string(6650, "iznos poreza"))
                rd0.SetParameterValue("mIznos", ml_string(6651, "iznos"))
                rd0.SetParameterValue("mUkupanIznosStavki", ml_string(6652, "ukupan iznos stavki:"))
                rd0.SetParameterValue("mPopustNaCijeliRN", ml_string(6653, "popust na cijeli račun %:"))
                rd0.SetParameterValue("mIznosPopustaNaCijeliRN", ml_string(6654, "iznos popusta na cijeli račun:"))
                rd0.SetParameterValue("mUkupanIznos", ml_string(6655, "ukupan iznos:"))
                rd0.SetParameterValue("mFakturirao", ml_string(6656, "fakturirao:"))
                ' Same header-mode, memorandum and logo steps as in the first branch, in the same
                ' order, so the later steps still override the earlier ones.
                If GetSetting("Bratenex", "OM", "IspisiNazivFirmeNaA4", "1") = "1" And GetSetting("Bratenex", "OM", "LogoDokPlusTekst", "0") = "0" Then
                    rd0.PageHeaderSection5.SectionFormat.EnableSuppress = True
                    rd0.Section2.SectionFormat.EnableSuppress = True
                    rd0.SetParameterValue("NazivKorisnika", mNazivKorisnika)
                    rd0.SetParameterValue("AdresaKorisnika", mAdresaKorisnika)
                    rd0.SetParameterValue("Tel", mTelefon)
                    rd0.SetParameterValue("Fax", mFax)
                    rd0.SetParameterValue("Ziro", mZiro)
                    rd0.SetParameterValue("MB", mMB)
                    rd0.SetParameterValue("OIB", mOIB)
                    rd0.SetParameterValue("mTel", ml_string(89, "Telefon:"))
                    rd0.SetParameterValue("mFax", ml_string(23, "Fax:"))
                    rd0.SetParameterValue("mZiro", ml_string(1298, "Žiro račun:"))
                    rd0.SetParameterValue("mMB", ml_string(3393, "MB:"))
                    rd0.SetParameterValue("mOIB", ml_string(15, "OIB:"))
                    rd0.SetParameterValue("mIban", ml_string(1295, "IBAN:"))
                    rd0.SetParameterValue("mSwift", ml_string(4211, "SWIFT:"))
                    rd0.SetParameterValue("Iban", mIban & IIf(Len(mIban2) > 0, "," & mIban2, "") & IIf(Len(mIban3) > 0, "," & mIban3, ""))
                    rd0.SetParameterValue("Swift", mSwift & IIf(Len(mSwift2) > 0, "," & mSwift2, "") & IIf(Len(mSwift3) > 0, "," & mSwift3, ""))
                ElseIf GetSetting("Bratenex", "OM", "IspisiNazivFirmeNaA4", "1") = "0" And GetSetting("Bratenex", "OM", "LogoDokPlusTekst", "0") = "1" Then
                    rd0.PageHeaderSection5.SectionFormat.EnableSuppress = False
                    rd0.Section2.SectionFormat.EnableSuppress = True
                    rd0.SetParameterValue("NazivKorisnika", mNazivKorisnika)
                    rd0.SetParameterValue("AdresaKorisnika", mAdresaKorisnika)
                    rd0.SetParameterValue("Tel", mTelefon)
                    rd0.SetParameterValue("Fax", mFax)
                    rd0.SetParameterValue("Ziro", mZiro)
                    rd0.SetParameterValue("MB", mMB)
                    rd0.SetParameterValue("OIB", mOIB)
                    rd0.SetParameterValue("mTel", ml_string(89, "Telefon:"))
                    rd0.SetParameterValue("mFax", ml_string(23, "Fax:"))
                    rd0.SetParameterValue("mZiro", ml_string(1298, "Žiro račun:"))
                    rd0.SetParameterValue("mMB", ml_string(3393, "MB:"))
                    rd0.SetParameterValue("mOIB", ml_string(15, "OIB:"))
                    rd0.SetParameterValue("mIban", ml_string(1295, "IBAN:"))
                    rd0.SetParameterValue("mSwift", ml_string(4211, "SWIFT:"))
                    rd0.SetParameterValue("Iban", mIban & IIf(Len(mIban2) > 0, "," & mIban2, "") & IIf(Len(mIban3) > 0, "," & mIban3, ""))
                    rd0.SetParameterValue("Swift", mSwift & IIf(Len(mSwift2) > 0, "," & mSwift2, "") & IIf(Len(mSwift3) > 0, "," & mSwift3, ""))
                Else
                    rd0.SetParameterValue("NazivKorisnika", "")
                    rd0.SetParameterValue("AdresaKorisnika", "")
                    rd0.SetParameterValue("Tel", "")
                    rd0.SetParameterValue("Fax", "")
                    rd0.SetParameterValue("Ziro", "")
                    rd0.SetParameterValue("MB", "")
                    rd0.SetParameterValue("OIB", "")
                    rd0.SetParameterValue("mTel", "")
                    rd0.SetParameterValue("mFax", "")
                    rd0.SetParameterValue("mZiro", "")
                    rd0.SetParameterValue("mMB", "")
                    rd0.SetParameterValue("mOIB", "")
                    rd0.SetParameterValue("mIban", "")
                    rd0.SetParameterValue("mSwift", "")
                    rd0.SetParameterValue("Iban", "")
                    rd0.SetParameterValue("Swift", "")
                End If
                If GetSetting("Bratenex", "OM", "IspisNaMemorandum", "0") = "1" Then
                    rd0.PageHeaderSection5.SectionFormat.EnableSuppress = True
                    rd0.Section2.SectionFormat.EnableSuppress = False
                    rd0.Section2.Height = Convert.ToInt32(GetSetting("Bratenex", "OM", "VisinaMemoranduma", "2")) * 566.929133858
                    rd0.PageFooterSection2.Height = Convert.ToInt32(GetSetting("Bratenex", "OM", "VisinaMemorandumaFooter", "2")) * 566.929133858
                Else
                    rd0.Section2.SectionFormat.EnableSuppress = True
                    rd0.PageFooterSection2.Height = 0
                End If

                If GetSetting("Bratenex", "OM", "LogoNaDok", "0") = "1" Or GetSetting("Bratenex", "OM", "LogoDokPlusTekst", "0") = "1" Then
                    If IsNothing(dtLogo) Then
                        rd0.PageHeaderSection5.SectionFormat.EnableSuppress = True
                    Else
                        rd0.PageHeaderSection5.SectionFormat.EnableSuppress = False
                    End If
                End If
                rd0.SetParameterValue("MT", mNazivMT)
                rd0.SetParameterValue("rptInfo", ml_string(5135, " SmartPOS Ver:") & My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor & "." & My.Application.Info.Version.Build & ", " & My.Computer.Name & ", " & My.User.Name & ", " & Format(Date.Now, "dd.MM.yyyy HH:mm:ss"))
                rd0.SetParameterValue("Blagajna", mNazivKasa)
                ' Date, due date, number and customer values are filled exactly as in the first
                ' branch.
                rd0.SetParameterValue("Datum", mOIBkupca2 & "," & Format(mdatum, "dd.MM.yyyy HH:mm:ss"))
                rd0.SetParameterValue("DatumValute", Format(mdatum.AddDays(mPoreznoOslobodjenje), "dd.MM.yyyy"))
                rd0.SetParameterValue("DatumIsporuke", Format(mdatum, "dd.MM.yyyy HH:mm:ss"))
                rd0.SetParameterValue("Broj", mBrRacuna & "-" & mMT & "-" & mKasa)
                rd0.SetParameterValue("NazivKupca", mdid)
                rd0.SetParameterValue("AdresaKupca", mAdresa)
                rd0.SetParameterValue("GradKupca", mPtt)
                rd0.SetParameterValue("MBKupca", mmbupniv)
                rd0.SetParameterValue("OIBKupca", spupniv)
                rd0.SetParameterValue("Djelatnik", mBlagajnik)
                ' Unlike the first branch, the operator name is also passed as ImeOperatera.
                rd0.SetParameterValue("ImeOperatera", mBlagajnik)
                If dtPorezi.Rows.Count > 0 Then rd0.SetParameterValue("VisiblePorezi", 1) Else rd0.SetParameterValue("VisiblePorezi", 0)
                ' Here mbrugovora holds the labelled contract number when the Adresar row was
                ' found.
                If mObveznikPdv = True Then
                    Dim dtPO As DataTable
                    dtPO = SelectResult("Select Opis from PDVOslobodjenja where ID=" & mPorezID, Nothing, True)
                    Dim mOpis As String = ""
                    If dtPO.Rows.Count > 0 Then mOpis = dtPO.Rows(0).Item("Opis")
                    rd0.SetParameterValue("BezPoreza", mOpis)
                    rd0.SetParameterValue("BrojUgovora", mbrugovora)
                Else
                    rd0.SetParameterValue("BezPoreza", "")
                    rd0.SetParameterValue("BrojUgovora", "")
                End If
                ' NijeUSusPDV is set in both cases here, with the same texts as in the first
                ' branch.
                If mSUSPDV = 0 Then
                    If Prije_01072013 = True Then
                        rd0.SetParameterValue("NijeUSusPDV", ml_string(5136, "Obveznik nije u sustavu PDV-a sukladno članku 22.st.1. Zakona o PDV-u"))
                    Else
                        rd0.SetParameterValue("NijeUSusPDV", ml_string(5137, "Poduzetnik nije u sustavu PDV-a prema čl. 90. Zakona o PDV-u, PDV nije obračunat"))
                    End If
                Else
                    rd0.SetParameterValue("NijeUSusPDV", "")
                End If
                rd0.SetParameterValue("Footer1", mfootereins1)
                rd0.SetParameterValue("Footer2", mfootereins2)
                rd0.SetParameterValue("Footer3", mfootereins3)
                rd0.SetParameterValue("PopustRacun", mPopust)
                rd0.SetParameterValue("PodaciORegi", mDatumLogo)
                ' R labels follow the rule used for a customer in the first branch: "R - 1" before
                ' the cutoff, and after it "R - 2" with the note only when mR12 is 2.
                If Prije_01072013 = True Then
                    rd0.SetParameterValue("R1", ml_string(5158, "R - 1"))
                    rd0.SetParameterValue("NapomenaR2", "")
                End If
                If Prije_01072013 = False Then
                    If mR12 = 2 Then
                        rd0.SetParameterValue("R1", ml_string(5159, "R - 2"))
                        rd0.SetParameterValue("NapomenaR2", ml_string(5138, "Obračun prema naplaćenoj naknadi, po čl.197 st.4 Pravilnika o PDV-u"))
                    Else
                        rd0.SetParameterValue("R1", "")
                        rd0.SetParameterValue("NapomenaR2", "")
                    End If

                End If
                ' The title joins the "KOPIJA " text and the delivery-note/invoice label, rather
                ' than the single copy title of the first branch.
                rd0.SetParameterValue("VrstaRacuna", ml_string(5140, "KOPIJA ") & ml_string(5141, "OTPREMNICA / RAČUN"))
                ' ZKI, JIR and Paragon are blanked even when the header row holds them.
                rd0.SetParameterValue("ZKI", "")
                rd0.SetParameterValue("JIR", "")
                rd0.SetParameterValue("Paragon", "")
                rd0.SetParameterValue("NazivKupcaNap", mNazivKupacNap & " " & mpupniv)
                rd0.SetParameterValue("AdresaKupcaNap", mAdresaKupacNap)
                rd0.SetParameterValue("GradKupcaNap", mPostaNap)
                rd0.SetParameterValue("OIBKupcaNap", mOIBkupcaNap)
                rd0.SetParameterValue("NapomenaKupacNap", mNapomenaKupacNap)
                rd0.SetParameterValue("Napomena", mNapomena)
                ' Same modal preview and cleanup order as in the first branch.
                frmCR.WindowState = FormWindowState.Maximized
                frmCR.ShowDialog()
                frmCR.CrystalReportViewer1.ReportSource = Nothing
                rd0.Close()
                rd0.Dispose()
            End If

        Catch ex As Exception
            ' Any failure in the lookups or report filling ends here, and its message is shown
            ' to the user.
            poruka_radim(True, "", "")
            ' The message box title comes from ml_string key 5125, and only ex.Message is shown.
            DevExpress.XtraEditors.XtraMessageBox.Show(ex.Message, MLString.ml_string(5125, "PREGLED RAČUNA"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub


End Class
