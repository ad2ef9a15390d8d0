' Prints the line items of one bill, reading from MprStavke and MPRPorezi when Zakljuceni is set,
' or from RacuniS and RacuniPorezi otherwise. The single method first loads the item rows, the
' bill total and an article-to-tax mapping. It then may call POSIspis with PodaciRačuna when item
' 1 is requested, and either writes caller-supplied text or walks each item row. For each row it
' builds a tax-category label from porezipdv and porezipp, writes name, descriptions, quantity,
' price, label and gross amount, and adds a discount or surcharge line. When myPrinter.ESCslip is
' set, a single-line row layout is used and a numbered page footer is inserted every
' SlipBrojRedova rows; exceptions end in a message box and are not passed to the caller.
Imports SmartSRVConector
Imports DevExpress.XtraReports.UI
Imports CrystalDecisions.ReportSource
Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports.Engine
Imports System.Data.OleDb
Imports ADODB
Imports OpenNETCF.Desktop.Communication
Imports System.Data.SqlServerCe
Partial Module modPOSIspisi
    ''' <summary>
    ''' BrStavke 99999 means every item of the bill; any other value selects the one row with that
    ''' BrStavke, and in that case Zbirno has no effect. Zakljuceni switches every query between the
    ''' MprStavke/MPRPorezi and RacuniS/RacuniPorezi tables. A non-empty DetaljnoStavkeTekst
    ''' replaces all per-row output. OslobodjenoPoreza blanks the porezipdv part of each category
    ''' label but keeps the porezipp part.
    ''' </summary>
    Private Sub IspisStavkeRačunaWIN(ByVal IDRačuna As Long, Optional ByVal BrStavke As Integer = 99999, Optional ByVal Zbirno As Boolean = False, Optional ByVal Zakljuceni As Boolean = False, Optional ByVal DetaljnoStavkeTekst As String = "", Optional ByVal OslobodjenoPoreza As Boolean = False)
        ' Single-row result holding the summed Iznos of the bill; whether it is zero decides which
        ' of the two row branches below runs.
        Dim IznosRacuna As DataTable
        Dim Stavke As DataTable = Nothing
        Dim PoreziStavki As DataTable
        Dim NazArtiklaPosto As String = ""
        Dim NazArtikla As String = ""
        ' Printed after the gross amount in the ESCslip layout when non-empty; both start empty
        ' and nothing in this method assigns them.
        Dim CijenaOsnova As String = ""
        Dim Cijena As String = ""
        ' Pages completed so far in the ESCslip layout; LastRow is the row index after which the
        ' next page footer is written.
        Dim BrStranica As Integer = 0
        Dim LastRow As Integer = 0
        Dim PorezKategorija As String
        ' Opis1 to Opis5 of the current row, printed together only when Opis1 is non-empty.
        Dim DodatnoOpis1 As String = ""
        Dim DodatnoOpis2 As String = ""
        Dim DodatnoOpis3 As String = ""
        Dim DodatnoOpis4 As String = ""
        Dim DodatnoOpis5 As String = ""
        ' Appended to every item and total WHERE clause. It starts empty and is not reassigned
        ' here, so those filters reduce to the bill ID, plus BrStavke when a single item is asked
        ' for. The tax-mapping queries do not include it.
        Dim StavkaUslov As String = ""
        Try
            ' 99999 is the all-items value, matching the parameter default.
            If BrStavke = 99999 Then
                ' Grouped mode sums Kolicina and Iznos over rows that agree on article, type,
                ' price, discount, price type, promotion, all five option pairs and all five
                ' descriptions. Two lines of one article that differ in any of these stay
                ' separate. Rows come ordered by Artikli.Hrana rather than by item number.
                If Zbirno Then
                    If Zakljuceni Then
                        Stavke = modSmartOffice.SelectResult("select IDArtikla,MprStavke.Vrsta,sum(Kolicina) as kolicina, sum(Iznos) as Iznos, NazivArtikla,MPC, Popust, VrstaCijene, NazivAkcije, OpcijaIDGrupe1, OpcijaID1, OpcijaIDGrupe2, OpcijaID2, OpcijaIDGrupe3, OpcijaID3, OpcijaIDGrupe4, OpcijaID4, OpcijaIDGrupe5, OpcijaID5, Opis1,Opis2,Opis3,Opis4,Opis5,Artikli.Hrana from MprStavke inner join Artikli on MprStavke.IDArtikla=Artikli.ID where MprStavke.ID=" & IDRačuna & StavkaUslov & " Group by IDArtikla,MprStavke.Vrsta,MPC,NazivArtikla,Popust,VrstaCijene,NazivAkcije, OpcijaIDGrupe1, OpcijaID1, OpcijaIDGrupe2, OpcijaID2, OpcijaIDGrupe3, OpcijaID3, OpcijaIDGrupe4, OpcijaID4, OpcijaIDGrupe5, OpcijaID5,Opis1,Opis2,Opis3,Opis4,Opis5,Artikli.Hrana Order by Artikli.Hrana", Nothing, True)
                    Else
                        Stavke = modSmartOffice.SelectResult("select IDArtikla,RacuniS.Vrsta,sum(Kolicina) as kolicina, sum(Iznos) as Iznos, NazivArtikla,MPC, Popust, VrstaCijene, NazivAkcije, OpcijaIDGrupe1, OpcijaID1, OpcijaIDGrupe2, OpcijaID2, OpcijaIDGrupe3, OpcijaID3, OpcijaIDGrupe4, OpcijaID4, OpcijaIDGrupe5, OpcijaID5, Opis1,Opis2,Opis3,Opis4,Opis5,Artikli.Hrana from RacuniS inner join Artikli on RacuniS.IDArtikla=Artikli.ID where RacuniS.ID=" & IDRačuna & StavkaUslov & " Group by IDArtikla,RacuniS.Vrsta,MPC,NazivArtikla,Popust,VrstaCijene,NazivAkcije, OpcijaIDGrupe1, OpcijaID1, OpcijaIDGrupe2, OpcijaID2, OpcijaIDGrupe3, OpcijaID3, OpcijaIDGrupe4, OpcijaID4, OpcijaIDGrupe5, OpcijaID5,Opis1,Opis2,Opis3,Opis4,Opis5,Artikli.Hrana Order by Artikli.Hrana", Nothing, True)
                    End If
                Else
                    If Zakljuceni Then
                        ' Ungrouped mode returns every stored line in item order.
                        Stavke = modSmartOffice.SelectResult("SELECT * FROM MprStavke WHERE ID=" & IDRačuna & StavkaUslov & " Order BY BrStavke", Nothing, True)
                    Else
                        Stavke = modSmartOffice.SelectResult("SELECT * FROM RacuniS WHERE ID=" & IDRačuna & StavkaUslov & " Order BY BrStavke", Nothing, True)
                    End If
                End If
            Else
                If Zakljuceni Then
                    ' Single-item mode still loads the whole bill's total below, so the zero-total
                    ' decision depends on the whole bill, not on this line.
                    Stavke = modSmartOffice.SelectResult("SELECT * FROM MprStavke WHERE ID=" & IDRačuna & StavkaUslov & " and BrStavke=" & BrStavke & " Order BY BrStavke", Nothing, True)
                Else
                    Stavke = modSmartOffice.SelectResult("SELECT * FROM RACUNIS WHERE ID=" & IDRačuna & StavkaUslov & " and BrStavke=" & BrStavke & " Order BY BrStavke", Nothing, True)
                End If
            End If
            If Zakljuceni Then
                ' SUM over the same filter as the item queries. Rows(0) of this result is read
                ' only inside the row loop, so a bill with no items never reaches that comparison.
                IznosRacuna = modSmartOffice.SelectResult("Select sum(Iznos) as Iznos from MprStavke where ID=" & IDRačuna & StavkaUslov, Nothing, True)
            Else
                IznosRacuna = modSmartOffice.SelectResult("Select sum(Iznos) as Iznos from RacuniS where ID=" & IDRačuna & StavkaUslov, Nothing, True)
            End If
            If Zakljuceni Then
                ' Maps each article on the bill to its tax ID, restricted to VrstaPoreza 0 and
                ' grouped, so an article appears once per distinct tax ID. The per-row lookup
                ' takes the first matching row, so when one article has several tax IDs only one
                ' of them feeds the label.
                PoreziStavki = modSmartOffice.SelectResult(" Select MPRStavke.IDArtikla, MPRPorezi.PorezID from MPRStavke inner join MPRPorezi on MPRStavke.ID = MPRPorezi.ID and MPRStavke.BrStavke = MPRPorezi.BrStavke where MPRPorezi.ID = " & IDRačuna & " and MPRPorezi.VrstaPoreza = 0 group by MPRStavke.IDArtikla, MPRPorezi.PorezID", Nothing, True)
            Else
                PoreziStavki = modSmartOffice.SelectResult(" Select RacuniS.IDArtikla, RacuniPorezi.PorezID from RacuniS inner join RacuniPorezi on RacuniS.ID = RacuniPorezi.ID and RacuniS.BrStavke = RacuniPorezi.BrStavke where RacuniPorezi.ID = " & IDRačuna & " and RacuniPorezi.VrstaPoreza = 0 group by RacuniS.IDArtikla, RacuniPorezi.PorezID", Nothing, True)
            End If
            ' Asking for item 1 first calls POSIspis with what PodaciRačuna returns for this bill,
            ' so a caller printing items one at a time gets that output once, before the first
            ' item. The all-items call (99999) does not trigger it.
            If BrStavke = 1 Then
                POSIspis(PodaciRačuna(IDRačuna, False, False, False, False, False, False), False, "")
            End If
            ' Caller-supplied text replaces the row loop entirely, so neither item rows nor page
            ' footers are written in this case.
            If DetaljnoStavkeTekst <> "" Then
                p.Print(DetaljnoStavkeTekst)
            Else
                ' Each pass handles one item row and then, in the ESCslip layout, checks whether a
                ' page footer is due.
                For Ind As Integer = 0 To Stavke.Rows.Count - 1
                    ' A bill totalling zero prints every row, including zero-quantity ones.
                    ' Otherwise the Else branch skips rows whose Kolicina is 0. Apart from that
                    ' filter and the ESCslip column positions, both branches write the same
                    ' output.
                    If IznosRacuna.Rows(0)("Iznos") = 0 Then
                        Dim porezdt As DataTable = Nothing
                        ' Linear scan for the row's article; the first match runs one porezipdv
                        ' query and ends the scan.
                        For i As Integer = 0 To PoreziStavki.Rows.Count - 1
                            If PoreziStavki.Rows(i)("IDArtikla") = Stavke.Rows(Ind)("IDArtikla") Then
                                porezdt = modSmartOffice.SelectResult("select kategorija from porezipdv where ID=" & PoreziStavki.Rows(i)("PorezID"), Nothing, True)
                                Exit For
                            End If
                        Next
                        ' Label rules: no mapped tax ID gives an empty first part; a tax ID
                        ' without a porezipdv row gives "?"; a found category is used unless
                        ' OslobodjenoPoreza blanks it.
                        If Not IsNothing(porezdt) Then
                            If porezdt.Rows.Count > 0 Then
                                If OslobodjenoPoreza Then
                                    PorezKategorija = ""
                                Else
                                    PorezKategorija = porezdt.Rows(0)("Kategorija")
                                End If
                            Else
                                PorezKategorija = "?"
                            End If
                        Else
                            PorezKategorija = ""
                        End If
                        ' The porezipp category, reached through the article's pp column, is
                        ' appended, or "?" when there is none. For example, porezipdv "A" with no
                        ' porezipp row yields "A?", and no mapped tax ID with porezipp "B" yields
                        ' "B".
                        porezdt = modSmartOffice.SelectResult("select kategorija from porezipp inner join artikli on porezipp.id=artikli.pp where artikli.id=" & Stavke.Rows(Ind)("IDArtikla"), Nothing, True)
                        If porezdt.Rows.Count <> 0 Then
                            PorezKategorija = PorezKategorija & porezdt.Rows(0)("Kategorija")
                        Else
                            PorezKategorija = PorezKategorija & "?"
                        End If
                        porezdt = Nothing
                        ' Mid cuts the name to myPrinter.ZnakovaUredu characters, so it fits a row
                        ' of that width.
                        NazArtikla = Mid(Stavke.Rows(Ind)("NazivArtikla"), 1, myPrinter.ZnakovaUredu).ToString()
                        NazArtikla = Mid(Stavke.Rows(Ind)("NazivArtikla"), 1, myPrinter.ZnakovaUredu).ToString()
                        ' Outside the ESCslip layout the name gets its own line. In the ESCslip
                        ' layout it is written later, on the same line as the numbers.
                        If IsNothing(myPrinter.ESCslip) Then
                            p.Print(NazArtikla)
                        End If
                        DodatnoOpis1 = Stavke.Rows(Ind)("Opis1")
                        DodatnoOpis2 = Stavke.Rows(Ind)("Opis2")
                        DodatnoOpis3 = Stavke.Rows(Ind)("Opis3")
                        DodatnoOpis4 = Stavke.Rows(Ind)("Opis4")
                        DodatnoOpis5 = Stavke.Rows(Ind)("Opis5")
                        ' Only an empty Opis1 suppresses this line; when Opis1 is set, all five
                        ' fields are joined without separators onto one line.
                        If Len(DodatnoOpis1) > 0 Then
                            p.Print(DodatnoOpis1 & DodatnoOpis2 & DodatnoOpis3 & DodatnoOpis4 & DodatnoOpis5)

                        End If
                        ' CurrentX is set to 1000 less the TextWidth of the quantity, so the
                        ' quantity (three decimals) ends at 1000. " x " follows at 1200, the price
                        ' (two decimals) is right-aligned to 2500 and the label starts at 3000.
                        ' POSDesno then receives the gross amount Kolicina × MPC.
                        If IsNothing(myPrinter.ESCslip) Then
                            ' The branch for rows under 40 characters uses the same positions and
                            ' amounts as this one.
                            If myPrinter.ZnakovaUredu >= 40 Then
                                p.CurrentX = 1000 - (p.TextWidth(Format(Stavke.Rows(Ind)("Kolicina"), "#,##0.000").ToString()))
                                p.Write(Format(Stavke.Rows(Ind)("Kolicina"), "#,##0.000").ToString())
                                p.CurrentX = 1200
                                p.Write(" x ")
                                p.CurrentX = 2500 - (p.TextWidth(Format(Stavke.Rows(Ind)("MPC"), "#,##0.00").ToString()))
                                p.Write(Format(Stavke.Rows(Ind)("MPC"), "#,##0.00").ToString())
                                p.CurrentX = 3000
                                p.Write(PorezKategorija.ToString())
                                ' A 100% discount is handled separately because the general
                                ' formula divides Iznos by 1 − Popust/100, which is zero at 100.
                                ' Here the reduction is the negated gross, so gross and reduction
                                ' cancel out; the inner Popust check always holds in this branch.
                                If Stavke.Rows(Ind)("Popust") = 100 Then
                                    POSDesno(Format(Stavke.Rows(Ind)("Kolicina") * Stavke.Rows(Ind)("MPC"), "#,##0.00").ToString())
                                    If Stavke.Rows(Ind)("Popust") <> 0 Then
                                        p.CurrentX = 1000
                                        ' The sign is inverted for display: a positive Popust
                                        ' shows "-" and a negative one shows "+", followed by its
                                        ' absolute value with two decimals.
                                        p.Write(IIf(Stavke.Rows(Ind)("Popust") < 0, "+", "-") & Format(Math.Abs(Stavke.Rows(Ind)("Popust")), "#,##0.00") & "%")
                                        POSDesno(Format(-Stavke.Rows(Ind)("Kolicina") * Stavke.Rows(Ind)("MPC"), "#,##0.00").ToString)
                                    End If
                                Else
                                    ' The gross amount Kolicina × MPC is printed before any
                                    ' discount line.
                                    POSDesno(Format(Stavke.Rows(Ind)("Kolicina") * Stavke.Rows(Ind)("MPC"), "#,##0.00").ToString())
                                    If Stavke.Rows(Ind)("Popust") <> 0 Then
                                        p.CurrentX = 1000
                                        p.Write(IIf(Stavke.Rows(Ind)("Popust") < 0, "+", "-") & Format(Math.Abs(Stavke.Rows(Ind)("Popust")), "#,##0.00") & "%")
                                        ' The reduction is rebuilt from the stored net Iznos:
                                        ' gross = Iznos / (1 − Popust/100), and reduction = gross
                                        ' × Popust/100, printed negated. For example, Iznos 90
                                        ' with Popust 10 gives 90 / 0.9 = 100 and prints "-10.00".
                                        ' Popust −5 on Iznos 105 gives 105 / 1.05 = 100 and prints
                                        ' "5.00" beside "+5.00%".
                                        POSDesno(Format(-Stavke.Rows(Ind)("Iznos") / (1 - (Stavke.Rows(Ind)("Popust") / 100)) * Stavke.Rows(Ind)("Popust") / 100, "#,##0.00").ToString)
                                    End If
                                End If

                            Else
                                p.CurrentX = 1000 - (p.TextWidth(Format(Stavke.Rows(Ind)("Kolicina"), "#,##0.000").ToString()))
                                p.Write(Format(Stavke.Rows(Ind)("Kolicina"), "#,##0.000").ToString())
                                p.CurrentX = 1200
                                p.Write(" x ")
                                p.CurrentX = 2500 - (p.TextWidth(Format(Stavke.Rows(Ind)("MPC"), "#,##0.00").ToString()))
                                p.Write(Format(Stavke.Rows(Ind)("MPC"), "#,##0.00").ToString())
                                p.CurrentX = 3000
                                p.Write(PorezKategorija.ToString())
                                If Stavke.Rows(Ind)("Popust") = 100 Then
                                    POSDesno(Format(Stavke.Rows(Ind)("Kolicina") * Stavke.Rows(Ind)("MPC"), "#,##0.00").ToString())

                                    If Stavke.Rows(Ind)("Popust") <> 0 Then
                                        p.CurrentX = 1000
                                        p.Write(IIf(Stavke.Rows(Ind)("Popust") < 0, "+", "-") & Format(Math.Abs(Stavke.Rows(Ind)("Popust")), "#,##0.00") & "%")
                                        POSDesno(Format(-Stavke.Rows(Ind)("Kolicina") * Stavke.Rows(Ind)("MPC"), "#,##0.00").ToString)
                                    End If
                                Else
                                    POSDesno(Format(Stavke.Rows(Ind)("Kolicina") * Stavke.Rows(Ind)("MPC"), "#,##0.00").ToString())
                                    If Stavke.Rows(Ind)("Popust") <> 0 Then
                                        p.CurrentX = 1000
                                        p.Write(IIf(Stavke.Rows(Ind)("Popust") < 0, "+", "-") & Format(Math.Abs(Stavke.Rows(Ind)("Popust")), "#,##0.00") & "%")
                                        POSDesno(Format(-Stavke.Rows(Ind)("Iznos") / (1 - (Stavke.Rows(Ind)("Popust") / 100)) * Stavke.Rows(Ind)("Popust") / 100, "#,##0.00").ToString)
                                    End If
                                End If
                            End If
                        Else
                            ' ESCslip layout for a zero-total bill: name first, then quantity,
                            ' "x", price and label, each starting at a fixed position (4000, 5000,
                            ' 6000, 7000) without right-alignment, then the gross amount through
                            ' POSDesno.
                            p.Write(NazArtikla)
                            p.CurrentX = 4000
                            p.Write(Format(Stavke.Rows(Ind)("Kolicina"), "#,##0.000").ToString())
                            p.CurrentX = 5000
                            p.Write("x")
                            p.CurrentX = 6000
                            p.Write(Format(Stavke.Rows(Ind)("MPC"), "#,##0.00").ToString())
                            p.CurrentX = 7000
                            p.Write(PorezKategorija.ToString())
                            If Stavke.Rows(Ind)("Popust") = 100 Then
                                POSDesno(Format(Stavke.Rows(Ind)("Kolicina") * Stavke.Rows(Ind)("MPC"), "#,##0.00").ToString())
                                ' When set, CijenaOsnova and Cijena are printed between the gross
                                ' amount and the discount line.
                                If CijenaOsnova <> "" Then
                                    p.Print(CijenaOsnova)
                                End If
                                If Cijena <> "" Then
                                    p.Print(Cijena)
                                End If
                                If Stavke.Rows(Ind)("Popust") <> 0 Then
                                    p.CurrentX = 1000
                                    p.Write(IIf(Stavke.Rows(Ind)("Popust") < 0, "+", "-") & Format(Math.Abs(Stavke.Rows(Ind)("Popust")), "#,##0.00") & "%")
                                    POSDesno(Format(-Stavke.Rows(Ind)("Kolicina") * Stavke.Rows(Ind)("MPC"), "#,##0.00").ToString)
                                End If
                            Else
                                POSDesno(Format(Stavke.Rows(Ind)("Kolicina") * Stavke.Rows(Ind)("MPC"), "#,##0.00").ToString())
                                If CijenaOsnova <> "" Then
                                    p.Print(CijenaOsnova)
                                End If
                                If Cijena <> "" Then
                                    p.Print(Cijena)
                                End If
                                If Stavke.Rows(Ind)("Popust") <> 0 Then
                                    p.CurrentX = 1000
                                    p.Write(IIf(Stavke.Rows(Ind)("Popust") < 0, "+", "-") & Format(Math.Abs(Stavke.Rows(Ind)("Popust")), "#,##0.00") & "%")
                                    POSDesno(Format(-Stavke.Rows(Ind)("Iznos") / (1 - (Stavke.Rows(Ind)("Popust") / 100)) * Stavke.Rows(Ind)("Popust") / 100, "#,##0.00").ToString)
                                End If
                            End If
                        End If
                    Else
                        ' On a bill with a non-zero total, zero-quantity rows print nothing but
                        ' still advance Ind, so they count toward the ESCslip page footer below.
                        If Stavke.Rows(Ind)("Kolicina") <> 0 Then
                            Dim porezdt As DataTable = Nothing
                            ' The label is built as in the zero-total branch: first matching tax
                            ' ID, porezipdv category or "?", blanked by OslobodjenoPoreza, then
                            ' the porezipp category or "?" appended.
                            For i As Integer = 0 To PoreziStavki.Rows.Count - 1
                                If PoreziStavki.Rows(i)("IDArtikla") = Stavke.Rows(Ind)("IDArtikla") Then
                                    porezdt = modSmartOffice.SelectResult("select kategorija from porezipdv where ID=" & PoreziStavki.Rows(i)("PorezID"), Nothing, True)
                                    Exit For
                                End If
                            Next
                            If Not IsNothing(porezdt) Then
                                If porezdt.Rows.Count > 0 Then
                                    If OslobodjenoPoreza Then
                                        PorezKategorija = ""
                                    Else
                                        PorezKategorija = porezdt.Rows(0)("Kategorija")
                                    End If
                                Else
                                    PorezKategorija = "?"
                                End If
                            Else
                                PorezKategorija = ""
                            End If
                            porezdt = modSmartOffice.SelectResult("select kategorija from porezipp inner join artikli on porezipp.id=artikli.pp where artikli.id=" & Stavke.Rows(Ind)("IDArtikla"), Nothing, True)
                            If porezdt.Rows.Count <> 0 Then
                                PorezKategorija = PorezKategorija & porezdt.Rows(0)("Kategorija")
                            Else
                                PorezKategorija = PorezKategorija & "?"
                            End If
                            porezdt = Nothing
                            NazArtikla = Mid(Stavke.Rows(Ind)("NazivArtikla"), 1, myPrinter.ZnakovaUredu).ToString()
                            NazArtikla = Mid(Stavke.Rows(Ind)("NazivArtikla"), 1, myPrinter.ZnakovaUredu).ToString()
                            If IsNothing(myPrinter.ESCslip) Then
                                p.Print(NazArtikla)
                            End If
                            DodatnoOpis1 = Stavke.Rows(Ind)("Opis1")
                            DodatnoOpis2 = Stavke.Rows(Ind)("Opis2")
                            DodatnoOpis3 = Stavke.Rows(Ind)("Opis3")
                            DodatnoOpis4 = Stavke.Rows(Ind)("Opis4")
                            DodatnoOpis5 = Stavke.Rows(Ind)("Opis5")
                            If Len(DodatnoOpis1) > 0 Then
                                p.Print(DodatnoOpis1 & DodatnoOpis2 & DodatnoOpis3 & DodatnoOpis4 & DodatnoOpis5)

                            End If
                            ' The non-ESCslip layout here matches the zero-total branch, including
                            ' the separate 100% case and the rebuilt-reduction formula.
                            If IsNothing(myPrinter.ESCslip) Then
                                If myPrinter.ZnakovaUredu >= 40 Then
                                    p.CurrentX = 1000 - (p.TextWidth(Format(Stavke.Rows(Ind)("Kolicina"), "#,##0.000").ToString()))
                                    p.Write(Format(Stavke.Rows(Ind)("Kolicina"), "#,##0.000").ToString())
                                    p.CurrentX = 1200
                                    p.Write(" x ")
                                    p.CurrentX = 2500 - (p.TextWidth(Format(Stavke.Rows(Ind)("MPC"), "#,##0.00").ToString()))
                                    p.Write(Format(Stavke.Rows(Ind)("MPC"), "#,##0.00").ToString())
                                    p.CurrentX = 3000
                                    p.Write(PorezKategorija.ToString())
                                    If Stavke.Rows(Ind)("Popust") = 100 Then
                                        POSDesno(Format(Stavke.Rows(Ind)("Kolicina") * Stavke.Rows(Ind)("MPC"), "#,##0.00").ToString())
                                        If Stavke.Rows(Ind)("Popust") <> 0 Then
                                            p.CurrentX = 1000
                                            p.Write(IIf(Stavke.Rows(Ind)("Popust") < 0, "+", "-") & Format(Math.Abs(Stavke.Rows(Ind)("Popust")), "#,##0.00") & "%")
                                            POSDesno(Format(-Stavke.Rows(Ind)("Kolicina") * Stavke.Rows(Ind)("MPC"), "#,##0.00").ToString)
                                        End If
                                    Else
                                        POSDesno(Format(Stavke.Rows(Ind)("Kolicina") * Stavke.Rows(Ind)("MPC"), "#,##0.00").ToString())
                                        If Stavke.Rows(Ind)("Popust") <> 0 Then
                                            p.CurrentX = 1000
                                            p.Write(IIf(Stavke.Rows(Ind)("Popust") < 0, "+", "-") & Format(Math.Abs(Stavke.Rows(Ind)("Popust")), "#,##0.00") & "%")
                                            POSDesno(Format(-Stavke.Rows(Ind)("Iznos") / (1 - (Stavke.Rows(Ind)("Popust") / 100)) * Stavke.Rows(Ind)("Popust") / 100, "#,##0.00").ToString)
                                        End If
                                    End If

                                Else
                                    p.CurrentX = 1000 - (p.TextWidth(Format(Stavke.Rows(Ind)("Kolicina"), "#,##0.000").ToString()))
                                    p.Write(Format(Stavke.Rows(Ind)("Kolicina"), "#,##0.000").ToString())
                                    p.CurrentX = 1200
                                    p.Write(" x ")
                                    p.CurrentX = 2500 - (p.TextWidth(Format(Stavke.Rows(Ind)("MPC"), "#,##0.00").ToString()))
                                    p.Write(Format(Stavke.Rows(Ind)("MPC"), "#,##0.00").ToString())
                                    p.CurrentX = 3000
                                    p.Write(PorezKategorija.ToString())
                                    If Stavke.Rows(Ind)("Popust") = 100 Then
                                        POSDesno(Format(Stavke.Rows(Ind)("Kolicina") * Stavke.Rows(Ind)("MPC"), "#,##0.00").ToString())
                                        If Stavke.Rows(Ind)("Popust") <> 0 Then
                                            p.CurrentX = 1000
                                            p.Write(IIf(Stavke.Rows(Ind)("Popust") < 0, "+", "-") & Format(Math.Abs(Stavke.Rows(Ind)("Popust")), "#,##0.00") & "%")
                                            POSDesno(Format(-Stavke.Rows(Ind)("Kolicina") * Stavke.Rows(Ind)("MPC"), "#,##0.00").ToString)
                                        End If
                                    Else
                                        POSDesno(Format(Stavke.Rows(Ind)("Kolicina") * Stavke.Rows(Ind)("MPC"), "#,##0.00").ToString())
                                        If Stavke.Rows(Ind)("Popust") <> 0 Then
                                            p.CurrentX = 1000
                                            p.Write(IIf(Stavke.Rows(Ind)("Popust") < 0, "+", "-") & Format(Math.Abs(Stavke.Rows(Ind)("Popust")), "#,##0.00") & "%")
                                            POSDesno(Format(-Stavke.Rows(Ind)("Iznos") / (1 - (Stavke.Rows(Ind)("Popust") / 100)) * Stavke.Rows(Ind)("Popust") / 100, "#,##0.00").ToString)
                                        End If
                                    End If
                                End If
                            Else
                                ' ESCslip layout for a non-zero total: quantity right-aligned to
                                ' 4000, "  x  " from 4000, price right-aligned to 5000 and the
                                ' label from 5000. This lines the numbers up on their right edges,
                                ' unlike the zero-total variant.
                                p.Write(NazArtikla)
                                p.CurrentX = 4000 - (p.TextWidth(Format(Stavke.Rows(Ind)("Kolicina"), "#,##0.000").ToString()))
                                p.Write(Format(Stavke.Rows(Ind)("Kolicina"), "#,##0.000").ToString())
                                p.CurrentX = 4000
                                p.Write("  x  ")
                                p.CurrentX = 5000 - (p.TextWidth(Format(Stavke.Rows(Ind)("MPC"), "#,##0.00").ToString()))
                                p.Write(Format(Stavke.Rows(Ind)("MPC"), "#,##0.00").ToString())
                                p.CurrentX = 5000
                                p.Write(PorezKategorija.ToString())
                                ' The same 100% split as above applies, with CijenaOsnova and
                                ' Cijena inserted before the discount line.
                                If Stavke.Rows(Ind)("Popust") = 100 Then
                                    POSDesno(Format(Stavke.Rows(Ind)("Kolicina") * Stavke.Rows(Ind)("MPC"), "#,##0.00").ToString())
                                    If CijenaOsnova <> "" Then
                                        p.Print(CijenaOsnova)
                                    End If
                                    If Cijena <> "" Then
                                        p.Print(Cijena)
                                    End If
                                    If Stavke.Rows(Ind)("Popust") <> 0 Then
                                        p.CurrentX = 1000
                                        p.Write(IIf(Stavke.Rows(Ind)("Popust") < 0, "+", "-") & Format(Math.Abs(Stavke.Rows(Ind)("Popust")), "#,##0.00") & "%")
                                        POSDesno(Format(-Stavke.Rows(Ind)("Kolicina") * Stavke.Rows(Ind)("MPC"), "#,##0.00").ToString)
                                    End If
                                Else
                                    POSDesno(Format(Stavke.Rows(Ind)("Kolicina") * Stavke.Rows(Ind)("MPC"), "#,##0.00").ToString())
                                    If CijenaOsnova <> "" Then
                                        p.Print(CijenaOsnova)
                                    End If
                                    If Cijena <> "" Then
                                        p.Print(Cijena)
                                    End If
                                    If Stavke.Rows(Ind)("Popust") <> 0 Then
                                        p.CurrentX = 1000
                                        p.Write(IIf(Stavke.Rows(Ind)("Popust") < 0, "+", "-") & Format(Math.Abs(Stavke.Rows(Ind)("Popust")), "#,##0.00") & "%")
                                        POSDesno(Format(-Stavke.Rows(Ind)("Iznos") / (1 - (Stavke.Rows(Ind)("Popust") / 100)) * Stavke.Rows(Ind)("Popust") / 100, "#,##0.00").ToString)
                                    End If
                                End If
                            End If
                        End If
                    End If
                    ' The page check runs for every row index, printed or skipped, and only in the
                    ' ESCslip layout.
                    If Not IsNothing(myPrinter.ESCslip) Then
                        ' Both formulas equal SlipBrojRedova × (BrStranica + 1) − 1. With
                        ' SlipBrojRedova 10, footers follow Ind 9, 19, 29 and so on.
                        If BrStranica = 0 Then
                            LastRow = myPrinter.SlipBrojRedova - 1
                        Else
                            LastRow = myPrinter.SlipBrojRedova * (BrStranica + 1) - 1
                        End If
                        ' An equality test is enough because Ind rises by one per pass, and
                        ' LastRow moves forward by SlipBrojRedova once BrStranica is incremented.
                        If Ind = LastRow Then
                            BrStranica = BrStranica + 1
                            ' The footer is POSCrtaWIN(False), a blank line, and the text from
                            ' MLString.ml_string 6008 with the new page count. FeedSlipHeader + 3
                            ' blank lines follow before the next row.
                            POSCrtaWIN(False)
                            p.Print()
                            p.Print(MLString.ml_string(6008, "Stranica: ") & BrStranica)

                            For PaperFeded As Integer = 1 To myPrinter.FeedSlipHeader + 3
                                p.Print()
                            Next PaperFeded
                        End If
                    End If
                Next Ind
            End If
            ' The row table is released on both the normal path and the error path.
            Stavke = Nothing
        Catch ex As Exception
            Stavke = Nothing
            ' Any exception, from a query or from reading a row, is shown with the title from
            ' MLString.ml_string 6009 and then swallowed. The caller carries on as if printing had
            ' finished, and any output already written stays.
            DevExpress.XtraEditors.XtraMessageBox.Show(ex.Message, MLString.ml_string(6009, "Ispis stavke računa"), Windows.Forms.MessageBoxButtons.OK, Windows.Forms.MessageBoxIcon.Error)
        Finally

        End Try
    End Sub
End Module
