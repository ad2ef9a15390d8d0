' Turns a bill's stored item rows into plain printer text for the raw printing path. The mRawIspis
' flag decides first: when it is off, the work goes to IspisStavkeRačunaWIN. Otherwise the
' Zakljuceni flag picks one of two table sets, and the code fetches all items, a single item, or
' items merged per article. It also fetches the bill total and the article-to-tax pairs. Each row
' gets a two-part tax mark from lookups in porezipdv and porezipp. It is then written as a name
' line, a description line, a figures line and a discount line, laid out to
' myPrinter.ZnakovaUredu. Slip printers, which have ESCslip set, get the name and figures on one
' line and a page break every SlipBrojRedova fetched rows.
Partial Module modPOSIspisi

    ''' <summary>
    ''' Builds the raw-printer text for a bill's item lines, with tax marks, quantities, prices,
    ''' discounts and slip page breaks. It returns an empty string on the non-raw path, and any
    ''' error is passed on to the caller.
    ''' </summary>
    Private Function IspisStavkeRačuna(ByVal IDRačuna As Long, Optional ByVal BrStavke As Integer = 99999, Optional ByVal Zbirno As Boolean = False, Optional ByVal Zakljuceni As Boolean = False, Optional ByVal DetaljnoStavkeTekst As String = "", Optional ByVal OslobodjenoPoreza As Boolean = False) As String
        ' When raw printing is off, the same arguments are handed on and the caller gets an empty
        ' string, so an empty result here does not mean the bill has no items.
        If Not mRawIspis Then
            IspisStavkeRačunaWIN(IDRačuna, BrStavke, Zbirno, Zakljuceni, DetaljnoStavkeTekst, OslobodjenoPoreza)
            Return ""
        End If
        ' Holds the rows to format. The grouped queries return only the listed columns, with
        ' summed kolicina and Iznos, while the others return every column; all of them carry the
        ' NazivArtikla, MPC, Popust, Iznos and Opis1 to Opis5 columns read in the loop.
        Dim RsStavke As DataTable = Nothing
        ' One-row sum of Iznos over the whole bill, not limited to BrStavke; it decides whether
        ' zero-quantity rows are printed.
        Dim RsStavkeCnt As DataTable
        ' Distinct article/tax-ID pairs with VrstaPoreza 0, scanned per row to find the first part
        ' of the tax mark.
        Dim RsStavkeBezPorezaNaUkupanIznosIRačuna As DataTable
        ' Tax mark for the current row, built from two lookups and printed in a two-character
        ' column.
        Dim dPDV As String
        Dim tekst2 As String = ""
        Dim tekstRn As String = ""
        Dim tekstStanica As String = ""
        Dim tekstCnt As String = ""
        ' Number of slip pages closed so far, which is also the page number printed at each break.
        Dim CountRedSlip As Integer = 0
        ' Zero-based row index after which the current slip page ends.
        Dim CountRed As Integer = 0
        Dim slipOpcije As String = ""
        Dim opis1 As String = ""
        Dim opis2 As String = ""
        Dim opis3 As String = ""
        Dim opis4 As String = ""
        Dim opis5 As String = ""
        ' Counts every fetched row, including zero-quantity rows that are skipped, so slip pages
        ' are measured in fetched rows rather than printed lines.
        Dim CounterRedova As Integer
        Try
            ' 99999 is the default meaning all items; any other value fetches only that BrStavke,
            ' and Zbirno then has no effect.
            If BrStavke = 99999 Then
                ' Zbirno merges rows that share article, type, price, discount, price type, action
                ' name, the five option pairs and the descriptions into one line with summed
                ' quantity and amount. For example, rows of 1 and 2 pieces at the same MPC and
                ' Popust print as one line of 3. The result is ordered by Artikli.Hrana instead of
                ' item number.
                If Zbirno Then
                    ' Zakljuceni selects the MprStavke tables, otherwise RacuniS. The same flag
                    ' picks the tables for the sum and tax queries below, so all three queries
                    ' describe the same bill.
                    If Zakljuceni Then
                        RsStavke = SelectResult("select IDArtikla,MprStavke.Vrsta,sum(Kolicina) as kolicina, sum(Iznos) as Iznos, NazivArtikla,MPC, Popust, VrstaCijene, NazivAkcije, OpcijaIDGrupe1, OpcijaID1, OpcijaIDGrupe2, OpcijaID2, OpcijaIDGrupe3, OpcijaID3, OpcijaIDGrupe4, OpcijaID4, OpcijaIDGrupe5, OpcijaID5, Opis1,Opis2,Opis3,Opis4,Opis5,Artikli.Hrana from MprStavke inner join Artikli on MprStavke.IDArtikla=Artikli.ID where MprStavke.ID=" & IDRačuna & slipOpcije & " Group by IDArtikla,MprStavke.Vrsta,MPC,NazivArtikla,Popust,VrstaCijene,NazivAkcije, OpcijaIDGrupe1, OpcijaID1, OpcijaIDGrupe2, OpcijaID2, OpcijaIDGrupe3, OpcijaID3, OpcijaIDGrupe4, OpcijaID4, OpcijaIDGrupe5, OpcijaID5,Opis1,Opis2,Opis3,Opis4,Opis5,Artikli.Hrana Order by Artikli.Hrana", , True)
                    Else
                        RsStavke = SelectResult("select IDArtikla,RacuniS.Vrsta,sum(Kolicina) as kolicina, sum(Iznos) as Iznos, NazivArtikla,MPC, Popust, VrstaCijene, NazivAkcije, OpcijaIDGrupe1, OpcijaID1, OpcijaIDGrupe2, OpcijaID2, OpcijaIDGrupe3, OpcijaID3, OpcijaIDGrupe4, OpcijaID4, OpcijaIDGrupe5, OpcijaID5, Opis1,Opis2,Opis3,Opis4,Opis5,Artikli.Hrana from RacuniS inner join Artikli on RacuniS.IDArtikla=Artikli.ID where RacuniS.ID=" & IDRačuna & slipOpcije & " Group by IDArtikla,RacuniS.Vrsta,MPC,NazivArtikla,Popust,VrstaCijene,NazivAkcije, OpcijaIDGrupe1, OpcijaID1, OpcijaIDGrupe2, OpcijaID2, OpcijaIDGrupe3, OpcijaID3, OpcijaIDGrupe4, OpcijaID4, OpcijaIDGrupe5, OpcijaID5,Opis1,Opis2,Opis3,Opis4,Opis5,Artikli.Hrana Order by Artikli.Hrana", , True)
                    End If
                Else
                    ' Without merging, each stored item becomes its own printed entry, in BrStavke
                    ' order.
                    If Zakljuceni Then
                        RsStavke = SelectResult("SELECT * FROM MprStavke WHERE ID=" & IDRačuna & slipOpcije & " Order BY BrStavke", , True)
                    Else
                        RsStavke = SelectResult("SELECT * FROM RacuniS WHERE ID=" & IDRačuna & slipOpcije & " Order BY BrStavke", , True)
                    End If
                End If
            Else
                ' Fetches at most the one requested item, but the sum and tax queries below still
                ' cover the whole bill.
                If Zakljuceni Then
                    RsStavke = SelectResult("SELECT * FROM MprStavke WHERE ID=" & IDRačuna & slipOpcije & " and BrStavke=" & BrStavke & " Order BY BrStavke", , True)
                Else
                    RsStavke = SelectResult("SELECT * FROM RACUNIS WHERE ID=" & IDRačuna & slipOpcije & " and BrStavke=" & BrStavke & " Order BY BrStavke", , True)
                End If
            End If

            If Zakljuceni Then
                RsStavkeCnt = SelectResult("Select sum(Iznos) as Iznos from MprStavke where ID=" & IDRačuna & slipOpcije, , True)
            Else
                RsStavkeCnt = SelectResult("Select sum(Iznos) as Iznos from RacuniS where ID=" & IDRačuna & slipOpcije, , True)
            End If
            ' Stavke and tax rows are joined on both bill ID and item number. Grouping leaves one
            ' row per article/tax pair, and the loop uses only the first pair found for an
            ' article.
            If Zakljuceni Then
                RsStavkeBezPorezaNaUkupanIznosIRačuna = SelectResult(" Select MPRStavke.IDArtikla, MPRPorezi.PorezID from MPRStavke inner join MPRPorezi on MPRStavke.ID = MPRPorezi.ID and MPRStavke.BrStavke = MPRPorezi.BrStavke where MPRPorezi.ID = " & IDRačuna & " and MPRPorezi.VrstaPoreza = 0 group by MPRStavke.IDArtikla, MPRPorezi.PorezID", , True)
            Else
                RsStavkeBezPorezaNaUkupanIznosIRačuna = SelectResult(" Select RacuniS.IDArtikla, RacuniPorezi.PorezID from RacuniS inner join RacuniPorezi on RacuniS.ID = RacuniPorezi.ID and RacuniS.BrStavke = RacuniPorezi.BrStavke where RacuniPorezi.ID = " & IDRačuna & " and RacuniPorezi.VrstaPoreza = 0 group by RacuniS.IDArtikla, RacuniPorezi.PorezID", , True)
            End If


            ' SLIPSKI BROJ STAVKI
            If BrStavke = 1 Then
                ' When item 1 is printed, the bill header from PodaciRačuna is sent straight to
                ' the printer before any item text is built; it is not part of the returned
                ' string.
                POSIspis(PodaciRačuna(IDRačuna, False, False, False, False, False, False), False, "")
            End If ' SLIPSKI BROJ STAVKI

            ' A non-empty DetaljnoStavkeTekst replaces all item lines: no row is formatted, no tax
            ' mark is looked up and no slip page break is added, although the queries above have
            ' already run.
            If DetaljnoStavkeTekst <> "" Then
                tekst2 = tekst2 & DetaljnoStavkeTekst & vbLf
            Else
                For CounterRedova = 0 To RsStavke.Rows.Count - 1
                    ' When the bill total is zero, every row is printed, including zero-quantity
                    ' ones; otherwise the Else branch skips rows whose Kolicina is 0. Both
                    ' branches format rows the same way, so a layout change must be made in both.
                    If RsStavkeCnt.Rows(0).Item("Iznos") = 0 Then
                        Dim RsStvMPP As DataTable = Nothing
                        ' The first matching article wins. If the article has no VrstaPoreza 0
                        ' pair, RsStvMPP stays Nothing and the first part of the mark is empty.
                        For i As Integer = 0 To RsStavkeBezPorezaNaUkupanIznosIRačuna.Rows.Count - 1
                            If RsStavkeBezPorezaNaUkupanIznosIRačuna.Rows(i)("IDArtikla") = RsStavke.Rows(CounterRedova)("IDArtikla") Then
                                RsStvMPP = SelectResult("select kategorija from porezipdv where ID=" & RsStavkeBezPorezaNaUkupanIznosIRačuna.Rows(i).Item("PorezID"), , True)
                                Exit For
                            End If
                        Next
                        ' First part of the mark: the porezipdv Kategorija; "?" when the tax ID
                        ' has no porezipdv row; empty when OslobodjenoPoreza is set, even if a
                        ' category exists.
                        If Not IsNothing(RsStvMPP) Then
                            If RsStvMPP.Rows.Count > 0 Then
                                If OslobodjenoPoreza Then
                                    dPDV = ""
                                Else
                                    dPDV = RsStvMPP.Rows(0).Item("Kategorija")
                                End If
                            Else
                                dPDV = "?"
                            End If
                        Else
                            dPDV = ""
                        End If
                        ' The second part is appended unconditionally from porezipp through the
                        ' article's pp column, or "?" if there is none. For example, categories
                        ' "A" and "B" give "AB", and a tax-exempt bill gives just "B".
                        RsStvMPP = SelectResult("select kategorija from porezipp inner join artikli on porezipp.id=artikli.pp where artikli.id=" & RsStavke.Rows(CounterRedova)("IDArtikla"), , True)
                        If RsStvMPP.Rows.Count <> 0 Then
                            dPDV = dPDV & RsStvMPP.Rows(0).Item("Kategorija")
                        Else
                            dPDV = dPDV & "?"
                        End If
                        RsStvMPP = Nothing
                        ' The name is cut to the line width so it fits on its own line on receipt
                        ' printers; the slip layout cuts it again to 40 characters.
                        tekstRn = Mid(RsStavke.Rows(CounterRedova)("NazivArtikla"), 1, myPrinter.ZnakovaUredu).ToString
                        tekstRn = Mid(RsStavke.Rows(CounterRedova)("NazivArtikla"), 1, myPrinter.ZnakovaUredu).ToString
                        ' Printers without ESCslip get the name, the descriptions and the figures
                        ' on separate lines.
                        If IsNothing(myPrinter.ESCslip) Then
                            tekst2 = tekst2 & tekstRn & vbLf
                        End If
                        If IsNothing(myPrinter.ESCslip) Then
                            opis1 = RsStavke.Rows(CounterRedova)("Opis1")
                            opis2 = RsStavke.Rows(CounterRedova)("Opis2")
                            opis3 = RsStavke.Rows(CounterRedova)("Opis3")
                            opis4 = RsStavke.Rows(CounterRedova)("Opis4")
                            opis5 = RsStavke.Rows(CounterRedova)("Opis5")
                            ' The five descriptions print as one concatenated line, and only when
                            ' Opis1 is non-empty; text in Opis2 to Opis5 alone prints nothing.
                            If Len(opis1) > 0 Then tekst2 = tekst2 & opis1 & opis2 & opis3 & opis4 & opis5 & vbLf
                        End If
                        If IsNothing(myPrinter.ESCslip) Then
                            ' Lines of 40 or more characters use quantity 10, " x " 3, price 8,
                            ' three spaces and mark 2, which is 26 characters, with the total
                            ' right-aligned in the rest (14 at width 40). Narrower lines use
                            ' 7+3+8+1+2 = 21, so at width 32 the total gets 11.
                            If myPrinter.ZnakovaUredu >= 40 Then
                                ' A 100% discount is handled apart because the general formula
                                ' divides by 1 - Popust/100, which is zero at 100; here the
                                ' discount amount is the negated Kolicina × MPC.
                                If RsStavke.Rows(CounterRedova).Item("Popust") = 100 Then
                                    ' The line total is Kolicina × MPC, the amount before
                                    ' discount; the discount line below shows the reduction.
                                    tekst2 = tekst2 & Format(RsStavke.Rows(CounterRedova)("Kolicina"), "#,##0.000").ToString.PadLeft(10) & " x " & Format(RsStavke.Rows(CounterRedova)("MPC"), "#,##0.00").ToString.PadLeft(8) & "   " & dPDV.ToString.PadRight(2) & Format(RsStavke.Rows(CounterRedova)("Kolicina") * RsStavke.Rows(CounterRedova)("MPC"), "#,##0.00").ToString.PadLeft(myPrinter.ZnakovaUredu - 26) & vbLf
                                    If RsStavke.Rows(CounterRedova).Item("Popust") <> 0 Then
                                        ' The discount line is 8 spaces, a sign, the percent in 6
                                        ' characters and "%", which is 16 characters, with the
                                        ' amount filling width - 16. A negative Popust prints "+".
                                        ' At 100%, 2 × 5.00 prints -10.00.
                                        tekst2 = tekst2 & "        " & IIf(RsStavke.Rows(CounterRedova).Item("Popust") < 0, "+", "-") & Format(Math.Abs(RsStavke.Rows(CounterRedova).Item("Popust")), "#,##0.00").PadLeft(6, " ") & "%" & Format(-RsStavke.Rows(CounterRedova)("Kolicina") * RsStavke.Rows(CounterRedova)("MPC"), "#,##0.00").ToString.PadLeft(myPrinter.ZnakovaUredu - 16, " ") & vbLf
                                    End If
                                Else
                                    tekst2 = tekst2 & Format(RsStavke.Rows(CounterRedova)("Kolicina"), "#,##0.000").ToString.PadLeft(10) & " x " & Format(RsStavke.Rows(CounterRedova)("MPC"), "#,##0.00").ToString.PadLeft(8) & "   " & dPDV.ToString.PadRight(2) & Format(RsStavke.Rows(CounterRedova)("Kolicina") * RsStavke.Rows(CounterRedova)("MPC"), "#,##0.00").ToString.PadLeft(myPrinter.ZnakovaUredu - 26) & vbLf
                                    If RsStavke.Rows(CounterRedova).Item("Popust") <> 0 Then
                                        ' The discount rebuilds the undiscounted amount from the
                                        ' net Iznos. With Iznos 90 and Popust 10: 90 / 0.9 = 100,
                                        ' times 0.10, printed as -10.00. With Popust -5 and Iznos
                                        ' 105: 105 / 1.05 = 100, and the sign flips to give 5.00
                                        ' after "+".
                                        tekst2 = tekst2 & "        " & IIf(RsStavke.Rows(CounterRedova).Item("Popust") < 0, "+", "-") & Format(Math.Abs(RsStavke.Rows(CounterRedova).Item("Popust")), "#,##0.00").PadLeft(6, " ") & "%" & Format(-RsStavke.Rows(CounterRedova).Item("Iznos") / (1 - (RsStavke.Rows(CounterRedova).Item("Popust") / 100)) * RsStavke.Rows(CounterRedova).Item("Popust") / 100, "#,##0.00").ToString.PadLeft(myPrinter.ZnakovaUredu - 16, " ") & vbLf
                                    End If
                                End If
                            Else

                                ' Narrow layout; the discount rules and the special 100% case are
                                ' the same as in the wide layout.
                                If RsStavke.Rows(CounterRedova).Item("Popust") = 100 Then
                                    tekst2 = tekst2 & Format(RsStavke.Rows(CounterRedova)("Kolicina"), "#,##0.000").ToString.PadLeft(7) & " x " & Format(RsStavke.Rows(CounterRedova)("MPC"), "#,##0.00").ToString.PadLeft(8) & " " & dPDV.ToString.PadRight(2) & Format(RsStavke.Rows(CounterRedova)("Kolicina") * RsStavke.Rows(CounterRedova)("MPC"), "#,##0.00").ToString.PadLeft(myPrinter.ZnakovaUredu - 21) & vbLf
                                    If RsStavke.Rows(CounterRedova).Item("Popust") <> 0 Then
                                        tekst2 = tekst2 & "        " & IIf(RsStavke.Rows(CounterRedova).Item("Popust") < 0, "+", "-") & Format(Math.Abs(RsStavke.Rows(CounterRedova).Item("Popust")), "#,##0.00").PadLeft(6, " ") & "%" & Format(-RsStavke.Rows(CounterRedova)("Kolicina") * RsStavke.Rows(CounterRedova)("MPC"), "#,##0.00").ToString.PadLeft(myPrinter.ZnakovaUredu - 16, " ") & vbLf
                                    End If
                                Else
                                    tekst2 = tekst2 & Format(RsStavke.Rows(CounterRedova)("Kolicina"), "#,##0.000").ToString.PadLeft(7) & " x " & Format(RsStavke.Rows(CounterRedova)("MPC"), "#,##0.00").ToString.PadLeft(8) & " " & dPDV.ToString.PadRight(2) & Format(RsStavke.Rows(CounterRedova)("Kolicina") * RsStavke.Rows(CounterRedova)("MPC"), "#,##0.00").ToString.PadLeft(myPrinter.ZnakovaUredu - 21) & vbLf
                                    If RsStavke.Rows(CounterRedova).Item("Popust") <> 0 Then
                                        tekst2 = tekst2 & "        " & IIf(RsStavke.Rows(CounterRedova).Item("Popust") < 0, "+", "-") & Format(Math.Abs(RsStavke.Rows(CounterRedova).Item("Popust")), "#,##0.00").PadLeft(6, " ") & "%" & Format(-RsStavke.Rows(CounterRedova).Item("Iznos") / (1 - (RsStavke.Rows(CounterRedova).Item("Popust") / 100)) * RsStavke.Rows(CounterRedova).Item("Popust") / 100, "#,##0.00").ToString.PadLeft(myPrinter.ZnakovaUredu - 16, " ") & vbLf
                                    End If
                                End If
                            End If
                        Else
                            ' Slip printers get the name in a fixed 40-character field on the same
                            ' line as the figures, so the total is padded to width - 41 - 26; at
                            ' 80 characters that leaves 13. Below 67 characters the pad width is
                            ' negative, PadLeft throws, and the exception reaches the caller.
                            If RsStavke.Rows(CounterRedova).Item("Popust") = 100 Then
                                tekst2 = tekst2 & Mid(tekstRn, 1, 40).ToString.PadRight(40, " ") & " " & Format(RsStavke.Rows(CounterRedova)("Kolicina"), "#,##0.000").ToString.PadLeft(10) & " x " & Format(RsStavke.Rows(CounterRedova)("MPC"), "#,##0.00").ToString.PadLeft(8) & "   " & dPDV.ToString.PadRight(2) & Format(RsStavke.Rows(CounterRedova)("Kolicina") * RsStavke.Rows(CounterRedova)("MPC"), "#,##0.00").ToString.PadLeft(myPrinter.ZnakovaUredu - 41 - 26) & vbLf
                                tekst2 = tekst2 & IIf(tekstStanica <> "", Mid(tekstStanica, 1, myPrinter.ZnakovaUredu) & vbLf, "")
                                tekst2 = tekst2 & IIf(tekstCnt <> "", Mid(tekstCnt, 1, myPrinter.ZnakovaUredu) & vbLf, "")
                                If RsStavke.Rows(CounterRedova).Item("Popust") <> 0 Then
                                    tekst2 = tekst2 & "        " & IIf(RsStavke.Rows(CounterRedova).Item("Popust") < 0, "+", "-") & Format(Math.Abs(RsStavke.Rows(CounterRedova).Item("Popust")), "#,##0.00").PadLeft(6, " ") & "%" & Format(-RsStavke.Rows(CounterRedova)("Kolicina") * RsStavke.Rows(CounterRedova)("MPC"), "#,##0.00").ToString.PadLeft(myPrinter.ZnakovaUredu - 16, " ") & vbLf
                                End If
                            Else
                                tekst2 = tekst2 & Mid(tekstRn, 1, 40).ToString.PadRight(40, " ") & " " & Format(RsStavke.Rows(CounterRedova)("Kolicina"), "#,##0.000").ToString.PadLeft(10) & " x " & Format(RsStavke.Rows(CounterRedova)("MPC"), "#,##0.00").ToString.PadLeft(8) & "   " & dPDV.ToString.PadRight(2) & Format(RsStavke.Rows(CounterRedova)("Kolicina") * RsStavke.Rows(CounterRedova)("MPC"), "#,##0.00").ToString.PadLeft(myPrinter.ZnakovaUredu - 41 - 26) & vbLf
                                tekst2 = tekst2 & IIf(tekstStanica <> "", Mid(tekstStanica, 1, myPrinter.ZnakovaUredu) & vbLf, "")
                                tekst2 = tekst2 & IIf(tekstCnt <> "", Mid(tekstCnt, 1, myPrinter.ZnakovaUredu) & vbLf, "")
                                If RsStavke.Rows(CounterRedova).Item("Popust") <> 0 Then
                                    tekst2 = tekst2 & "        " & IIf(RsStavke.Rows(CounterRedova).Item("Popust") < 0, "+", "-") & Format(Math.Abs(RsStavke.Rows(CounterRedova).Item("Popust")), "#,##0.00").PadLeft(6, " ") & "%" & Format(-RsStavke.Rows(CounterRedova).Item("Iznos") / (1 - (RsStavke.Rows(CounterRedova).Item("Popust") / 100)) * RsStavke.Rows(CounterRedova).Item("Popust") / 100, "#,##0.00").ToString.PadLeft(myPrinter.ZnakovaUredu - 16, " ") & vbLf
                                End If
                            End If
                        End If
                    Else ' IZOSTAVLJANJE STAVKI ZA KOJE JE KOLICINA 0
                        ' Same formatting as the branch above, reached only for rows with a
                        ' non-zero quantity when the bill total is not zero.
                        If RsStavke.Rows(CounterRedova).Item("Kolicina") <> 0 Then
                            Dim RsStvMPP As DataTable = Nothing
                            ' Same first-match tax lookup as above, with the same empty and "?"
                            ' outcomes.
                            For i As Integer = 0 To RsStavkeBezPorezaNaUkupanIznosIRačuna.Rows.Count - 1
                                If RsStavkeBezPorezaNaUkupanIznosIRačuna.Rows(i)("IDArtikla") = RsStavke.Rows(CounterRedova)("IDArtikla") Then
                                    RsStvMPP = SelectResult("select kategorija from porezipdv where ID=" & RsStavkeBezPorezaNaUkupanIznosIRačuna.Rows(i).Item("PorezID"), , True)
                                    Exit For
                                End If
                            Next
                            If Not IsNothing(RsStvMPP) Then
                                If RsStvMPP.Rows.Count > 0 Then
                                    If OslobodjenoPoreza Then
                                        dPDV = ""
                                    Else
                                        dPDV = RsStvMPP.Rows(0).Item("Kategorija")
                                    End If
                                Else
                                    dPDV = "?"
                                End If
                            Else
                                dPDV = ""
                            End If

                            ' Same porezipp lookup as above; a missing category appends "?".
                            RsStvMPP = SelectResult("select kategorija from porezipp inner join artikli on porezipp.id=artikli.pp where artikli.id=" & RsStavke.Rows(CounterRedova)("IDArtikla"), , True)
                            If RsStvMPP.Rows.Count <> 0 Then
                                dPDV = dPDV & RsStvMPP.Rows(0).Item("Kategorija")
                            Else
                                dPDV = dPDV & "?"
                            End If
                            RsStvMPP = Nothing
                            tekstRn = Mid(RsStavke.Rows(CounterRedova)("NazivArtikla"), 1, myPrinter.ZnakovaUredu).ToString
                            tekstRn = Mid(RsStavke.Rows(CounterRedova)("NazivArtikla"), 1, myPrinter.ZnakovaUredu).ToString
                            If IsNothing(myPrinter.ESCslip) Then
                                tekst2 = tekst2 & tekstRn & vbLf
                            End If
                            If IsNothing(myPrinter.ESCslip) Then
                                opis1 = RsStavke.Rows(CounterRedova)("Opis1")
                                opis2 = RsStavke.Rows(CounterRedova)("Opis2")
                                opis3 = RsStavke.Rows(CounterRedova)("Opis3")
                                opis4 = RsStavke.Rows(CounterRedova)("Opis4")
                                opis5 = RsStavke.Rows(CounterRedova)("Opis5")
                                If Len(opis1) > 0 Then tekst2 = tekst2 & opis1 & opis2 & opis3 & opis4 & opis5 & vbLf
                            End If

                            ' Same receipt layouts as above, chosen by the 40-character threshold.
                            If IsNothing(myPrinter.ESCslip) Then
                                If myPrinter.ZnakovaUredu >= 40 Then
                                    ' The separate 100% case again avoids the zero divisor in the
                                    ' general discount formula.
                                    If RsStavke.Rows(CounterRedova).Item("Popust") = 100 Then
                                        tekst2 = tekst2 & Format(RsStavke.Rows(CounterRedova)("Kolicina"), "#,##0.000").ToString.PadLeft(10) & " x " & Format(RsStavke.Rows(CounterRedova)("MPC"), "#,##0.00").ToString.PadLeft(8) & "   " & dPDV.ToString.PadRight(2) & Format(RsStavke.Rows(CounterRedova)("Kolicina") * RsStavke.Rows(CounterRedova)("MPC"), "#,##0.00").ToString.PadLeft(myPrinter.ZnakovaUredu - 26) & vbLf
                                        If RsStavke.Rows(CounterRedova).Item("Popust") <> 0 Then
                                            tekst2 = tekst2 & "        " & IIf(RsStavke.Rows(CounterRedova).Item("Popust") < 0, "+", "-") & Format(Math.Abs(RsStavke.Rows(CounterRedova).Item("Popust")), "#,##0.00").PadLeft(6, " ") & "%" & Format(-RsStavke.Rows(CounterRedova)("Kolicina") * RsStavke.Rows(CounterRedova)("MPC"), "#,##0.00").ToString.PadLeft(myPrinter.ZnakovaUredu - 16, " ") & vbLf
                                        End If
                                    Else
                                        tekst2 = tekst2 & Format(RsStavke.Rows(CounterRedova)("Kolicina"), "#,##0.000").ToString.PadLeft(10) & " x " & Format(RsStavke.Rows(CounterRedova)("MPC"), "#,##0.00").ToString.PadLeft(8) & "   " & dPDV.ToString.PadRight(2) & Format(RsStavke.Rows(CounterRedova)("Kolicina") * RsStavke.Rows(CounterRedova)("MPC"), "#,##0.00").ToString.PadLeft(myPrinter.ZnakovaUredu - 26) & vbLf
                                        If RsStavke.Rows(CounterRedova).Item("Popust") <> 0 Then
                                            ' Same reconstruction as above: Iznos / (1 -
                                            ' Popust/100) is the undiscounted amount, and Popust
                                            ' percent of it is printed negated.
                                            tekst2 = tekst2 & "        " & IIf(RsStavke.Rows(CounterRedova).Item("Popust") < 0, "+", "-") & Format(Math.Abs(RsStavke.Rows(CounterRedova).Item("Popust")), "#,##0.00").PadLeft(6, " ") & "%" & Format(-RsStavke.Rows(CounterRedova).Item("Iznos") / (1 - (RsStavke.Rows(CounterRedova).Item("Popust") / 100)) * RsStavke.Rows(CounterRedova).Item("Popust") / 100, "#,##0.00").ToString.PadLeft(myPrinter.ZnakovaUredu - 16, " ") & vbLf
                                        End If
                                    End If
                                Else

                                    If RsStavke.Rows(CounterRedova).Item("Popust") = 100 Then
                                        tekst2 = tekst2 & Format(RsStavke.Rows(CounterRedova)("Kolicina"), "#,##0.000").ToString.PadLeft(7) & " x " & Format(RsStavke.Rows(CounterRedova)("MPC"), "#,##0.00").ToString.PadLeft(8) & " " & dPDV.ToString.PadRight(2) & Format(RsStavke.Rows(CounterRedova)("Kolicina") * RsStavke.Rows(CounterRedova)("MPC"), "#,##0.00").ToString.PadLeft(myPrinter.ZnakovaUredu - 21) & vbLf
                                        If RsStavke.Rows(CounterRedova).Item("Popust") <> 0 Then
                                            tekst2 = tekst2 & "        " & IIf(RsStavke.Rows(CounterRedova).Item("Popust") < 0, "+", "-") & Format(Math.Abs(RsStavke.Rows(CounterRedova).Item("Popust")), "#,##0.00").PadLeft(6, " ") & "%" & Format(-RsStavke.Rows(CounterRedova)("Kolicina") * RsStavke.Rows(CounterRedova)("MPC"), "#,##0.00").ToString.PadLeft(myPrinter.ZnakovaUredu - 16, " ") & vbLf
                                        End If
                                    Else
                                        tekst2 = tekst2 & Format(RsStavke.Rows(CounterRedova)("Kolicina"), "#,##0.000").ToString.PadLeft(7) & " x " & Format(RsStavke.Rows(CounterRedova)("MPC"), "#,##0.00").ToString.PadLeft(8) & " " & dPDV.ToString.PadRight(2) & Format(RsStavke.Rows(CounterRedova)("Kolicina") * RsStavke.Rows(CounterRedova)("MPC"), "#,##0.00").ToString.PadLeft(myPrinter.ZnakovaUredu - 21) & vbLf
                                        If RsStavke.Rows(CounterRedova).Item("Popust") <> 0 Then
                                            tekst2 = tekst2 & "        " & IIf(RsStavke.Rows(CounterRedova).Item("Popust") < 0, "+", "-") & Format(Math.Abs(RsStavke.Rows(CounterRedova).Item("Popust")), "#,##0.00").PadLeft(6, " ") & "%" & Format(-RsStavke.Rows(CounterRedova).Item("Iznos") / (1 - (RsStavke.Rows(CounterRedova).Item("Popust") / 100)) * RsStavke.Rows(CounterRedova).Item("Popust") / 100, "#,##0.00").ToString.PadLeft(myPrinter.ZnakovaUredu - 16, " ") & vbLf
                                        End If
                                    End If
                                End If
                            Else
                                If RsStavke.Rows(CounterRedova).Item("Popust") = 100 Then
                                    ' Slip layout: the name sits in a fixed 40-character field on
                                    ' the figures line, as in the first branch.
                                    tekst2 = tekst2 & Mid(tekstRn, 1, 40).ToString.PadRight(40, " ") & " " & Format(RsStavke.Rows(CounterRedova)("Kolicina"), "#,##0.000").ToString.PadLeft(10) & " x " & Format(RsStavke.Rows(CounterRedova)("MPC"), "#,##0.00").ToString.PadLeft(8) & "   " & dPDV.ToString.PadRight(2) & Format(RsStavke.Rows(CounterRedova)("Kolicina") * RsStavke.Rows(CounterRedova)("MPC"), "#,##0.00").ToString.PadLeft(myPrinter.ZnakovaUredu - 41 - 26) & vbLf
                                    tekst2 = tekst2 & IIf(tekstStanica <> "", Mid(tekstStanica, 1, myPrinter.ZnakovaUredu) & vbLf, "")
                                    tekst2 = tekst2 & IIf(tekstCnt <> "", Mid(tekstCnt, 1, myPrinter.ZnakovaUredu) & vbLf, "")
                                    If RsStavke.Rows(CounterRedova).Item("Popust") <> 0 Then
                                        tekst2 = tekst2 & "        " & IIf(RsStavke.Rows(CounterRedova).Item("Popust") < 0, "+", "-") & Format(Math.Abs(RsStavke.Rows(CounterRedova).Item("Popust")), "#,##0.00").PadLeft(6, " ") & "%" & Format(-RsStavke.Rows(CounterRedova)("Kolicina") * RsStavke.Rows(CounterRedova)("MPC"), "#,##0.00").ToString.PadLeft(myPrinter.ZnakovaUredu - 16, " ") & vbLf
                                    End If
                                Else
                                    tekst2 = tekst2 & Mid(tekstRn, 1, 40).ToString.PadRight(40, " ") & " " & Format(RsStavke.Rows(CounterRedova)("Kolicina"), "#,##0.000").ToString.PadLeft(10) & " x " & Format(RsStavke.Rows(CounterRedova)("MPC"), "#,##0.00").ToString.PadLeft(8) & "   " & dPDV.ToString.PadRight(2) & Format(RsStavke.Rows(CounterRedova)("Kolicina") * RsStavke.Rows(CounterRedova)("MPC"), "#,##0.00").ToString.PadLeft(myPrinter.ZnakovaUredu - 41 - 26) & vbLf
                                    tekst2 = tekst2 & IIf(tekstStanica <> "", Mid(tekstStanica, 1, myPrinter.ZnakovaUredu) & vbLf, "")
                                    tekst2 = tekst2 & IIf(tekstCnt <> "", Mid(tekstCnt, 1, myPrinter.ZnakovaUredu) & vbLf, "")
                                    If RsStavke.Rows(CounterRedova).Item("Popust") <> 0 Then
                                        tekst2 = tekst2 & "        " & IIf(RsStavke.Rows(CounterRedova).Item("Popust") < 0, "+", "-") & Format(Math.Abs(RsStavke.Rows(CounterRedova).Item("Popust")), "#,##0.00").PadLeft(6, " ") & "%" & Format(-RsStavke.Rows(CounterRedova).Item("Iznos") / (1 - (RsStavke.Rows(CounterRedova).Item("Popust") / 100)) * RsStavke.Rows(CounterRedova).Item("Popust") / 100, "#,##0.00").ToString.PadLeft(myPrinter.ZnakovaUredu - 16, " ") & vbLf
                                    End If
                                End If
                            End If
                        End If
                    End If

                    ' Page breaks apply only to slip printers and are checked after every fetched
                    ' row, including skipped zero-quantity rows.
                    If Not IsNothing(myPrinter.ESCslip) Then
                        ' Both branches give SlipBrojRedova × (CountRedSlip + 1) - 1. With
                        ' SlipBrojRedova 10, pages end after row indices 9, 19 and 29; no break
                        ' follows the last row unless it falls on such a boundary.
                        If CountRedSlip = 0 Then
                            CountRed = myPrinter.SlipBrojRedova - 1
                        Else
                            CountRed = myPrinter.SlipBrojRedova * (CountRedSlip + 1) - 1
                        End If
                        If CounterRedova = CountRed Then
                            CountRedSlip = CountRedSlip + 1
                            ' A dash rule across the full line width closes the page.
                            For i As Integer = 1 To myPrinter.ZnakovaUredu
                                tekst2 = tekst2 & Chr(45)
                            Next i
                            tekst2 = tekst2 & vbLf
                            ' The number printed is the count of completed pages, so the first
                            ' break prints 1.
                            tekst2 = tekst2 & MLString.ml_string(6008, "Stranica: ") & CStr(CountRedSlip) & vbLf
                            ' The slip end-of-paper sequence from the printer settings is turned
                            ' into characters by ESC2String and added to the text, not sent to the
                            ' printer directly.
                            tekst2 = tekst2 & ESC2String(myPrinter.ESCSlipKrajPapira)
                            ' FeedSlipHeader plus 3 line feeds follow each break, so with
                            ' FeedSlipHeader 2 the next page starts after five empty lines.
                            For i As Integer = 1 To myPrinter.FeedSlipHeader + 3
                                tekst2 = tekst2 & vbLf
                            Next i
                        End If
                    End If
                Next
            End If

            ' Returns the text built so far, which is empty when no row was fetched and no
            ' detailed text was given.
            RsStavke = Nothing
            Return tekst2

        Catch ex As Exception
            ' Any failure discards the text built so far and passes the exception on, so the
            ' caller does not print a bill without its item lines.
            Throw
        End Try

    End Function

End Module
