' Prints a copy of the receipt selected in dgvGlave through the Crystal report rptRacuniKopija,
' shown modally in frmCR. btnKopija_Click checks permission and selection, then reads the header,
' customer, items, payments, grouped taxes and an optional logo. It reads from the RacuniG,
' RacuniS, RacuniP and RacuniPorezi tables when rbNezakljuceni is checked, and from MPRGlava,
' MPRStavke, MPRPlacanja and MPRPorezi otherwise. The loaded tables become the main and subreport
' data sources, and many parameters (captions, company data, customer data, fiscal codes, dates,
' legal notes) are set according to registry settings. One of two layouts is filled: a plain copy
' when there is no customer or the customer comes from AdresarEvidencijski, and a customer layout
' when the first payment's Vrsta is 3 or 6. The single local dtG is reassigned by several queries
' in turn, so each value must be read from it before the next query replaces it.
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.ReportSource
Imports CrystalDecisions.Shared
Imports System.Text
Imports DevExpress.XtraReports.UI
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraPrinting.Export


Partial Public Class frmPregledRacuna
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Handles the copy button. DozvolaOK is called with 171 and the current gUserID, and a False
    ''' result ends the handler before anything is read or shown.
    ''' </summary>
    Private Sub btnKopija_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnKopija.Click
        If DozvolaOK(171, gUserID, True) = False Then
            Exit Sub
        End If
        'ispisuje kopiju racuna

        If dgvGlave.Rows.Count = 0 Then Exit Sub
        ' An empty grid exits silently, while a grid with rows but none selected shows the
        ' ODABERITE message. The loop only proves that some selection exists; the row actually
        ' printed is SelectedRows(0), taken further down.
        Dim RowoK As Boolean = False
        For i = 0 To dgvGlave.Rows.Count - 1
            If dgvGlave.Rows(i).Selected = True Then
                RowoK = True
                Exit For
            End If
        Next
        If RowoK = False Then
            Poruka(ml_string(5130, "ODABERITE RAČUN")) : Application.DoEvents()
            Exit Sub
        End If

        ' Values collected from the database and later passed to report parameters. Every string
        ' starts empty, so a lookup that finds no row leaves a blank field on the copy.
        Dim dtG As DataTable = Nothing
        Dim dtS As DataTable = Nothing
        Dim dtP As DataTable = Nothing
        Dim dtPor As DataTable = Nothing
        ' The customer strings are filled together with their ml_string label, so a customer that
        ' is not found prints nothing at all rather than a bare label.
        Dim m_Operater As String = ""
        Dim m_Adresa As String = ""
        Dim m_Grad As String = ""
        Dim m_MB As String = ""
        Dim m_OIB As String = ""
        Dim m_NazivFirme As String = ""
        ' m_BezPoreza selects the exemption text and the contract number, and SusPDV marks a
        ' customer taken from AdresarEvidencijski, which changes the R marking in the plain
        ' layout.
        Dim m_BezPoreza As Boolean = False
        Dim jeKupac As Boolean = False
        Dim SusPDV As Boolean = False
        Dim m_BrojUgovora As String = ""
        ' print_wf and jeKupac choose the layout. print_wf is set when there is no customer or the
        ' customer is from AdresarEvidencijski, and jeKupac is set for any non-zero Kupac. Because
        ' print_wf is tested first, an AdresarEvidencijski customer still gets the plain layout.
        Dim print_wf As Boolean = False
        Dim m_ZKI As String = ""
        ' m_Popust is the whole-bill discount from the header and is printed as PopustRacun in
        ' both layouts.
        Dim m_Popust As Decimal = 0
        Dim m_MT As String = ""
        Dim m_BlagajnaNaziv As String = ""
        Dim m_BrojRacuna As Long = 0
        Dim m_JIR As String = ""
        Dim m_Paragon As String = ""
        Dim m_Napomena As String = ""
        Dim m_GradKupaca As String = ""
        ' m_PDVOslID keys the exemption text and m_IDPlacanja the fiscal check. Both come from the
        ' header queries below.
        Dim m_PDVOslID As Integer = 0
        Dim m_IDPlacanja As Integer = 0
        ' odgoda is the number of days added to the document date for DatumValute. It stays 0
        ' unless the customer is found in Adresar, so the due date otherwise equals the document
        ' date.
        Dim odgoda As Integer = 0

        Dim BrBrivovik As Integer
        Dim MT As Integer
        ' MT and BrBrivovik come from the combo boxes, not from the selected row. They filter the
        ' name lookup, the customer and delivery lookups, and the printed receipt number.
        MT = CInt(cboMT.SelectedValue)
        BrBrivovik = CInt(cboKasa.SelectedValue)
        Dim gID As Long  'ID glave
        ' gID is the ID of the first selected row. It keys every header, item, payment and tax
        ' query below.
        gID = dgvGlave.SelectedRows(0).Cells("ID").Value
        ' Any exception from poruka_radim(False, ...) is swallowed. poruka_radim(True, ...) is
        ' called again on the early exit and in the Catch at the end.
        Try
            poruka_radim(False, "", "")
            Application.DoEvents()
        Catch ex As Exception

        End Try
        Try
            ' Reads NazivMT and NazivBrivovik for the selected MT and register. If the join finds
            ' no row, m_MT and m_BlagajnaNaziv stay empty.
            dtG = SelectResult("Select MT.NazivMT, Brivovik.NazivBrivovik from MT inner join Brivovik on MT.MT = Brivovik.MT where MT.MT = " & MT & " and Brivovik.BrBrivovik= " & BrBrivovik, , True)
            If dtG.Rows.Count > 0 Then
                m_MT = dtG.Rows(0)("NazivMT")
                m_BlagajnaNaziv = dtG.Rows(0)("NazivBrivovik")
            End If
            ' rbNezakljuceni picks the table set, and each later query repeats the same test so
            ' that it reads from the same set.
            If rbNezakljuceni.Checked = True Then
                ' Datum is aliased to Dat and DatumRacuna to Datum. The printed mDatum is
                ' therefore built from DatumRacuna plus Sat, while the Prije_01072013 test uses
                ' the Datum column.
                dtG = SelectResult("Select BrRacuna, Datum as Dat, DatumRacuna as Datum, Sat, ZKI, JIR, ParagonBrRacun,NazivStola,Napomena,PDVOslID from RacuniG where ID=" & gID, , True)
            Else
                dtG = SelectResult("Select BrRacuna, Datum as Dat, DatumRacuna as Datum, Sat, ZKI, JIR, ParagonBrRacun,NazivStola,Napomena,PDVOslID from MPRGlava where ID=" & gID, , True)
            End If
            Dim mDatum As Date
            ' With no header row, m_BrojRacuna stays 0 and mDatum keeps the default Date value.
            If dtG.Rows.Count > 0 Then
                m_BrojRacuna = dtG.Rows(0)("BrRacuna")
                ' Datum and Sat are joined as text and converted to Date by Visual Basic's
                ' implicit conversion, so mDatum carries both the day and the time printed on the
                ' copy.
                mDatum = dtG.Rows(0)("Datum") & " " & dtG.Rows(0)("Sat")
                m_ZKI = dtG.Rows(0)("ZKI")
                m_JIR = dtG.Rows(0)("JIR")
                m_Paragon = dtG.Rows(0)("ParagonBrRacun")
                ' Prije_01072013 is held outside this method. It is set here by comparing Dat with
                ' the DateSerial cutoff and is read by both layouts to choose between the two
                ' legal notes and the R - 1 marking.
                If dtG.Rows(0)("Dat") < DateSerial(2013, 7, 1) Then
                    Prije_01072013 = True
                Else
                    Prije_01072013 = False
                End If
                m_Napomena = dtG.Rows(0)("Napomena")
                m_PDVOslID = dtG.Rows(0)("PDVOslID")
            End If
            'Kupac, adresa, grad, oib, email - izlaze sa racuna u kupcu ispod zaglavlja
            Dim TelefonSt As String = ""
            Dim KupacSt As String = ""
            Dim AdresaSt As String = ""
            Dim MjestoSt As String = ""
            Dim AdresaDostave As String = ""
            Dim NapomenaKupacDostave As String = ""

            ' NazivStola carries a second customer block printed under the header. A leading ß
            ' means the rest is an AdresarEvidencijski ID, and a leading ¤ means the rest is a
            ' comma pair of delivery IDs. Any other text is printed as the customer name itself.
            If Len(dtG.Rows(0)("NazivStola")) > 0 Then

                If Microsoft.VisualBasic.Left(dtG.Rows(0)("NazivStola"), 1) = "ß" Then

                    Dim dtAdresar As DataTable = Nothing
                    ' Val takes the digits after the marker and is filtered by the current MT, so
                    ' ß42 looks up ID 42. Non-numeric text gives 0.
                    dtAdresar = SelectResult("Select PB,Naziv,Adresa,PTT,Grad from AdresarEvidencijski where MT=" & MT & " and ID=" & Val(Mid(dtG.Rows(0)("NazivStola"), 2)), , True)
                    If dtAdresar.Rows.Count > 0 Then
                        KupacSt = dtAdresar.Rows(0)("Naziv")
                        AdresaSt = dtAdresar.Rows(0)("Adresa")
                        MjestoSt = dtAdresar.Rows(0)("PTT") & " " & dtAdresar.Rows(0)("Grad")
                        ' AdresaDostave receives PB here and OIB in the delivery branch. It is
                        ' printed as OIBKupcaNap.
                        AdresaDostave = dtAdresar.Rows(0)("PB")
                    End If
                ElseIf Microsoft.VisualBasic.Left(dtG.Rows(0)("NazivStola"), 1) = "¤" Then

                    Dim sta(1) As String
                    ' The text after ¤ is split on commas, so ¤12,3 gives sta(0)=12 and sta(1)=3.
                    ' These are matched to ID and ID2, and the query also filters by the current
                    ' MT and by the register as Kasa.
                    sta = Split(Mid(dtG.Rows(0)("NazivStola"), 2), ",")

                    Dim dtAdresarDostava As DataTable = Nothing
                    dtAdresarDostava = SelectResult("Select AdresarDostava.BrojTelefona,AdresarDostavaDodatno.Naziv, AdresarDostavaDodatno.Adresa, AdresarDostavaDodatno.Grad, AdresarDostavaDodatno.KontaktOsoba,AdresarDostavaDodatno.OIB, AdresarDostavaDodatno.Email,AdresarDostavaDodatno.Odjel,AdresarDostavaDodatno.Kat, AdresarDostavaDodatno.Napomena1,AdresarDostavaDodatno.Napomena2 " & _
                                                    "from AdresarDostavaDodatno inner join AdresarDostava on AdresarDostava.ID=AdresarDostavaDodatno.ID " & _
                                                    "where AdresarDostava.MT=" & MT & _
                                                    " and AdresarDostava.Kasa=" & BrBrivovik & _
                                                    " and AdresarDostavaDodatno.ID=" & Val(sta(0)) & " and AdresarDostavaDodatno.ID2=" & Val(sta(1)), , True)
                    ' Only the first matching delivery row is used. Without one, the whole block
                    ' stays empty.
                    If dtAdresarDostava.Rows.Count > 0 Then
                        TelefonSt = dtAdresarDostava.Rows(0)("BrojTelefona")
                        KupacSt = dtAdresarDostava.Rows(0)("Naziv")
                        AdresaSt = dtAdresarDostava.Rows(0)("Adresa")
                        MjestoSt = dtAdresarDostava.Rows(0)("Grad")
                        AdresaDostave = dtAdresarDostava.Rows(0)("OIB")
                        NapomenaKupacDostave = dtAdresarDostava.Rows(0)("Napomena1")
                    End If
                Else
                    ' Plain text is printed as NazivKupcaNap with no address, place or phone.
                    KupacSt = dtG.Rows(0)("NazivStola")
                End If
            End If
            ' Footers, registration data and PTT with Grad from the MT row. The PTT and Grad pair
            ' becomes the place prefix of the printed Datum parameter.
            dtG = SelectResult("Select Footer1,Footer2,Footer3,PodaciORegi,PTT,Grad from MT where MT=" & MT, , True)
            Dim Footer1St As String = dtG.Rows(0)("Footer1")
            Dim Footer2St As String = dtG.Rows(0)("Footer2")
            Dim Footer3St As String = dtG.Rows(0)("Footer3")
            Dim PodaciORegIIndividualnaRacunovodstvenaEvidencija As String = dtG.Rows(0)("PodaciORegi")
            Dim MjestoInzistiranjaVirmana As String = dtG.Rows(0)("PTT") & " " & dtG.Rows(0)("Grad")

            ' Header joined to payments and payment kinds. With several payments the query returns
            ' several rows, but only Rows(0) is read, so IDPlacanja and Vrsta come from the first
            ' payment row returned.
            If rbNezakljuceni.Checked = True Then
                dtG = SelectResult(" SELECT RacuniG.Kupac,RacuniG.BrojR1, VrstePlacanja.Vrsta, RacuniG.Operater, RacuniG.BezPoreza, RacuniG.Popust, RacuniP.IDPlacanja " & _
                                    " FROM RacuniG INNER JOIN RacuniP ON RacuniG.ID = RacuniP.ID INNER JOIN " & _
                                    " VrstePlacanja ON RacuniP.IDPlacanja = VrstePlacanja.ID " & _
                                    " WHERE RacuniG.ID=" & gID, , True)
            Else
                dtG = SelectResult(" SELECT MPRGlava.Kupac,MPRGlava.BrojR1, VrstePlacanja.Vrsta, MPRGlava.Operater, MPRGlava.BezPoreza, MPRGlava.Popust, MPRPlacanja.IDPlacanja " & _
                                   " FROM MPRGlava INNER JOIN MPRPlacanja ON MPRGlava.ID = MPRPlacanja.ID INNER JOIN " & _
                                   " VrstePlacanja ON MPRPlacanja.IDPlacanja = VrstePlacanja.ID " & _
                                   " WHERE MPRGlava.ID=" & gID, , True)
            End If

            ' Both joins are inner joins, so no row means no payment with a matching VrstePlacanja
            ' entry. The copy is then abandoned quietly after poruka_radim(True, ...).
            If dtG.Rows.Count = 0 Then poruka_radim(True, "", "") : Exit Sub
            ' The Operater ID from the header finds the operator name, and a missing operator
            ' prints ???.
            dtP = SelectResult("Select * from operateri where ID=" & dtG.Rows(0)("Operater"), , True)
            If dtP.Rows.Count = 0 Then m_Operater = "???" Else m_Operater = dtP.Rows(0)("ImeOperatera")
            m_BezPoreza = dtG.Rows(0)("BezPoreza")
            m_Popust = dtG.Rows(0)("Popust")
            m_IDPlacanja = dtG.Rows(0)("IDPlacanja")
            ' Kupac 0 means no customer: print_wf is set and the plain layout prints no customer
            ' fields. A non-zero Kupac always sets jeKupac, and Vrsta then decides which address
            ' book is read.
            If dtG.Rows(0)("Kupac") <> 0 Then
                jeKupac = True
                ' For Vrsta 3 or 6 the customer is read from Adresar, and print_wf stays False.
                ' This is the only case that reaches the customer layout. Each field carries its
                ' label; for example, PTT 100 with Grad X gives Grad: 100 X.
                If dtG.Rows(0)("Vrsta") = 3 Or dtG.Rows(0)("Vrsta") = 6 Then
                    Dim m_IDKupca As Long
                    m_IDKupca = dtG.Rows(0)("Kupac")
                    dtG = SelectResult("Select NazivTvrtke,Adresa,Ptt,Grad,MB,PB,BrojUgovora,Odgoda,Drzava from Adresar where ID=" & m_IDKupca, , True)
                    If dtG.Rows.Count > 0 Then
                        m_NazivFirme = ml_string(5131, "Kupac: ") & dtG.Rows(0)("NazivTvrtke")
                        m_Adresa = ml_string(5132, "Adresa: ") & dtG.Rows(0)("Adresa")
                        m_Grad = ml_string(5133, "Grad: ") & dtG.Rows(0)("PTT") & " " & dtG.Rows(0)("Grad")
                        m_MB = ml_string(5127, "MB: ") & dtG.Rows(0)("MB")
                        m_OIB = ml_string(5128, "OIB: ") & dtG.Rows(0)("PB")
                        m_BrojUgovora = ml_string(5134, "BROJ UGOVORA: ") & dtG.Rows(0)("BrojUgovora")
                        ' odgoda and BrojUgovora are filled only here, so a due-date offset and a
                        ' contract number come only from Adresar customers.
                        odgoda = dtG.Rows(0)("Odgoda")
                        m_GradKupaca = dtG.Rows(0)("Drzava")
                    End If
                Else ' ako je kupac nesto drugo, nastavlja se na evidencijski adresar, a ima svoj ID posebno
                    ' Any other Vrsta reads the customer from AdresarEvidencijski, filtered by MT
                    ' as well as ID. It also sets SusPDV and print_wf, sending the receipt to the
                    ' plain layout.
                    SusPDV = True
                    print_wf = True
                    Dim m_IDKupca As Long
                    m_IDKupca = dtG.Rows(0)("Kupac")
                    dtG = SelectResult("Select Naziv,Adresa,Ptt,Grad,MB,PB,Drzava from AdresarEvidencijski where ID=" & m_IDKupca & " and MT=" & MT, , True)
                    If dtG.Rows.Count > 0 Then
                        m_NazivFirme = ml_string(5131, "Kupac: ") & dtG.Rows(0)("Naziv")
                        m_Adresa = ml_string(17, "Adresa:") & dtG.Rows(0)("Adresa")
                        m_Grad = ml_string(5133, "Grad: ") & dtG.Rows(0)("PTT") & " " & dtG.Rows(0)("Grad")
                        m_MB = ml_string(5127, "MB: ") & dtG.Rows(0)("MB")
                        m_OIB = ml_string(5128, "OIB: ") & dtG.Rows(0)("PB")
                        m_GradKupaca = dtG.Rows(0)("Drzava")
                    End If
                End If
            Else
                SusPDV = False
                print_wf = True
            End If

            If rbNezakljuceni.Checked = True Then
                ' Items with their taxes spread into columns, matched per invoice ID and BrStavke.
                ' RacuniPorezi rows with VrstaPoreza 0 fill PorezID, Osnovica, Stopa and
                ' IznosPoreza, and rows with VrstaPoreza 1 fill the pp columns. Because pp is
                ' left-joined onto pdv, pp values appear only for items that also have a
                ' VrstaPoreza 0 row. Items without any tax row keep their data with null tax
                ' columns.
                dtS = SelectResult(" select racunis.id as IDStavke,racunis.brstavke,racunis.nazivartikla,racunis.kolicina, " & _
                              " racunis.MPC,racunis.Iznos as IznosStavke, porezi.pdvid as PorezID,porezi.pdvosn as Osnovica,porezi.pdvstopa as Stopa, " & _
                              " racunis.popust, racunis.ambalaza, " & _
                              " porezi.pdviznosporeza as IznosPoreza, porezi.ppid,porezi.pposn,porezi.ppstopa, porezi.ppiznosporeza, racunis.opis1 + racunis.opis2 + racunis.opis3 + racunis.opis4 + racunis.opis5 as Opis " & _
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
                              " where racunis.ID = " & gID & " ORDER BY racunis.BrStavke ", , True)
            Else 'mpr
                ' The same item query against MPRStavke and MPRPorezi, so both table sets give the
                ' report identical column names, including Opis built from opis1 to opis5.
                dtS = SelectResult(" select MPRStavke.id as IDStavke,MPRStavke.brstavke,MPRStavke.nazivartikla,MPRStavke.kolicina, " & _
                    " MPRStavke.MPC,MPRStavke.Iznos as IznosStavke, porezi.pdvid as PorezID,porezi.pdvosn as Osnovica,porezi.pdvstopa as Stopa, " & _
                    " MPRStavke.popust, MPRStavke.ambalaza, " & _
                    " porezi.pdviznosporeza as IznosPoreza, porezi.ppid,porezi.pposn,porezi.ppstopa, porezi.ppiznosporeza, MPRStavke.opis1 + MPRStavke.opis2 + MPRStavke.opis3 + MPRStavke.opis4 + MPRStavke.opis5 as Opis " & _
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
                    " where MPRStavke.ID = " & gID & " ORDER BY MPRStavke.BrStavke ", , True)

            End If

            If rbNezakljuceni.Checked = True Then
                ' Payment lines for the payment subreport. The LEFT join keeps a payment even when
                ' its IDPlacanja has no VrstePlacanja row, with NazivPlacanja left null.
                dtP = SelectResult("Select Naziv as NazivPlacanja,Iznos as IznosPlacanja from RacuniP LEFT Join VrstePlacanja on RacuniP.IDPlacanja=VrstePlacanja.ID where RacuniP.ID=" & gID, , True)
            Else
                dtP = SelectResult("Select Naziv as NazivPlacanja,Iznos as IznosPlacanja from MPRPlacanja LEFT Join VrstePlacanja on MPRPlacanja.IDPlacanja=VrstePlacanja.ID where MPRPlacanja.ID=" & gID, , True)
            End If
            If rbNezakljuceni.Checked = True Then
                ' Tax recap for the tax subreport: one row per VrstaPoreza and Stopa, with
                ' Osnovica and IznosPoreza summed. For example, two items at the same rate with
                ' bases 10 and 30 give one row with Osn 40.
                dtPor = SelectResult("select VrstaPoreza, Stopa, Sum(Osnovica) as Osn,Sum(IznosPoreza) as Izn from RacuniPorezi where ID=" & gID & " group by VrstaPoreza,Stopa order by Vrstaporeza,Stopa", , True)
            Else
                dtPor = SelectResult("select VrstaPoreza, Stopa, Sum(Osnovica) as Osn,Sum(IznosPoreza) as Izn from MPRPorezi where ID=" & gID & " group by VrstaPoreza,Stopa order by Vrstaporeza,Stopa", , True)
            End If

            Dim dtLogo As DataTable = Nothing
            ' LogoNaDok is checked first, and LogoDokPlusTekst only when LogoNaDok is not 1. Both
            ' load the same Config.Logo. If neither is set, dtLogo stays Nothing.
            If GetSetting("Bratenex", "OM", "LogoNaDok", "0") = "1" Then
                dtLogo = SelectResult("Select Logo from Config", , True)
                ' The Logo bytes are decoded as ASCII only to measure them. A value that decodes
                ' to exactly four characters counts as no logo, and dtLogo is reset to Nothing.
                Dim m_LogoString As String = New System.Text.ASCIIEncoding().GetString(dtLogo.Rows(0)("Logo"))
                If Len(m_LogoString) = 4 Then dtLogo = Nothing
            Else
                If GetSetting("Bratenex", "OM", "LogoDokPlusTekst", "0") = "1" Then
                    ' Same load and four-character test as above, for the logo-plus-text setting.
                    dtLogo = SelectResult("Select Logo from Config", , True)
                    Dim m_LogoString As String = New System.Text.ASCIIEncoding().GetString(dtLogo.Rows(0)("Logo"))
                    If Len(m_LogoString) = 4 Then dtLogo = Nothing
                End If
            End If


            ' Plain copy layout. The report is bound to its three subreports and to the item table
            ' and attached to the viewer before the parameters are set; it is displayed only when
            ' ShowDialog runs.
            If print_wf Then

                Dim rpts As New rptRacuniKopija
                rpts.Subreports("subrptplacanjenaracunu").SetDataSource(dtP)
                rpts.Subreports("subrptporezi").SetDataSource(dtPor)
                rpts.Subreports("subrptRacuniKopijaLogoDok").SetDataSource(dtLogo)
                rpts.SetDataSource(dtS)
                frmCR.CrystalReportViewer1.ReportSource = rpts

                ' Captions are passed in as parameters through ml_string rather than fixed in the
                ' report, so both layouts set the same caption list.
                rpts.SetParameterValue("mMT", ml_string(55, "Mjesto troška:"))
                rpts.SetParameterValue("mFiskalniBrRN", ml_string(6642, "Fiskalni broj računa:"))
                rpts.SetParameterValue("mBlagajna", ml_string(2151, "Blagajna:"))
                rpts.SetParameterValue("mDatum", ml_string(96, "Datum:"))
                rpts.SetParameterValue("mDatumIsporuke", ml_string(1628, "Datum isporuke:"))
                rpts.SetParameterValue("mDatumDospijeca", ml_string(5988, "Datum dospijeća:"))
                rpts.SetParameterValue("mDjelatnik", ml_string(1681, "Djelatnik:"))

                rpts.SetParameterValue("mRB", ml_string(6643, "rb"))
                rpts.SetParameterValue("mNazivArtikla", ml_string(6644, "naziv artikla"))
                rpts.SetParameterValue("mKolicina", ml_string(6645, "količina"))
                rpts.SetParameterValue("mPopust", ml_string(6646, "popust %"))
                rpts.SetParameterValue("mMPC", ml_string(6647, "mpc"))
                rpts.SetParameterValue("mAmbalaza", ml_string(6648, "ambalaža"))
                rpts.SetParameterValue("mOsnovica", ml_string(6649, "osnovica"))
                rpts.SetParameterValue("mStopa", ml_string(2893, "stopa"))
                rpts.SetParameterValue("mIznosPoreza", ml_string(6650, "iznos poreza"))
                rpts.SetParameterValue("mIznos", ml_string(6651, "iznos"))
                rpts.SetParameterValue("mUkupanIznosStavki", ml_string(6652, "ukupan iznos stavki:"))
                rpts.SetParameterValue("mPopustNaCijeliRN", ml_string(6653, "popust na cijeli račun %:"))
                rpts.SetParameterValue("mIznosPopustaNaCijeliRN", ml_string(6654, "iznos popusta na cijeli račun:"))
                rpts.SetParameterValue("mUkupanIznos", ml_string(6655, "ukupan iznos:"))
                rpts.SetParameterValue("mFakturirao", ml_string(6656, "fakturirao:"))

                'provjeri jel postavljen flag za logo na vrh stranice umjesto na header stranice
                If GetSetting("Bratenex", "OM", "IspisiNazivFirmeNaA4", "1") = "1" And GetSetting("Bratenex", "OM", "LogoDokPlusTekst", "0") = "0" Then
                    rpts.PageHeaderSection5.SectionFormat.EnableSuppress = True
                    rpts.Section2.SectionFormat.EnableSuppress = True
                    rpts.SetParameterValue("NazivKorisnika", mNazivKorisnika)
                    rpts.SetParameterValue("AdresaKorisnika", mAdresaKorisnika)
                    rpts.SetParameterValue("Tel", mTelefon)
                    rpts.SetParameterValue("Fax", mFax)
                    rpts.SetParameterValue("Ziro", mZiro)
                    rpts.SetParameterValue("MB", mMB)
                    rpts.SetParameterValue("OIB", mOIB)
                    rpts.SetParameterValue("mTel", ml_string(89, "Telefon:"))
                    rpts.SetParameterValue("mFax", ml_string(23, "Fax:"))
                    rpts.SetParameterValue("mZiro", ml_string(1298, "Žiro račun:"))
                    rpts.SetParameterValue("mMB", ml_string(3393, "MB:"))
                    rpts.SetParameterValue("mOIB", ml_string(15, "OIB:"))
                    rpts.SetParameterValue("mIban", ml_string(1295, "IBAN:"))
                    rpts.SetParameterValue("mSwift", ml_string(4211, "SWIFT:"))
                    ' Up to three IBANs are joined with commas, skipping empty ones: mIban A, an
                    ' empty mIban2 and mIban3 C print A,C. SWIFT codes are joined the same way.
                    rpts.SetParameterValue("Iban", mIban & IIf(Len(mIban2) > 0, "," & mIban2, "") & IIf(Len(mIban3) > 0, "," & mIban3, ""))
                    rpts.SetParameterValue("Swift", mSwift & IIf(Len(mSwift2) > 0, "," & mSwift2, "") & IIf(Len(mSwift3) > 0, "," & mSwift3, ""))
                ElseIf GetSetting("Bratenex", "OM", "IspisiNazivFirmeNaA4", "1") = "0" And GetSetting("Bratenex", "OM", "LogoDokPlusTekst", "0") = "1" Then
                    rpts.PageHeaderSection5.SectionFormat.EnableSuppress = False
                    rpts.Section2.SectionFormat.EnableSuppress = True
                    rpts.SetParameterValue("NazivKorisnika", mNazivKorisnika)
                    rpts.SetParameterValue("AdresaKorisnika", mAdresaKorisnika)
                    rpts.SetParameterValue("Tel", mTelefon)
                    rpts.SetParameterValue("Fax", mFax)
                    rpts.SetParameterValue("Ziro", mZiro)
                    rpts.SetParameterValue("MB", mMB)
                    rpts.SetParameterValue("OIB", mOIB)
                    rpts.SetParameterValue("mTel", "Telefon:")
                    rpts.SetParameterValue("mFax", ml_string(23, "Fax:"))
                    rpts.SetParameterValue("mZiro", ml_string(1298, "Žiro račun:"))
                    rpts.SetParameterValue("mMB", ml_string(3393, "MB:"))
                    rpts.SetParameterValue("mOIB", ml_string(15, "OIB:"))
                    rpts.SetParameterValue("mIban", ml_string(1295, "IBAN:"))
                    rpts.SetParameterValue("mSwift", ml_string(4211, "SWIFT:"))
                    rpts.SetParameterValue("Iban", mIban & IIf(Len(mIban2) > 0, "," & mIban2, "") & IIf(Len(mIban3) > 0, "," & mIban3, ""))
                    rpts.SetParameterValue("Swift", mSwift & IIf(Len(mSwift2) > 0, "," & mSwift2, "") & IIf(Len(mSwift3) > 0, "," & mSwift3, ""))
                Else
                    ' Both values and captions are blanked, so the copy does not print labels
                    ' beside empty company data.
                    rpts.SetParameterValue("NazivKorisnika", "")
                    rpts.SetParameterValue("AdresaKorisnika", "")
                    rpts.SetParameterValue("Tel", "")
                    rpts.SetParameterValue("Fax", "")
                    rpts.SetParameterValue("Ziro", "")
                    rpts.SetParameterValue("MB", "")
                    rpts.SetParameterValue("OIB", "")
                    rpts.SetParameterValue("mTel", "")
                    rpts.SetParameterValue("mFax", "")
                    rpts.SetParameterValue("mZiro", "")
                    rpts.SetParameterValue("mMB", "")
                    rpts.SetParameterValue("mOIB", "")
                    rpts.SetParameterValue("mIban", "")
                    rpts.SetParameterValue("mSwift", "")
                    rpts.SetParameterValue("Iban", "")
                    rpts.SetParameterValue("Swift", "")
                End If

                ' When IspisNaMemorandum is 1, Section2 is shown and the page footer is given a
                ' height. Without the memorandum, Section2 is hidden and the footer height is set
                ' to 0.
                If GetSetting("Bratenex", "OM", "IspisNaMemorandum", "0") = "1" Then
                    'ovi podaci dohvaćaju iz setavanje što je true ili false a ne iz softa
                    rpts.PageHeaderSection5.SectionFormat.EnableSuppress = True
                    rpts.Section2.SectionFormat.EnableSuppress = False
                    ' The settings are multiplied by 566.929133858, which is 1440 twips per inch
                    ' divided by 2.54, so the settings are in centimetres. A setting of 3 gives
                    ' about 1700.8 twips. A non-integer setting makes Convert.ToInt32 throw, which
                    ' ends in the Catch.
                    rpts.Section2.Height = Convert.ToInt32(GetSetting("Bratenex", "OM", "VisinaMemoranduma", "2")) * 566.929133858
                    rpts.PageFooterSection2.Height = Convert.ToInt32(GetSetting("Bratenex", "OM", "VisinaMemorandumaFooter", "2")) * 566.929133858
                Else
                    rpts.Section2.SectionFormat.EnableSuppress = True
                    rpts.PageFooterSection2.Height = 0
                End If

                ' This check runs after the header and memorandum checks, so its result wins. A
                ' loaded logo shows PageHeaderSection5 even where the memorandum suppressed it. A
                ' missing logo hides the section even in the LogoDokPlusTekst case that showed it.
                If GetSetting("Bratenex", "OM", "LogoNaDok", "0") = "1" Or GetSetting("Bratenex", "OM", "LogoDokPlusTekst", "0") = "1" Then
                    If IsNothing(dtLogo) Then
                        rpts.PageHeaderSection5.SectionFormat.EnableSuppress = True
                    Else
                        rpts.PageHeaderSection5.SectionFormat.EnableSuppress = False
                    End If
                End If
                ' Names read from the MT and register join, empty when that join found nothing.
                rpts.SetParameterValue("MT", m_MT)

                ' Info line made of the version major, minor and build numbers, the machine name,
                ' the current user name and the print time.
                rpts.SetParameterValue("rptInfo", ml_string(5135, " SmartPOS Ver:") & My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor & "." & My.Application.Info.Version.Build & ", " & My.Computer.Name & ", " & My.User.Name & ", " & Format(DateTime.Now, "dd.MM.yyyy HH:mm:ss"))

                rpts.SetParameterValue("Blagajna", m_BlagajnaNaziv)

                ' Datum prints the place from the MT row followed by the document date and time.
                ' DatumValute adds odgoda days, so odgoda 15 moves the due date 15 days past
                ' mDatum, and 0 keeps the two dates equal.
                rpts.SetParameterValue("Datum", MjestoInzistiranjaVirmana & "," & Format(mDatum, "dd.MM.yyyy HH:mm:ss"))
                rpts.SetParameterValue("DatumValute", Format(mDatum.AddDays(odgoda), "dd.MM.yyyy"))
                rpts.SetParameterValue("DatumIsporuke", Format(mDatum, "dd.MM.yyyy HH:mm:ss"))
                ' The printed number joins the bill number, MTFiskalOznaka for the MT and the
                ' register number: bill 125 at register 2 gives 125-, the mark, then -2.
                rpts.SetParameterValue("Broj", m_BrojRacuna & "-" & MTFiskalOznaka(MT) & "-" & BrBrivovik)
                rpts.SetParameterValue("NazivKupca", m_NazivFirme)
                rpts.SetParameterValue("AdresaKupca", m_Adresa)
                ' Drzava is appended after a comma only when it is non-empty.
                rpts.SetParameterValue("GradKupca", IIf(m_GradKupaca = "", m_Grad, m_Grad & "," & m_GradKupaca))

                rpts.SetParameterValue("MBKupca", m_MB)
                rpts.SetParameterValue("OIBKupca", m_OIB)
                rpts.SetParameterValue("Djelatnik", m_Operater)
                ' NijeUSusPDV is cleared first and filled only when mSUSPDV is 0. Prije_01072013
                ' then chooses the older or the newer note text.
                rpts.SetParameterValue("NijeUSusPDV", "")
                ' SusPDV separates AdresarEvidencijski customers from receipts with no customer.
                ' Both branches leave ImeOperatera empty.
                If SusPDV Then 'ako je firma zaglavlje evidencijski adresar onda se ispisuje ovaj paragraf
                    rpts.SetParameterValue("ImeOperatera", "")
                    If mSUSPDV = 0 Then
                        If Prije_01072013 = True Then
                            rpts.SetParameterValue("NijeUSusPDV", ml_string(5136, "Obveznik nije u sustavu PDV-a sukladno članku 22.st.1. Zakona o PDV-u"))
                        Else
                            rpts.SetParameterValue("NijeUSusPDV", ml_string(5137, "Poduzetnik nije u sustavu PDV-a prema čl. 90. Zakona o PDV-u, PDV nije obračunat"))
                        End If
                    End If
                    ' Before the cutoff the copy is marked R - 1. After it, only mR12 equal to 2
                    ' gives R - 2 with its note. In the no-customer branch below, both stay empty
                    ' after the cutoff whatever mR12 holds.
                    If Prije_01072013 = True Then
                        rpts.SetParameterValue("R1", "R - 1")
                        rpts.SetParameterValue("NapomenaR2", "")
                    Else
                        If mR12 = 2 Then
                            rpts.SetParameterValue("R1", "R - 2")
                            rpts.SetParameterValue("NapomenaR2", ml_string(5138, "Obračun prema naplaćenoj naknadi, po čl.197 st.4 Pravilnika o PDV-u"))
                        Else
                            rpts.SetParameterValue("R1", "")
                            rpts.SetParameterValue("NapomenaR2", "")
                        End If
                    End If
                    rpts.SetParameterValue("VrstaRacuna", ml_string(5139, "KOPIJA RAČUNA"))
                Else
                    rpts.SetParameterValue("ImeOperatera", "")
                    If mSUSPDV = 0 Then
                        If Prije_01072013 = True Then
                            rpts.SetParameterValue("NijeUSusPDV", ml_string(5136, "Obveznik nije u sustavu PDV-a sukladno članku 22.st.1. Zakona o PDV-u"))
                        Else
                            rpts.SetParameterValue("NijeUSusPDV", ml_string(5137, "Poduzetnik nije u sustavu PDV-a prema čl. 90. Zakona o PDV-u, PDV nije obračunat"))
                        End If
                    End If
                    If Prije_01072013 = True Then
                        rpts.SetParameterValue("R1", "R - 1")
                        rpts.SetParameterValue("NapomenaR2", "")
                    End If
                    If Prije_01072013 = False Then
                        If mR12 = 2 Then
                            rpts.SetParameterValue("R1", "")
                            rpts.SetParameterValue("NapomenaR2", "")
                        Else
                            rpts.SetParameterValue("R1", "")
                            rpts.SetParameterValue("NapomenaR2", "")
                        End If
                    End If
                    rpts.SetParameterValue("VrstaRacuna", ml_string(5139, "KOPIJA RAČUNA"))
                End If
                ' For tax-exempt receipts, the exemption text is read from PDVOslobodjenja by the
                ' header's PDVOslID and is empty if no row is found. BrojUgovora is printed only
                ' in this case and is empty unless the customer came from Adresar.
                If m_BezPoreza = True Then

                    Dim dtoo As DataTable = SelectResult("Select Opis from PDVOslobodjenja where ID=" & m_PDVOslID, , True)
                    Dim m_PDVOslDescription As String = ""
                    If dtoo.Rows.Count > 0 Then m_PDVOslDescription = dtoo.Rows(0)("Opis")

                    rpts.SetParameterValue("BezPoreza", m_PDVOslDescription)
                    rpts.SetParameterValue("BrojUgovora", m_BrojUgovora)
                Else
                    rpts.SetParameterValue("BezPoreza", "")
                    rpts.SetParameterValue("BrojUgovora", "")
                End If

                ' VisiblePorezi 1 shows the tax recap, and a receipt with no tax rows passes 0.
                If dtPor.Rows.Count > 0 Then
                    rpts.SetParameterValue("VisiblePorezi", 1)
                Else
                    rpts.SetParameterValue("VisiblePorezi", 0)
                End If
                ' Footers and PodaciORegi come from the MT row read earlier, and PopustRacun is
                ' the header discount.
                rpts.SetParameterValue("Footer1", Footer1St)
                rpts.SetParameterValue("Footer2", Footer2St)
                rpts.SetParameterValue("Footer3", Footer3St)
                rpts.SetParameterValue("PopustRacun", m_Popust)
                rpts.SetParameterValue("PodaciORegi", PodaciORegIIndividualnaRacunovodstvenaEvidencija)

                ' Fiscal codes get their label only when present, so a receipt without ZKI, JIR or
                ' Paragon prints empty text rather than bare labels.
                rpts.SetParameterValue("ZKI", IIf(m_ZKI <> "", "ZKI: " & m_ZKI, ""))
                rpts.SetParameterValue("JIR", IIf(m_JIR <> "", "JIR: " & m_JIR, ""))
                rpts.SetParameterValue("Paragon", IIf(m_Paragon <> "", "Paragon: " & m_Paragon, ""))

                ' The NazivStola block: the name followed by the phone (filled only from a ¤
                ' delivery record), then the address, place, the AdresaDostave value as OIB, and
                ' the delivery note.
                rpts.SetParameterValue("NazivKupcaNap", KupacSt & " " & TelefonSt)
                rpts.SetParameterValue("AdresaKupcaNap", AdresaSt)
                rpts.SetParameterValue("GradKupcaNap", MjestoSt)
                rpts.SetParameterValue("OIBKupcaNap", AdresaDostave)
                rpts.SetParameterValue("NapomenaKupacNap", NapomenaKupacDostave)
                rpts.SetParameterValue("Napomena", m_Napomena)

                ' ShowDialog blocks until the viewer closes. The viewer is then detached from the
                ' report before the report is closed and disposed, so frmCR no longer points at
                ' it.
                frmCR.WindowState = FormWindowState.Maximized
                frmCR.ShowDialog()
                frmCR.CrystalReportViewer1.ReportSource = Nothing
                rpts.Close()
                rpts.Dispose()
            ElseIf jeKupac Then
                Dim rpts As New rptRacuniKopija
                rpts.Subreports("subrptplacanjenaracunu").SetDataSource(dtP)
                rpts.Subreports("subrptporezi").SetDataSource(dtPor)
                rpts.Subreports("subrptRacuniKopijaLogoDok").SetDataSource(dtLogo)
                rpts.SetDataSource(dtS)
                frmCR.CrystalReportViewer1.ReportSource = rpts

                rpts.SetParameterValue("mMT", ml_string(55, "Mjesto troška:"))
                rpts.SetParameterValue("mFiskalniBrRN", ml_string(6642, "Fiskalni broj računa:"))
                rpts.SetParameterValue("mBlagajna", ml_string(2151, "Blagajna:"))
                rpts.SetParameterValue("mDatum", ml_string(96, "Datum:"))
                rpts.SetParameterValue("mDatumIsporuke", ml_string(1628, "Datum isporuke:"))
                rpts.SetParameterValue("mDatumDospijeca", ml_string(5988, "Datum dospijeća:"))
                rpts.SetParameterValue("mDjelatnik", ml_string(1681, "Djelatnik:"))

                rpts.SetParameterValue("mRB", ml_string(6643, "rb"))
                rpts.SetParameterValue("mNazivArtikla", ml_string(6644, "naziv artikla"))
                rpts.SetParameterValue("mKolicina", ml_string(6645, "količina"))
                rpts.SetParameterValue("mPopust", ml_string(6646, "popust %"))
                rpts.SetParameterValue("mMPC", ml_string(6647, "mpc"))
                rpts.SetParameterValue("mAmbalaza", ml_string(6648, "ambalaža"))
                rpts.SetParameterValue("mOsnovica", ml_string(6649, "osnovica"))
                rpts.SetParameterValue("mStopa", ml_string(2893, "stopa"))
                rpts.SetParameterValue("mIznosPoreza", ml_string(6650, "iznos poreza"))
                rpts.SetParameterValue("mIznos", ml_string(6651, "iznos"))
                rpts.SetParameterValue("mUkupanIznosStavki", ml_string(6652, "ukupan iznos stavki:"))
                rpts.SetParameterValue("mPopustNaCijeliRN", ml_string(6653, "popust na cijeli račun %:"))
                rpts.SetParameterValue("mIznosPopustaNaCijeliRN", ml_string(6654, "iznos popusta na cijeli račun:"))
                rpts.SetParameterValue("mUkupanIznos", ml_string(6655, "ukupan iznos:"))
                rpts.SetParameterValue("mFakturirao", ml_string(6656, "fakturirao:"))

                'provjeri jel postavljen flag za logo na vrh stranice umjesto na header stranice
                If GetSetting("Bratenex", "OM", "IspisiNazivFirmeNaA4", "1") = "1" And GetSetting("Bratenex", "OM", "LogoDokPlusTekst", "0") = "0" Then
                    rpts.PageHeaderSection5.SectionFormat.EnableSuppress = True
                    rpts.Section2.SectionFormat.EnableSuppress = True
                    rpts.SetParameterValue("NazivKorisnika", mNazivKorisnika)
                    rpts.SetParameterValue("AdresaKorisnika", mAdresaKorisnika)
                    rpts.SetParameterValue("Tel", mTelefon)
                    rpts.SetParameterValue("Fax", mFax)
                    rpts.SetParameterValue("Ziro", mZiro)
                    rpts.SetParameterValue("MB", mMB)
                    rpts.SetParameterValue("OIB", mOIB)
                    rpts.SetParameterValue("mTel", ml_string(89, "Telefon:"))
                    rpts.SetParameterValue("mFax", ml_string(23, "Fax:"))
                    rpts.SetParameterValue("mZiro", ml_string(1298, "Žiro račun:"))
                    rpts.SetParameterValue("mMB", ml_string(3393, "MB:"))
                    rpts.SetParameterValue("mOIB", ml_string(15, "OIB:"))
                    rpts.SetParameterValue("mIban", ml_string(1295, "IBAN:"))
                    rpts.SetParameterValue("mSwift", ml_string(4211, "SWIFT:"))
                    rpts.SetParameterValue("Iban", mIban & IIf(Len(mIban2) > 0, "," & mIban2, "") & IIf(Len(mIban3) > 0, "," & mIban3, ""))
                    rpts.SetParameterValue("Swift", mSwift & IIf(Len(mSwift2) > 0, "," & mSwift2, "") & IIf(Len(mSwift3) > 0, "," & mSwift3, ""))
                ElseIf GetSetting("Bratenex", "OM", "IspisiNazivFirmeNaA4", "1") = "0" And GetSetting("Bratenex", "OM", "LogoDokPlusTekst", "0") = "1" Then
                    rpts.PageHeaderSection5.SectionFormat.EnableSuppress = False
                    rpts.Section2.SectionFormat.EnableSuppress = True
                    rpts.SetParameterValue("NazivKorisnika", mNazivKorisnika)
                    rpts.SetParameterValue("AdresaKorisnika", mAdresaKorisnika)
                    rpts.SetParameterValue("Tel", mTelefon)
                    rpts.SetParameterValue("Fax", mFax)
                    rpts.SetParameterValue("Ziro", mZiro)
                    rpts.SetParameterValue("MB", mMB)
                    rpts.SetParameterValue("OIB", mOIB)
                    rpts.SetParameterValue("mTel", ml_string(89, "Telefon:"))
                    rpts.SetParameterValue("mFax", ml_string(23, "Fax:"))
                    rpts.SetParameterValue("mZiro", ml_string(1298, "Žiro račun:"))
                    rpts.SetParameterValue("mMB", ml_string(3393, "MB:"))
                    rpts.SetParameterValue("mOIB", ml_string(15, "OIB:"))
                    rpts.SetParameterValue("mIban", ml_string(1295, "IBAN:"))
                    rpts.SetParameterValue("mSwift", ml_string(4211, "SWIFT:"))
                    rpts.SetParameterValue("Iban", mIban & IIf(Len(mIban2) > 0, "," & mIban2, "") & IIf(Len(mIban3) > 0, "," & mIban3, ""))
                    rpts.SetParameterValue("Swift", mSwift & IIf(Len(mSwift2) > 0, "," & mSwift2, "") & IIf(Len(mSwift3) > 0, "," & mSwift3, ""))
                Else
                    rpts.SetParameterValue("NazivKorisnika", "")
                    rpts.SetParameterValue("AdresaKorisnika", "")
                    rpts.SetParameterValue("Tel", "")
                    rpts.SetParameterValue("Fax", "")
                    rpts.SetParameterValue("Ziro", "")
                    rpts.SetParameterValue("MB", "")
                    rpts.SetParameterValue("OIB", "")
                    rpts.SetParameterValue("mTel", "")
                    rpts.SetParameterValue("mFax", "")
                    rpts.SetParameterValue("mZiro", "")
                    rpts.SetParameterValue("mMB", "")
                    rpts.SetParameterValue("mOIB", "")
                    rpts.SetParameterValue("mIban", "")
                    rpts.SetParameterValue("mSwift", "")
                    rpts.SetParameterValue("Iban", "")
                    rpts.SetParameterValue("Swift", "")
                End If

                If GetSetting("Bratenex", "OM", "IspisNaMemorandum", "0") = "1" Then
                    'ovi podaci dohvaćaju iz setavanje što je true ili false a ne iz softa
                    rpts.PageHeaderSection5.SectionFormat.EnableSuppress = True
                    rpts.Section2.SectionFormat.EnableSuppress = False
                    rpts.Section2.Height = Convert.ToInt32(GetSetting("Bratenex", "OM", "VisinaMemoranduma", "2")) * 566.929133858
                    rpts.PageFooterSection2.Height = Convert.ToInt32(GetSetting("Bratenex", "OM", "VisinaMemorandumaFooter", "2")) * 566.929133858
                Else
                    rpts.Section2.SectionFormat.EnableSuppress = True
                    rpts.PageFooterSection2.Height = 0
                End If

                ' Same final logo check as the plain layout, overriding the section flags set
                ' above it.
                If GetSetting("Bratenex", "OM", "LogoNaDok", "0") = "1" Or GetSetting("Bratenex", "OM", "LogoDokPlusTekst", "0") = "1" Then
                    If IsNothing(dtLogo) Then
                        rpts.PageHeaderSection5.SectionFormat.EnableSuppress = True
                    Else
                        rpts.PageHeaderSection5.SectionFormat.EnableSuppress = False
                    End If
                End If
                rpts.SetParameterValue("MT", m_MT)

                rpts.SetParameterValue("rptInfo", ml_string(5135, " SmartPOS Ver:") & My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor & "." & My.Application.Info.Version.Build & ", " & My.Computer.Name & ", " & My.User.Name & ", " & Format(DateTime.Now, "dd.MM.yyyy HH:mm:ss"))

                rpts.SetParameterValue("Blagajna", m_BlagajnaNaziv)

                rpts.SetParameterValue("Datum", MjestoInzistiranjaVirmana & "," & Format(mDatum, "dd.MM.yyyy HH:mm:ss"))
                rpts.SetParameterValue("DatumValute", Format(mDatum.AddDays(odgoda), "dd.MM.yyyy"))
                rpts.SetParameterValue("DatumIsporuke", Format(mDatum, "dd.MM.yyyy HH:mm:ss"))
                rpts.SetParameterValue("Broj", m_BrojRacuna & "-" & MTFiskalOznaka(MT) & "-" & BrBrivovik)
                rpts.SetParameterValue("NazivKupca", m_NazivFirme)
                rpts.SetParameterValue("AdresaKupca", m_Adresa)
                rpts.SetParameterValue("GradKupca", IIf(m_GradKupaca = "", m_Grad, m_Grad & "," & m_GradKupaca))

                rpts.SetParameterValue("MBKupca", m_MB)
                rpts.SetParameterValue("OIBKupca", m_OIB)
                rpts.SetParameterValue("Djelatnik", m_Operater)
                rpts.SetParameterValue("ImeOperatera", m_Operater)

                If dtPor.Rows.Count > 0 Then
                    rpts.SetParameterValue("VisiblePorezi", 1)
                Else
                    rpts.SetParameterValue("VisiblePorezi", 0)
                End If

                ' Same exemption lookup as the plain layout. Only here can BrojUgovora be
                ' non-empty, because only Adresar customers fill it.
                If m_BezPoreza = True Then

                    Dim dtoo As DataTable = SelectResult("Select Opis from PDVOslobodjenja where ID=" & m_PDVOslID, , True)
                    Dim m_PDVOslDescription As String = ""
                    If dtoo.Rows.Count > 0 Then m_PDVOslDescription = dtoo.Rows(0)("Opis")

                    rpts.SetParameterValue("BezPoreza", m_PDVOslDescription)
                    rpts.SetParameterValue("BrojUgovora", m_BrojUgovora)
                Else
                    rpts.SetParameterValue("BezPoreza", "")
                    rpts.SetParameterValue("BrojUgovora", "")
                End If

                ' Unlike the plain layout, NijeUSusPDV is given a value explicitly in both cases.
                If mSUSPDV = 0 Then
                    If Prije_01072013 = True Then
                        rpts.SetParameterValue("NijeUSusPDV", ml_string(5136, "Obveznik nije u sustavu PDV-a sukladno članku 22.st.1. Zakona o PDV-u"))
                    Else
                        rpts.SetParameterValue("NijeUSusPDV", ml_string(5137, "Poduzetnik nije u sustavu PDV-a prema čl. 90. Zakona o PDV-u, PDV nije obračunat"))
                    End If
                Else
                    rpts.SetParameterValue("NijeUSusPDV", "")
                End If
                rpts.SetParameterValue("Footer1", Footer1St)
                rpts.SetParameterValue("Footer2", Footer2St)
                rpts.SetParameterValue("Footer3", Footer3St)
                rpts.SetParameterValue("PopustRacun", m_Popust)
                rpts.SetParameterValue("PodaciORegi", PodaciORegIIndividualnaRacunovodstvenaEvidencija)
                ' R - 1 before the cutoff. After it, mR12 equal to 2 gives R - 2 with its note,
                ' and any other value leaves both parameters empty.
                If Prije_01072013 = True Then
                    rpts.SetParameterValue("R1", "R - 1")
                    rpts.SetParameterValue("NapomenaR2", "")
                End If
                If Prije_01072013 = False Then
                    If mR12 = 2 Then
                        rpts.SetParameterValue("R1", "R - 2")
                        rpts.SetParameterValue("NapomenaR2", ml_string(5138, "Obračun prema naplaćenoj naknadi, po čl.197 st.4 Pravilnika o PDV-u"))
                    Else
                        rpts.SetParameterValue("R1", "")
                        rpts.SetParameterValue("NapomenaR2", "")
                    End If
                End If
                rpts.SetParameterValue("VrstaRacuna", ml_string(5140, "KOPIJA ") & ml_string(5141, "OTPREMNICA / RAČUN"))

                ' ZKI and JIR are cleared and then printed only when VrstaPlacanjaSeFiskalizira
                ' accepts the IDPlacanja of the first payment row read with the header.
                rpts.SetParameterValue("ZKI", "")
                rpts.SetParameterValue("JIR", "")
                If VrstaPlacanjaSeFiskalizira(m_IDPlacanja) Then
                    rpts.SetParameterValue("ZKI", IIf(m_ZKI <> "", "ZKI: " & m_ZKI, ""))
                    rpts.SetParameterValue("JIR", IIf(m_JIR <> "", "JIR: " & m_JIR, ""))
                End If

                ' Paragon is never printed in this layout, even when the header has one.
                rpts.SetParameterValue("Paragon", "")

                rpts.SetParameterValue("NazivKupcaNap", KupacSt & " " & TelefonSt)
                rpts.SetParameterValue("AdresaKupcaNap", AdresaSt)
                rpts.SetParameterValue("GradKupcaNap", MjestoSt)
                rpts.SetParameterValue("OIBKupcaNap", AdresaDostave)
                rpts.SetParameterValue("NapomenaKupacNap", NapomenaKupacDostave)
                rpts.SetParameterValue("Napomena", m_Napomena)


                ' Same modal display and cleanup as the plain layout.
                frmCR.WindowState = FormWindowState.Maximized
                frmCR.ShowDialog()
                frmCR.CrystalReportViewer1.ReportSource = Nothing
                rpts.Close()
                rpts.Dispose()
            End If
        Catch ex As Exception
            poruka_radim(True, "", "")
            Poruka(ex.Message)
        End Try
    End Sub


End Class
