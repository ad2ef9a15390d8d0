' Builds the closing part of a receipt as plain text for a raw character printer. This covers the
' discount and increase lines, totals, payment lines, tax recapitulation, exemption note and
' return-fee note. One function reads the receipt's header, items, payments and tax rows from
' either the finalized MPR tables or the open Racuni tables, as the Zakljuceni flag chooses, and
' joins lines sized to myPrinter.ZnakovaUredu. The Virman flag switches to a net-price (VPC)
' layout that recomputes each grouped item through mIzracunajFinParametre, while the default
' layout prints gross totals and the list of payments. Labels come from ml_string with a built-in
' default, and Slovenian wording is picked when mDrzava is Drzave.Slovenija.
Imports SmartOffice.modSharedPos
Imports SmartOffice.modSmartOffice
Imports SmartOffice.MLString


Partial Module modPOSIspisi

#Region "Ispis RAČUNA"

    ''' <summary>
    ''' Returns the footer text, or an empty string when printing goes through the Windows routine
    ''' or when any step throws. IDRačuna is concatenated straight into every query, so it must be a
    ''' numeric receipt ID. mKupac is read only on the Virman path of a tax-exempt receipt, to fetch
    ''' a contract number.
    ''' </summary>
    Private Function IspisKrajaRačuna(ByVal IDRačuna As Int64, Optional Virman As Boolean = False,
                                      Optional Zakljuceni As Boolean = False, Optional BezPoreza As Boolean = False,
                                      Optional ByVal mKupac As Int64 = 0) As String
        ' When raw output is off, the Windows routine gets the same arguments and this function
        ' adds no text, so callers get an empty string in that mode.
        If Not mRawIspis Then
            IspisKrajaRačunaWIN(IDRačuna, Virman, Zakljuceni, BezPoreza, mKupac)
            Return ""
        End If
        Dim Ispis As String = ""
        Dim dtS As DataTable = Nothing
        Dim dtU As DataTable = Nothing
        Dim dtPor As DataTable = Nothing
        Dim dtOsn As DataTable = Nothing
        Dim dtPopust As DataTable = Nothing
        ' Decimals set to Nothing start at zero. Popust collects the item-level discount total,
        ' RabatRačuna the receipt-level discount and Povecanje the amount printed as the total.
        ' Negative values of the first two are printed as increases.
        Dim Popust As Decimal = Nothing
        Dim IznosPopusta As Decimal = Nothing
        Dim Povecanje As Decimal = Nothing
        Dim RabatRačuna As Decimal = Nothing
        Dim Razina As Integer = 0
        Dim dtPorezi As DataTable = Nothing
        Dim dtPorezi1 As DataTable = Nothing
        Dim StopaPDV As Decimal = Nothing
        Dim StopaPP As Decimal = Nothing
        Dim IznosZaRabat As Decimal = Nothing
        Dim flagCijenePDV_PP As Decimal = 1
        Dim NewDescription As String = ""
        Dim dtPDV_PP As DataTable = Nothing
        Dim dt2 As DataTable
        ' Zakljuceni picks the finalized tables (MPRGlava, MprStavke, MprPlacanja, MPRPorezi) over
        ' the open receipt tables (RacuniG, RacuniS, RacuniP, RacuniPorezi), and every later query
        ' makes the same choice.
        If Zakljuceni = True Then
            dtS = SelectResult("Select PDVOslID from MPRGlava where ID=" & IDRačuna)
        Else
            dtS = SelectResult("Select PDVOslID from RacuniG where ID=" & IDRačuna)
        End If

        dt2 = Nothing

        Try
            ' Razina is the header's VAT exemption ID, used near the end to look up the exemption
            ' text. If the header row is missing, Rows(0) throws and the catch returns an empty
            ' string.
            Razina = CInt(dtS.Rows(0)("PDVOslID"))
            If Virman = True Then
                ' On the Virman path only the payment sum and the item total with the header
                ' discount are read here. The per-item net values come later from the grouped item
                ' rows.
                If Zakljuceni = True Then dt2 = SelectResult(" Select isnull(SUM(MprPlacanja.Iznos),0) as Iznos from MprPlacanja WHERE MprPlacanja.ID=" & IDRačuna)
                If Zakljuceni = True Then dtPopust = SelectResult("Select sum(MPRStavke.Iznos) as Iznos, MPRGlava.Popust from MprStavke inner join MPRGlava on MPRStavke.ID = MPRGlava.ID where MPRGlava.ID=" & IDRačuna & " group by MPRGlava.Popust")
                If Zakljuceni = False Then dt2 = SelectResult(" Select isnull(SUM(RacuniP.Iznos),0) as Iznos from RacuniP WHERE RacuniP.ID=" & IDRačuna)
                If Zakljuceni = False Then dtPopust = SelectResult("Select sum(RacuniS.Iznos) as Iznos, RacuniG.Popust from RacuniS inner join RacuniG on RacuniS.ID = RacuniG.ID where RacuniG.ID=" & IDRačuna & " group by RacuniG.Popust")
            Else
                If Zakljuceni = True Then dt2 = SelectResult(" Select isnull(SUM(MprPlacanja.Iznos),0) as Iznos from MprPlacanja WHERE MprPlacanja.ID=" & IDRačuna)
                ' Iznos is the item total after each line's own discount and IznosBezPopusta the
                ' total at full price. Grouping by the header Popust yields a single row that
                ' carries the receipt-level percentage.
                If Zakljuceni = True Then dtU = SelectResult("Select sum(MPRStavke.Kolicina*MPRStavke.MPC*(1-(MPRStavke.Popust/100))) as Iznos, MPRGlava.Popust, sum(MPRStavke.Kolicina*MPRStavke.MPC) as IznosBezPopusta from MPRStavke inner join MPRGlava on MPRStavke.ID = MPRGlava.ID where MPRGlava.ID=" & IDRačuna & " group by MPRGlava.Popust")
                ' Rebuilds each line's discount from its stored amount: Iznos divided by (1 -
                ' Popust/100) and rounded, then times Popust/100 and rounded. For Iznos 90 and
                ' Popust 10 that gives 100, then 10.00. The CASE swaps a zero divisor for 1 when a
                ' line has a 100 percent discount. A SUM over no rows gives NULL, which is handled
                ' below.
                If Zakljuceni = True Then dtOsn = SelectResult(" Select round(SUM(x.Pop),2) as Pop From (Select round((round(Iznos/case when (1-(Popust/100))=0 then 1 else (1-(Popust/100)) end ,2)*Popust/100),2) as Pop from MprStavke where ID=" & IDRačuna & ")x")
                If Zakljuceni = False Then dt2 = SelectResult(" Select isnull(SUM(RacuniP.Iznos),0) as Iznos from RacuniP WHERE RacuniP.ID=" & IDRačuna)
                If Zakljuceni = False Then dtU = SelectResult("Select sum(RacuniS.Kolicina*RacuniS.MPC*(1-(RacuniS.Popust/100))) as Iznos, RacuniG.Popust, sum(RacuniS.Kolicina*RacuniS.MPC) as IznosBezPopusta from RacuniS inner join RacuniG on RacuniS.ID = RacuniG.ID where RacuniG.ID=" & IDRačuna & " group by RacuniG.Popust")
                If Zakljuceni = False Then dtOsn = SelectResult(" Select round(SUM(x.Pop),2) as Pop From (Select round((round(Iznos/case when (1-(Popust/100))=0 then 1 else (1-(Popust/100)) end ,2)*Popust/100),2) as Pop from RacuniS where ID=" & IDRačuna & ")x")
            End If

            ' CijenaPDV_PP_Red stays 0 on the default path. On Virman it carries the header
            ' discount percentage into the per-item calculation.
            Dim CijenaPDV_PP_Red As Decimal
            CijenaPDV_PP_Red = 0

            'pošto razlikujemo artikle po iznosu, a ako su dva artikla ista pa dobe različite iznose zbog različitih popusta onda ih prikažemo kao dva artikla, kako bi trebali pa im visinu i iznos poreza 
            If Virman = True Then
                ' On Virman only the header percentage is kept at this point. The receipt discount
                ' amount is derived after the item loop, from the net total.
                Povecanje = dt2.Rows(0)("Iznos")
                If dtPopust.Rows(0)("Popust") <> 0 Then
                    CijenaPDV_PP_Red = dtPopust.Rows(0)("Popust")
                Else
                    RabatRačuna = 0
                    CijenaPDV_PP_Red = 0
                End If
            Else
                ' Povecanje starts as the sum of payments, which the default layout prints as the
                ' receipt total. ISNULL in the query makes it 0 when there are no payments.
                Povecanje = dt2.Rows(0)("Iznos")
                If dtU.Rows(0)("Popust") <> 0 Then
                    ' The receipt discount is the total after line discounts times the header
                    ' percentage, rounded to cents. Iznos 200 with Popust 10 gives 20.00.
                    RabatRačuna = Math.Round(dtU.Rows(0)("Iznos") * dtU.Rows(0)("Popust") / 100, 2)
                Else
                    RabatRačuna = 0
                End If
                ' A NULL sum, from a receipt with no item rows, counts as no item discount.
                If IsDBNull(dtOsn.Rows(0)("Pop")) = True Then
                    Popust = 0
                Else
                    Popust = dtOsn.Rows(0)("Pop")
                End If
                ' Full-price total, printed as the amount before discount whenever any discount
                ' exists.
                IznosZaRabat = dtU.Rows(0)("IznosBezPopusta")
            End If

            ' UkOsn collects the net base over all grouped item rows. It feeds both the receipt
            ' discount and the printed VPC total.
            Dim UkOsn As Decimal = 0
            Dim UkPDV_PP As Decimal = 0
            Dim UkAmbalaza As Decimal = 0
            Dim VPC As Decimal
            If Virman = True Then
                If Zakljuceni = True Then
                    ' Items are grouped by article, price, discount, price type, promotion, return
                    ' fee and stored rates, so the same article with two different discounts gives
                    ' two rows. The finalized query returns 0 as Osnovica and the open one the
                    ' summed amount. The loop takes Osnovica from the calculation result, not from
                    ' these rows.
                    dt2 = SelectResult(" select  IDArtikla ,sum(Kolicina) as kolicina, sum(Iznos) as Iznos, NazivArtikla,MPC, Popust, 0 as Osnovica, 0 as Stopa, VrstaCijene, NazivAkcije, Ambalaza,UkIznos,PDVStopa,PPStopa from MprStavke where MprStavke.ID = " & IDRačuna & " Group by IDArtikla,MPC,NazivArtikla,Popust,VrstaCijene,NazivAkcije,Ambalaza,UkIznos,PDVStopa,PPStopa")
                Else
                    dt2 = SelectResult(" select  IDArtikla ,sum(Kolicina) as kolicina, sum(Iznos) as Iznos, NazivArtikla,MPC, Popust, sum(Iznos) as Osnovica, 0 as Stopa, VrstaCijene, NazivAkcije, Ambalaza,UkIznos,PDVStopa,PPStopa from RacuniS where RacuniS.ID = " & IDRačuna & " Group by IDArtikla,MPC,NazivArtikla,Popust,VrstaCijene,NazivAkcije,Ambalaza,UkIznos,PDVStopa,PPStopa")
                End If
                If Zakljuceni = True Then
                    ' VrstaPoreza 0 rows give the VAT rate and VrstaPoreza 1 rows the second tax
                    ' rate, with one distinct rate per article and tax.
                    dtPorezi = SelectResult(" Select MPRStavke.IDArtikla, MPRPorezi.PorezID,MPRPorezi.Stopa from MPRStavke inner join MPRPorezi on MPRStavke.ID = MPRPorezi.ID and MPRStavke.BrStavke = MPRPorezi.BrStavke where MPRPorezi.ID = " & IDRačuna & " and MPRPorezi.VrstaPoreza = 0 group by MPRStavke.IDArtikla, MPRPorezi.PorezID,MPRPorezi.Stopa")
                    dtPorezi1 = SelectResult(" Select MPRStavke.IDArtikla, MPRPorezi.PorezID,MPRPorezi.Stopa from MPRStavke inner join MPRPorezi on MPRStavke.ID = MPRPorezi.ID and MPRStavke.BrStavke = MPRPorezi.BrStavke where MPRPorezi.ID = " & IDRačuna & " and MPRPorezi.VrstaPoreza = 1 group by MPRStavke.IDArtikla, MPRPorezi.PorezID,MPRPorezi.Stopa")
                Else
                    dtPorezi = SelectResult(" Select RacuniS.IDArtikla, RacuniPorezi.PorezID,RacuniPorezi.Stopa from RacuniS inner join RacuniPorezi on RacuniS.ID = RacuniPorezi.ID and RacuniS.BrStavke = RacuniPorezi.BrStavke where RacuniPorezi.ID = " & IDRačuna & " and RacuniPorezi.VrstaPoreza = 0 group by RacuniS.IDArtikla, RacuniPorezi.PorezID,RacuniPorezi.Stopa")
                    dtPorezi1 = SelectResult(" Select RacuniS.IDArtikla, RacuniPorezi.PorezID,RacuniPorezi.Stopa from RacuniS inner join RacuniPorezi on RacuniS.ID = RacuniPorezi.ID and RacuniS.BrStavke = RacuniPorezi.BrStavke where RacuniPorezi.ID = " & IDRačuna & " and RacuniPorezi.VrstaPoreza = 1 group by RacuniS.IDArtikla, RacuniPorezi.PorezID,RacuniPorezi.Stopa")
                End If

                ' Each grouped item row is priced on its own to get its net base and value, using
                ' the rates matched just below.
                For i = 0 To dt2.Rows.Count - 1
                    StopaPDV = 0
                    StopaPP = 0
                    Dim dtPDVPP As DataTable = Nothing
                    ' Only the first tax row matching the article is used, so an article with two
                    ' rates of one tax kind takes whichever row comes first. Both rates reset to 0
                    ' for each item, so an article with no tax rows is computed at 0.
                    For j = 0 To dtPorezi.Rows.Count - 1
                        If dtPorezi.Rows(j)("IDArtikla") = dt2.Rows(i)("IDArtikla") Then
                            dtPDVPP = SelectResult("select kategorija from porezipdv where ID=" & dtPorezi.Rows(j)("PorezID"))
                            StopaPDV = dtPorezi.Rows(j)("Stopa")
                            Exit For
                        End If
                    Next
                    For j = 0 To dtPorezi1.Rows.Count - 1
                        If dtPorezi1.Rows(j)("IDArtikla") = dt2.Rows(i)("IDArtikla") Then
                            StopaPP = dtPorezi1.Rows(j)("Stopa")
                            Exit For
                        End If
                    Next

                    ' With BezPoreza the rates stored on the item row are passed instead of those
                    ' from the tax tables. The last flag tells mIzracunajFinParametre whether
                    ' mSUSPDV is non-zero, the same switch that later prints the
                    ' outside-the-VAT-system notice when it is 0.
                    If BezPoreza = True Then
                        dtPDV_PP = mIzracunajFinParametre(dt2.Rows(i)("Kolicina"), dt2.Rows(i)("UkIznos"), dt2.Rows(i)("Ambalaza"), dt2.Rows(i)("PDVStopa"), dt2.Rows(i)("PPStopa"), dt2.Rows(i)("Popust"), CijenaPDV_PP_Red, IIf(mSUSPDV = 0, False, True), BezPoreza)
                    Else
                        dtPDV_PP = mIzracunajFinParametre(dt2.Rows(i)("Kolicina"), dt2.Rows(i)("UkIznos"), dt2.Rows(i)("Ambalaza"), StopaPDV, StopaPP, dt2.Rows(i)("Popust"), CijenaPDV_PP_Red, IIf(mSUSPDV = 0, False, True), BezPoreza)
                    End If

                    VPC = dtPDV_PP.Rows(0)("VPC")

                    ' UkOsn adds each item's net base. Popust adds each item's VPV times its
                    ' percentage, rounded per item to cents, so the total can differ by a cent or
                    ' so from rounding once at the end.
                    UkOsn += dtPDV_PP.Rows(0)("Osnovica")
                    UkAmbalaza += dt2.Rows(i)("Ambalaza")
                    Popust += Math.Round(dtPDV_PP.Rows(0)("VPV") * dt2.Rows(i)("Popust") / 100, 2)
                Next

                ' On the net layout the receipt discount grosses the net total back up. For UkOsn
                ' 90 and header Popust 10, round(90 / 0.9, 2) - 90 = 10.00. At exactly 100 percent
                ' the divisor would be zero, so the paid sum is used instead.
                If CijenaPDV_PP_Red <> 0 Then
                    If CijenaPDV_PP_Red = 100 Then
                        RabatRačuna = Povecanje
                    Else
                        RabatRačuna = Math.Round((UkOsn / (1 - (CijenaPDV_PP_Red / 100))), 2) - UkOsn
                    End If
                End If

                ' A dashed rule opens the discount block when there is something to report.
                ' Otherwise a double rule follows the item list directly.
                If Popust <> 0 Or RabatRačuna <> 0 Then
                    For i = 1 To myPrinter.ZnakovaUredu
                        Ispis = Ispis & "-"
                    Next
                    Ispis = Ispis & vbLf
                Else
                    For i = 1 To myPrinter.ZnakovaUredu
                        Ispis = Ispis & "="
                    Next
                    Ispis = Ispis & vbLf
                End If

                ' A negative item discount is an increase, so its absolute value goes under an
                ' increase label. The amount is padded to the line width minus the 18-character
                ' label, for example 40 - 18 = 22 columns, so it ends at the right margin.
                If Popust < 0 Then
                    If mDrzava = Drzave.Slovenija Then
                        Ispis = Ispis & ml_string(6010, "POVEČANJE:        ") & Format(Math.Abs(Popust), "#,##0.00").ToString.PadLeft(myPrinter.ZnakovaUredu - 18) & vbLf
                    Else
                        Ispis = Ispis & ml_string(6011, "POVEĆANJE STAVAKA:") & Format(Math.Abs(Popust), "#,##0.00").ToString.PadLeft(myPrinter.ZnakovaUredu - 18) & vbLf
                    End If
                    For i = 1 To myPrinter.ZnakovaUredu
                        Ispis = Ispis & "="
                    Next
                    Ispis = Ispis & vbLf
                ElseIf Popust > 0 Then
                    If mDrzava = Drzave.Slovenija Then
                        Ispis = Ispis & ml_string(6012, "POPUST:           ") & Format(Popust, "#,##0.00").ToString.PadLeft(myPrinter.ZnakovaUredu - 18) & vbLf
                    Else
                        Ispis = Ispis & ml_string(6013, "POPUST STAVAKA:   ") & Format(Popust, "#,##0.00").ToString.PadLeft(myPrinter.ZnakovaUredu - 18) & vbLf
                    End If
                    For i = 1 To myPrinter.ZnakovaUredu
                        Ispis = Ispis & "="
                    Next
                    Ispis = Ispis & vbLf
                End If
                ' The subtotal appears only when both an item-level and a receipt-level change
                ' exist. On this layout it is the net total plus the receipt discount.
                If (Popust < 0 Or Popust > 0) And (RabatRačuna < 0 Or RabatRačuna > 0) Then
                    If mDrzava = Drzave.Slovenija Then
                        Ispis = Ispis & ml_string(6014, "VMESNI SEŠTEVEK:") & Format(Math.Round(UkOsn + RabatRačuna, 2), "#,##0.00").ToString.PadLeft(myPrinter.ZnakovaUredu - 16) & vbLf
                    Else
                        Ispis = Ispis & ml_string(6015, "MEĐUZBROJ:") & Format(Math.Round(UkOsn + RabatRačuna, 2), "#,##0.00").ToString.PadLeft(myPrinter.ZnakovaUredu - 10) & vbLf
                    End If
                    For i = 1 To myPrinter.ZnakovaUredu
                        Ispis = Ispis & "="
                    Next
                    Ispis = Ispis & vbLf
                End If
                ' The receipt-level amount follows the same sign rule. The 17-character label
                ' leaves ZnakovaUredu - 17 columns for the figure, and the positive case uses one
                ' label for both countries.
                If RabatRačuna < 0 Then
                    If mDrzava = Drzave.Slovenija Then
                        Ispis = Ispis & ml_string(6016, "POVEČANJE RAČUNA:") & Format(Math.Abs(RabatRačuna), "#,##0.00").ToString.PadLeft(myPrinter.ZnakovaUredu - 17) & vbLf
                    Else
                        Ispis = Ispis & ml_string(6017, "POVEĆANJE RAČUNA:") & Format(Math.Abs(RabatRačuna), "#,##0.00").ToString.PadLeft(myPrinter.ZnakovaUredu - 17) & vbLf
                    End If
                    For i = 1 To myPrinter.ZnakovaUredu
                        Ispis = Ispis & "="
                    Next
                    Ispis = Ispis & vbLf
                ElseIf RabatRačuna > 0 Then
                    Ispis = Ispis & ml_string(6018, "POPUST RAČUNA:   ") & Format(RabatRačuna, "#,##0.00").ToString.PadLeft(myPrinter.ZnakovaUredu - 17) & vbLf
                    For i = 1 To myPrinter.ZnakovaUredu
                        Ispis = Ispis & "="
                    Next
                    Ispis = Ispis & vbLf
                End If
                ' The net layout ends with the net base total. The shared code after the branch
                ' adds the line break and the closing rule.
                If mDrzava = Drzave.Slovenija Then
                    Ispis = Ispis & ml_string(6019, "SKUPAJ VPC:") & Format(UkOsn, "#,##0.00").ToString.PadLeft(myPrinter.ZnakovaUredu - 11)
                Else
                    Ispis = Ispis & ml_string(6020, "UKUPNO VPC:") & Format(UkOsn, "#,##0.00").ToString.PadLeft(myPrinter.ZnakovaUredu - 11)
                End If

            Else
                ' On the default layout, when any discount exists, the full-price total is printed
                ' between dashed rules ahead of the discount lines.
                If Popust <> 0 Or RabatRačuna <> 0 Then
                    For i = 1 To myPrinter.ZnakovaUredu
                        Ispis = Ispis & "-"
                    Next
                    Ispis = Ispis & vbLf
                    If mDrzava = Drzave.Slovenija Then
                        Ispis = Ispis & ml_string(6021, "ZNESEK BREZ POPUSTA:") & Format(Math.Abs(IznosZaRabat), "#,##0.00").ToString.PadLeft(myPrinter.ZnakovaUredu - 20) & vbLf
                    Else
                        Ispis = Ispis & ml_string(6022, "IZNOS BEZ POPUSTA:") & Format(Math.Abs(IznosZaRabat), "#,##0.00").ToString.PadLeft(myPrinter.ZnakovaUredu - 18) & vbLf
                    End If
                    For i = 1 To myPrinter.ZnakovaUredu
                        Ispis = Ispis & "-"
                    Next
                    Ispis = Ispis & vbLf
                Else
                    For i = 1 To myPrinter.ZnakovaUredu
                        Ispis = Ispis & "="
                    Next
                    Ispis = Ispis & vbLf
                End If

                ' Item-level discount or increase lines match the Virman layout. Here, though,
                ' Popust comes from the SQL reconstruction of line discounts and not from the
                ' per-item loop.
                If Popust < 0 Then
                    If mDrzava = Drzave.Slovenija Then
                        Ispis = Ispis & ml_string(6010, "POVEČANJE:        ") & Format(Math.Abs(Popust), "#,##0.00").ToString.PadLeft(myPrinter.ZnakovaUredu - 18) & vbLf
                    Else
                        Ispis = Ispis & ml_string(6011, "POVEĆANJE STAVAKA:") & Format(Math.Abs(Popust), "#,##0.00").ToString.PadLeft(myPrinter.ZnakovaUredu - 18) & vbLf
                    End If
                    For i = 1 To myPrinter.ZnakovaUredu
                        Ispis = Ispis & "="
                    Next
                    Ispis = Ispis & vbLf
                ElseIf Popust > 0 Then
                    If mDrzava = Drzave.Slovenija Then
                        Ispis = Ispis & ml_string(6012, "POPUST:           ") & Format(Popust, "#,##0.00").ToString.PadLeft(myPrinter.ZnakovaUredu - 18) & vbLf
                    Else
                        Ispis = Ispis & ml_string(6013, "POPUST STAVAKA:   ") & Format(Popust, "#,##0.00").ToString.PadLeft(myPrinter.ZnakovaUredu - 18) & vbLf
                    End If
                    For i = 1 To myPrinter.ZnakovaUredu
                        Ispis = Ispis & "="
                    Next
                    Ispis = Ispis & vbLf
                End If

                ' The subtotal here is the item total after line discounts. It is printed only
                ' when both the item and receipt discounts are non-zero.
                If (Popust < 0 Or Popust > 0) And (RabatRačuna < 0 Or RabatRačuna > 0) Then
                    If Virman = True Then
                        If mDrzava = Drzave.Slovenija Then
                            Ispis = Ispis & ml_string(6014, "VMESNI SEŠTEVEK:") & Format(Math.Abs(dtPopust.Rows(0)("Iznos")), "#,##0.00").ToString.PadLeft(myPrinter.ZnakovaUredu - 16) & vbLf
                        Else
                            Ispis = Ispis & ml_string(6015, "MEĐUZBROJ:") & Format(Math.Abs(dtPopust.Rows(0)("Iznos")), "#,##0.00").ToString.PadLeft(myPrinter.ZnakovaUredu - 10) & vbLf
                        End If
                    Else
                        If mDrzava = Drzave.Slovenija Then
                            Ispis = Ispis & ml_string(6014, "VMESNI SEŠTEVEK:") & Format(Math.Abs(dtU.Rows(0)("Iznos")), "#,##0.00").ToString.PadLeft(myPrinter.ZnakovaUredu - 16) & vbLf
                        Else
                            Ispis = Ispis & ml_string(6015, "MEĐUZBROJ:") & Format(Math.Abs(dtU.Rows(0)("Iznos")), "#,##0.00").ToString.PadLeft(myPrinter.ZnakovaUredu - 10) & vbLf
                        End If
                    End If
                    For i = 1 To myPrinter.ZnakovaUredu
                        Ispis = Ispis & "="
                    Next
                    Ispis = Ispis & vbLf
                End If
                ' The receipt-level discount or increase uses the amount derived from the header
                ' percentage before the branch.
                If RabatRačuna < 0 Then
                    If mDrzava = Drzave.Slovenija Then
                        Ispis = Ispis & ml_string(6016, "POVEČANJE RAČUNA:") & Format(Math.Abs(RabatRačuna), "#,##0.00").ToString.PadLeft(myPrinter.ZnakovaUredu - 17) & vbLf
                    Else
                        Ispis = Ispis & ml_string(6017, "POVEĆANJE RAČUNA:") & Format(Math.Abs(RabatRačuna), "#,##0.00").ToString.PadLeft(myPrinter.ZnakovaUredu - 17) & vbLf
                    End If
                    For i = 1 To myPrinter.ZnakovaUredu
                        Ispis = Ispis & "="
                    Next
                    Ispis = Ispis & vbLf
                ElseIf RabatRačuna > 0 Then
                    Ispis = Ispis & ml_string(6018, "POPUST RAČUNA:   ") & Format(RabatRačuna, "#,##0.00").ToString.PadLeft(myPrinter.ZnakovaUredu - 17) & vbLf
                    For i = 1 To myPrinter.ZnakovaUredu
                        Ispis = Ispis & "="
                    Next
                    Ispis = Ispis & vbLf
                End If

                'Ukupno
                If myPrinter.ZnakovaUredu >= 40 Then
                    If mDrzava = Drzave.Slovenija Then
                        ' On printers of 40 or more characters the total is bold and padded to
                        ' half the line width, minus the 7-character label, minus the length of
                        ' Moneta. Width 48 with a three-character Moneta gives 24 - 7 - 3 = 14
                        ' columns. Narrower printers pad to the full width instead.
                        Ispis = Ispis & ESC2String(myPrinter.ESCBold) & ml_string(6023, "SKUPAJ ") & Moneta & Format(Povecanje, "#,##0.00").ToString.PadLeft((myPrinter.ZnakovaUredu / 2) - 7 - Len(Moneta)) & ESC2String(myPrinter.ESCUnBold)
                    Else
                        Ispis = Ispis & ESC2String(myPrinter.ESCBold) & ml_string(6024, "UKUPNO ") & Moneta & Format(Povecanje, "#,##0.00").ToString.PadLeft((myPrinter.ZnakovaUredu / 2) - 7 - Len(Moneta)) & ESC2String(myPrinter.ESCUnBold)
                    End If
                Else
                    If mDrzava = Drzave.Slovenija Then
                        Ispis = Ispis & ml_string(6023, "SKUPAJ ") & Moneta & Format(Povecanje, "#,##0.00").ToString.PadLeft(myPrinter.ZnakovaUredu - 7 - Len(Moneta))
                    Else
                        Ispis = Ispis & ml_string(6024, "UKUPNO ") & Moneta & Format(Povecanje, "#,##0.00").ToString.PadLeft(myPrinter.ZnakovaUredu - 7 - Len(Moneta))
                    End If
                End If
            End If


            ' Both layouts share this closing double rule.
            Ispis = Ispis & vbLf
            For i = 1 To myPrinter.ZnakovaUredu
                Ispis = Ispis & "="
            Next
            Ispis = Ispis & vbLf

            ' Payments are listed only on the default layout. The LEFT JOIN keeps a payment whose
            ' type has no matching name, and that payment prints with an empty label.
            If Not Virman Then
                If Zakljuceni = True Then
                    dtU = SelectResult(" Select MprPlacanja.IDPlacanja,MprPlacanja.Iznos,VrstePlacanja.Naziv, MprPlacanja.Datum, MprPlacanja.BrojRata from MprPlacanja LEFT JOIN VrstePlacanja on MprPlacanja.IDPlacanja=VrstePlacanja.ID WHERE MprPlacanja.ID=" & IDRačuna)
                Else
                    dtU = SelectResult(" Select RacuniP.IDPlacanja,RacuniP.Iznos,VrstePlacanja.Naziv, RacuniP.Datum, RacuniP.BrojRata from RacuniP LEFT JOIN VrstePlacanja on RacuniP.IDPlacanja=VrstePlacanja.ID WHERE RacuniP.ID=" & IDRačuna)
                End If

                For i = 0 To dtU.Rows.Count - 1
                    ' A payment whose instalment number is neither empty nor "00" gets a second
                    ' line with the instalment and its date in dd.MM.yyyy. Each name is padded to
                    ' width - 10 and the amount fills the last 10 columns.
                    If dtU.Rows(i)("BrojRata") <> "" And dtU.Rows(i)("BrojRata") <> "00" Then
                        Ispis = Ispis & dtU.Rows(i)("Naziv").ToString.PadRight(myPrinter.ZnakovaUredu - 10) & Format(dtU.Rows(i)("Iznos"), "#,##0.00").ToString.PadLeft(10) & vbLf
                        Ispis = Ispis & ml_string(6025, "( Rata ") & dtU.Rows(i)("BrojRata") & " - " & Format(dtU.Rows(i)("Datum"), "dd.MM.yyyy") & " )" & vbLf
                    Else
                        Ispis = Ispis & dtU.Rows(i)("Naziv").ToString.PadRight(myPrinter.ZnakovaUredu - 10) & Format(dtU.Rows(i)("Iznos"), "#,##0.00").ToString.PadLeft(10) & vbLf
                    End If
                Next
                dtU = Nothing
                For i = 1 To myPrinter.ZnakovaUredu
                    Ispis = Ispis & "-"
                Next
                Ispis = Ispis & vbLf
            End If

            ' When mSUSPDV is 0 the seller is printed as outside the VAT system. Prije_01072013
            ' chooses the older legal wording over the current one.
            If mSUSPDV = 0 Then
                If Prije_01072013 Then
                    Ispis = Ispis & ml_string(6026, "OBVEZNIK NIJE U SUSTAVU PDV") & vbLf &
                       ml_string(5136, "Obveznik nije u sustavu PDV-a sukladno članku 22.st.1. Zakona o PDV-u") & Chr(10) & Chr(10) 'prestao vrijediti 1.7.2013

                Else
                    Ispis = Ispis & ml_string(5137, "Poduzetnik nije u sustavu PDV-a prema čl. 90. Zakona o PDV-u, PDV nije obračunat") & Chr(10) & Chr(10)
                End If
            End If

            If Zakljuceni = True Then
                ' The tax recapitulation sums base and tax for each tax kind, rate and tax ID,
                ' ordered by rate. The heading is printed only if such rows exist.
                dtU = SelectResult("SELECT MPRPorezi.Stopa, SUM(MPRPorezi.Osnovica) AS Osn, SUM(MPRPorezi.IznosPoreza) AS Porez, MPRPorezi.VrstaPoreza,MPRPorezi.PorezID FROM MPRPorezi WHERE MPRPorezi.ID =" & IDRačuna & " GROUP BY MPRPorezi.VrstaPoreza, MPRPorezi.Stopa,MPRPorezi.PorezID ORDER BY MPRPorezi.Stopa")
            Else
                dtU = SelectResult("SELECT RacuniPorezi.Stopa, SUM(RacuniPorezi.Osnovica) AS Osn, SUM(RacuniPorezi.IznosPoreza) AS Porez, RacuniPorezi.VrstaPoreza,RacuniPorezi.PorezID FROM RacuniPorezi WHERE RacuniPorezi.ID =" & IDRačuna & " GROUP BY RacuniPorezi.VrstaPoreza, RacuniPorezi.Stopa,RacuniPorezi.PorezID ORDER BY RacuniPorezi.Stopa")
            End If
            If dtU.Rows.Count > 0 Then
                If mDrzava = Drzave.Slovenija Then
                    Ispis = Ispis & ml_string(6027, "PREGLED DAVKA:") & vbCrLf
                Else
                    Ispis = Ispis & ml_string(6028, "REKAPITULACIJA POREZA:") & vbCrLf
                End If
            End If
            For i = 0 To dtU.Rows.Count - 1
                ' Each recap line is built first and then padded on the left to the full width.
                ' VrstaPoreza 1 rows get a "+" marker and the name from NazivRacun_PP. Other rows
                ' are printed only when mSUSPDV is not 0, prefixed by PDVKategorija for the rate.
                ' Printers of 40 or more characters use the longer base and tax labels, narrower
                ' ones the short forms.
                If myPrinter.ZnakovaUredu >= 40 Then
                    If Not BezPoreza Then
                        If dtU.Rows(i)("VrstaPoreza") = 1 Then
                            Ispis = Ispis & (("+").ToString.PadRight(2) & NazivRacun_PP(dtU.Rows(i)("PorezID")) & ":" & Format(dtU.Rows(i)("Stopa"), "#,##0.00").ToString.PadLeft(5) & ml_string(6029, " Osn:") & Format(Math.Round(dtU.Rows(i)("Osn"), 2), "#,##0.00").ToString.PadLeft(9) & ml_string(6030, " Por:") & Format(Math.Round(dtU.Rows(i)("Porez"), 2), "#,##0.00").ToString.PadLeft(9)).ToString.PadLeft(myPrinter.ZnakovaUredu)
                            Ispis = Ispis & vbLf
                        ElseIf mSUSPDV <> 0 Then
                            Ispis = Ispis & (PDVKategorija(dtU.Rows(i)("Stopa")).ToString.PadRight(2) & NazivRacun_PDV(dtU.Rows(i)("PorezID"), mDrzava) & ":" & Format(dtU.Rows(i)("Stopa"), "#,##0.00").ToString.PadLeft(5) & ml_string(6029, " Osn:") & Format(Math.Round(dtU.Rows(i)("Osn"), 2), "#,##0.00").ToString.PadLeft(9) & ml_string(6030, " Por:") & Format(Math.Round(dtU.Rows(i)("Porez"), 2), "#,##0.00").ToString.PadLeft(9)).ToString.PadLeft(myPrinter.ZnakovaUredu)
                            Ispis = Ispis & vbLf
                        End If
                    Else
                        If dtU.Rows(i)("VrstaPoreza") = 1 Then
                            Ispis = Ispis & (("+").ToString.PadRight(2) & NazivRacun_PP(dtU.Rows(i)("PorezID")) & ":" & Format(dtU.Rows(i)("Stopa"), "#,##0.00").ToString.PadLeft(5) & ml_string(6029, " Osn:") & Format(Math.Round(dtU.Rows(i)("Osn"), 2), "#,##0.00").ToString.PadLeft(9) & ml_string(6030, " Por:") & Format(Math.Round(dtU.Rows(i)("Porez"), 2), "#,##0.00").ToString.PadLeft(9)).ToString.PadLeft(myPrinter.ZnakovaUredu)
                            Ispis = Ispis & vbLf
                        ElseIf mSUSPDV <> 0 Then
                            Ispis = Ispis & (PDVKategorija(dtU.Rows(i)("Stopa")).ToString.PadRight(2) & NazivRacun_PDV(dtU.Rows(i)("PorezID"), mDrzava) & ":" & Format(dtU.Rows(i)("Stopa"), "#,##0.00").ToString.PadLeft(5) & ml_string(6029, " Osn:") & Format(Math.Round(dtU.Rows(i)("Osn"), 2), "#,##0.00").ToString.PadLeft(9) & ml_string(6030, " Por:") & Format(Math.Round(dtU.Rows(i)("Porez"), 2), "#,##0.00").ToString.PadLeft(9)).ToString.PadLeft(myPrinter.ZnakovaUredu)
                            Ispis = Ispis & vbLf
                        End If
                    End If
                Else
                    If Not BezPoreza Then
                        If dtU.Rows(i)("VrstaPoreza") = 1 Then
                            Ispis = Ispis & (("+").ToString.PadRight(2) & NazivRacun_PP(dtU.Rows(i)("PorezID")) & ":" & Format(dtU.Rows(i)("Stopa"), "#,##0.00").ToString.PadLeft(5) & " O:" & Format(Math.Round(dtU.Rows(i)("Osn"), 2), "#,##0.00").ToString.PadLeft(9) & " P:" & Format(Math.Round(dtU.Rows(i)("Porez"), 2), "#,##0.00").ToString.PadLeft(9)).ToString.PadLeft(myPrinter.ZnakovaUredu)
                            Ispis = Ispis & vbLf
                        ElseIf mSUSPDV <> 0 Then
                            Ispis = Ispis & (PDVKategorija(dtU.Rows(i)("Stopa")).ToString.PadRight(2) & NazivRacun_PDV(dtU.Rows(i)("PorezID"), mDrzava) & ":" & Format(dtU.Rows(i)("Stopa"), "#,##0.00").ToString.PadLeft(5) & ml_string(6031, " O:") & Format(Math.Round(dtU.Rows(i)("Osn"), 2), "#,##0.00").ToString.PadLeft(9) & ml_string(6032, " P:") & Format(Math.Round(dtU.Rows(i)("Porez"), 2), "#,##0.00").ToString.PadLeft(9)).ToString.PadLeft(myPrinter.ZnakovaUredu)
                            Ispis = Ispis & vbLf
                        End If
                    Else
                        If dtU.Rows(i)("VrstaPoreza") = 1 Then
                            Ispis = Ispis & (("+").ToString.PadRight(2) & NazivRacun_PP(dtU.Rows(i)("PorezID")) & ":" & Format(dtU.Rows(i)("Stopa"), "#,##0.00").ToString.PadLeft(5) & ml_string(6031, " O:") & Format(Math.Round(dtU.Rows(i)("Osn"), 2), "#,##0.00").ToString.PadLeft(9) & ml_string(6032, " P:") & Format(Math.Round(dtU.Rows(i)("Porez"), 2), "#,##0.00").ToString.PadLeft(9)).ToString.PadLeft(myPrinter.ZnakovaUredu)
                            Ispis = Ispis & vbLf
                        ElseIf mSUSPDV <> 0 Then
                            Ispis = Ispis & (PDVKategorija(dtU.Rows(i)("Stopa")).ToString.PadRight(2) & NazivRacun_PDV(dtU.Rows(i)("PorezID"), mDrzava) & ":" & Format(dtU.Rows(i)("Stopa"), "#,##0.00").ToString.PadLeft(5) & ml_string(6031, " O:") & Format(Math.Round(dtU.Rows(i)("Osn"), 2), "#,##0.00").ToString.PadLeft(9) & ml_string(6032, " P:") & Format(Math.Round(dtU.Rows(i)("Porez"), 2), "#,##0.00").ToString.PadLeft(9)).ToString.PadLeft(myPrinter.ZnakovaUredu)
                            Ispis = Ispis & vbLf
                        End If
                    End If

                End If
            Next

            ' Tax-exempt receipts print the exemption description selected by Razina, or an empty
            ' line when no row matches.
            If BezPoreza Then
                Dim OslobodjenjeTxt = SelectResult("Select Opis from PDVOslobodjenja where ID=" & Razina)
                Dim NazivOslob As String = ""
                Dim ugovor As DataTable
                If OslobodjenjeTxt.Rows.Count > 0 Then NazivOslob = OslobodjenjeTxt.Rows(0)("Opis")

                ' On Virman with a customer, the customer's contract number follows the
                ' description when it is not empty. A customer ID with no address-book row makes
                ' Rows(0) throw, and the whole footer comes back empty.
                If Virman = True And mKupac <> Nothing Then
                    ugovor = SelectResult("Select BrojUgovora from Adresar where ID=" & mKupac)
                    Ispis = Ispis & vbLf
                    Ispis = Ispis & NazivOslob & vbLf
                    If ugovor.Rows(0)("BrojUgovora") <> "" Then Ispis &= ml_string(5134, "BROJ UGOVORA: ") & ugovor.Rows(0)("BrojUgovora") & vbLf
                Else
                    Ispis = Ispis & vbLf
                    Ispis = Ispis & NazivOslob & vbLf
                End If

            End If

            If Zakljuceni = True Then
                ' The return-fee total is quantity times Ambalaza summed over the items, and it is
                ' printed only when it is non-zero.
                dtU = SelectResult("Select sum(kolicina*Ambalaza) as Amb from MprStavke where ID=" & IDRačuna)
            Else
                dtU = SelectResult("Select sum(kolicina*Ambalaza) as Amb from RacuniS where ID=" & IDRačuna)
            End If

            If dtU.Rows(0)("Amb") <> 0 Then
                Ispis = Ispis & ml_string(2844, "Povratna naknada:") & Format(dtU.Rows(0)("Amb"), "#,##0.00").ToString.PadLeft(myPrinter.ZnakovaUredu - 17) & vbLf
            End If


            ' Virman ends with the amount due: the item total minus the header percentage, so 200
            ' with Popust 10 gives 180. If the sum is NULL, Povecanje keeps its earlier value.
            ' Both width branches print the same line, padded by the 7- or 21-character label
            ' length.
            If Virman Then
                If Zakljuceni = True Then
                    dtU = SelectResult("Select sum(MPRStavke.Iznos) as Iznos, MPRGlava.Popust from MPRStavke inner join MPRGlava on MPRGlava.ID = MPRStavke.ID where MPRGlava.ID=" & IDRačuna & " group by MPRGlava.Popust")
                Else
                    dtU = SelectResult("Select sum(RacuniS.Iznos) as Iznos, RacuniG.Popust from RacuniS inner join RacuniG on RacuniG.ID = RacuniS.ID where RacuniG.ID=" & IDRačuna & " group by RacuniG.Popust")
                End If
                If Not IsDBNull(dtU.Rows(0)("Iznos")) Then
                    Povecanje = dtU.Rows(0)("Iznos") - (dtU.Rows(0)("Iznos") * dtU.Rows(0)("Popust") / 100)
                End If
                dtU = Nothing

                For i = 1 To myPrinter.ZnakovaUredu
                    Ispis = Ispis + "="
                Next
                Ispis = Ispis & vbLf
                If myPrinter.ZnakovaUredu >= 40 Then
                    If mDrzava = Drzave.Slovenija Then
                        Ispis = Ispis & ml_string(6033, "RAČUN: ") & Format(Povecanje, "#,##0.00").ToString.PadLeft(myPrinter.ZnakovaUredu - 7) & vbLf
                    Else
                        Ispis = Ispis & ml_string(6034, "TRANSAKCIJSKI RAČUN: ") & Format(Povecanje, "#,##0.00").ToString.PadLeft(myPrinter.ZnakovaUredu - 21) & vbLf
                    End If
                Else
                    If mDrzava = Drzave.Slovenija Then
                        Ispis = Ispis & ml_string(6033, "RAČUN: ") & Format(Povecanje, "#,##0.00").ToString.PadLeft(myPrinter.ZnakovaUredu - 7) & vbLf
                    Else
                        Ispis = Ispis & ml_string(6034, "TRANSAKCIJSKI RAČUN: ") & Format(Povecanje, "#,##0.00").ToString.PadLeft(myPrinter.ZnakovaUredu - 21) & vbLf
                    End If
                End If
            End If

            dtU = Nothing

            Return Ispis

        Catch ex As Exception
            ' Any failure, such as a missing row or a database error, discards the partial text
            ' and returns an empty string.
            Return ""
        End Try

    End Function


#End Region

End Module
