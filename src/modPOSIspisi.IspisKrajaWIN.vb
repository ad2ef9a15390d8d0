' Prints the closing block of a receipt for one document ID: discount and increase lines, the
' total, payments, a notice that the issuer is outside the PDV system, the tax recapitulation, an
' exemption note, the packaging return fee and, for Virman documents, a final transfer total.
' Zakljuceni picks the table set that every query reads (MPRGlava, MPRStavke, MPRPorezi and
' MprPlacanja instead of RacuniG, RacuniS, RacuniPorezi and RacuniP), so both sets must keep the
' same column names. Amounts are first derived from SQL sums and then emitted in a fixed order
' through p, POSDesno and POSCrtaWIN. Font size and bold are switched around the totals and set
' back to 10 afterwards. The settings mDrzava, mSUSPDV, ZnakovaUredu and Moneta decide the labels,
' which sections appear and how long text wraps.
Imports SmartOffice.modSmartOffice
Imports System.Windows.Forms
Imports System.Math
Imports System.Drawing.Printing
Imports Microsoft.VisualBasic.PowerPacks.Printing.Compatibility
Imports System.Runtime.InteropServices


Partial Module modPOSIspisi

    ''' <summary>
    ''' Virman selects the branch that works from the stored line amounts (Iznos) and net bases;
    ''' otherwise the retail branch works from quantity times MPC. BezPoreza prints the exemption
    ''' description and takes tax rates from the line columns. A non-zero mKupac in a Virman print
    ''' adds that customer's contract number.
    ''' </summary>
    Private Sub IspisKrajaRačunaWIN(ByVal IDRačuna As Long, Optional ByVal Virman As Boolean = False, Optional ByVal Zakljuceni As Boolean = False, Optional ByVal BezPoreza As Boolean = False, Optional ByVal mKupac As Long = 0)
        Dim rst As DataTable = Nothing
        Dim rstSum As DataTable
        Dim rstRacuniGPorezi As DataTable
        Dim rstRacuniGPorezi2 As DataTable = Nothing
        Dim rstRacuniSPorezi1 As DataTable
        Dim rstRacuniSPorezi2 As DataTable
        Dim rstPDV_OSL As DataTable = Nothing
        Dim rst1 As DataTable = Nothing
        Dim Iznos As Decimal = 0
        Dim Staro_Iznos As Decimal
        Dim Popust As Decimal
        Dim Povecanje As Decimal = 0
        Dim vbr_ As String = ""
        Dim Popust_Racun As Decimal = 0
        Dim IznosBezPopusta As Decimal = 0
        Dim br_st As Integer = 0
        Dim PDVOslID As Integer
        Dim Kolicina As Decimal = 0
        Dim PDVStopa As Decimal = 0
        Dim PPStopa As Decimal = 0
        Dim sTempMPC As Decimal = 1
        Dim sVrstaPlacanja As String = ""
        Dim rstTemp As DataTable = Nothing
        Dim VPC As Decimal = 0
        Dim UkVPC As Decimal = 0
        Dim AmbNaknada As Decimal = 0
        Dim rstRacuniStavke As DataTable
        Dim Stavke As DataTable
        Dim RP1 As DataTable
        Dim VrstaPDV As Decimal
        Dim tPDV() As Decimal
        Dim tosnovica() As Decimal
        Dim i As Integer
        Dim rstPDV As DataTable
        Dim brPDV As Integer
        Dim Red As Long
        Dim UkupniIzn As Decimal
        Dim VPCUkupno As Decimal
        Dim AmbUkupno As Decimal
        Dim StPDV As Decimal
        Dim PP As Decimal = 0
        Dim PP1 As Decimal = 0
        Dim VPC1 As Decimal = 0

        Dim SadrzajPlacanja As String = ""
        Dim mznak As String = ""
        Dim Osnovica As Decimal
        Dim StatusOK As Boolean
        Dim rstTem As DataTable
        Dim s As Integer
        Dim PDVKateg As Integer
        Dim RacuniPorez As DataTable
        Dim ii, y As String
        Dim x As Integer
        Dim k, z As Integer
        Dim l As Integer
        Dim vrsta_odg As DataTable
        Dim vrsta As String

        Dim f, l2, a, b As Integer

        ' PDVOslID is read first because the exemption text at the end looks it up.
        If Zakljuceni Then
            rstTemp = SelectResult("Select PDVOslID from MPRGlava where ID=" & IDRačuna, Nothing, True)
        Else
            rstTemp = SelectResult("Select PDVOslID from RacuniG where ID=" & IDRačuna, Nothing, True)
        End If
        ' This read is outside the Try, so a missing header row raises to the caller instead of
        ' reaching the message box below.
        PDVOslID = rstTemp.Rows(0).Item("PDVOslID")

        Try

            ' The Virman branch sums the stored line amounts. The retail branch rebuilds each line
            ' as Kolicina*MPC*(1-Popust/100) and also sums the undiscounted value. Grouping by the
            ' header Popust gives one row per document, so Rows(0) holds both the sum and the
            ' header discount; a document without lines returns no row, and the later Rows(0)
            ' access fails into the Catch.
            If Virman Then
                If Zakljuceni Then
                    rstSum = SelectResult("Select sum(MPRStavke.Iznos) as Iznos, MPRGlava.Popust from MprStavke inner join MPRGlava on MPRStavke.ID = MPRGlava.ID where MPRGlava.ID=" & IDRačuna & " group by MPRGlava.Popust", Nothing, True)
                Else
                    rstSum = SelectResult("Select sum(RacuniS.Iznos) as Iznos, RacuniG.Popust from RacuniS inner join RacuniG on RacuniS.ID = RacuniG.ID where RacuniG.ID=" & IDRačuna & " group by RacuniG.Popust", Nothing, True)
                End If
            Else
                If Zakljuceni Then
                    rstSum = SelectResult("Select sum(MPRStavke.Kolicina*MPRStavke.MPC*(1-(MPRStavke.Popust/100))) as Iznos, MPRGlava.Popust, sum(MPRStavke.Kolicina*MPRStavke.MPC) as IznosBezPopusta from MPRStavke inner join MPRGlava on MPRStavke.ID = MPRGlava.ID where MPRGlava.ID=" & IDRačuna & " group by MPRGlava.Popust", Nothing, True)

                    'RacuniGPorezi2
                    rstRacuniGPorezi2 = SelectResult(" Select round(SUM(x.Pop),2) as Pop" & _
                                                    " From (Select round((round(Iznos/case when (1-(Popust/100))=0 then 1 else (1-(Popust/100)) end ,2)*Popust/100),2) as Pop" & _
                                                    " from MprStavke where ID=" & IDRačuna & ")x", Nothing, True)

                Else
                    rstSum = SelectResult("Select sum(RacuniS.Kolicina*RacuniS.MPC*(1-(RacuniS.Popust/100))) as Iznos, RacuniG.Popust, sum(RacuniS.Kolicina*RacuniS.MPC) as IznosBezPopusta from RacuniS inner join RacuniG on RacuniS.ID = RacuniG.ID where RacuniG.ID=" & IDRačuna & " group by RacuniG.Popust", Nothing, True)
                    'RacuniGPorezi2
                    rstRacuniGPorezi2 = SelectResult(" Select round(SUM(x.Pop),2) as Pop" & _
                                                    " From (Select round((round(Iznos/case when (1-(Popust/100))=0 then 1 else (1-(Popust/100)) end ,2)*Popust/100),2) as Pop" & _
                                                    " from RacuniS where ID=" & IDRačuna & ")x", Nothing, True)

                End If
            End If

            Popust = 0

            If Virman Then
                ' A NULL sum leaves Iznos at its initial 0.
                If IsDBNull(rstSum.Rows(0).Item("Iznos")) = False Then
                    ' Iznos is the document total after the header discount, rounded to cents; a
                    ' sum of 200 with header Popust 5 gives 200-10=190.
                    Iznos = Round(rstSum.Rows(0).Item("Iznos") - (rstSum.Rows(0).Item("Iznos") * rstSum.Rows(0).Item("Popust")) / 100, 2)
                End If

                ' In the Virman branch only the header percentage is kept here; its amount is
                ' derived later by grossing up the summed net bases.
                If rstSum.Rows(0).Item("Popust") <> 0 Then
                    Popust = rstSum.Rows(0).Item("Popust")
                Else
                    Popust_Racun = 0
                    Popust = 0
                End If
            Else
                If IsDBNull(rstSum.Rows(0).Item("Iznos")) = False Then
                    Iznos = Round(rstSum.Rows(0).Item("Iznos") - (rstSum.Rows(0).Item("Iznos") * rstSum.Rows(0).Item("Popust")) / 100, 2)
                End If

                If rstSum.Rows(0).Item("Popust") <> 0 Then
                    ' This is the retail header discount as an amount; a sum of 200 at Popust 5
                    ' gives 10. A negative Popust gives a negative amount, which is later printed
                    ' as an invoice increase.
                    Popust_Racun = Round((rstSum.Rows(0).Item("Iznos") * rstSum.Rows(0).Item("Popust")) / 100, 2)
                Else
                    Popust_Racun = 0
                End If

                ' Povecanje carries the summed item-level discount. A positive value is printed as
                ' a discount and a negative one, from a negative line Popust, as an increase.
                If IsDBNull(rstRacuniGPorezi2.Rows(0).Item("Pop")) Then
                    Povecanje = 0
                Else
                    Povecanje = rstRacuniGPorezi2.Rows(0).Item("Pop")
                End If

                ' This undiscounted value is shown as the amount before discount whenever any
                ' adjustment exists.
                IznosBezPopusta = rstSum.Rows(0).Item("IznosBezPopusta")

            End If

            ' OsnovicaRacun collects the net bases of the Virman lines and feeds both the gross-up
            ' of the header discount and the printed VPC total.
            Dim OsnovicaRacun As Decimal = 0
            Dim PorezUkupno As Decimal = 0


            ' In the Virman branch, per-article figures come line by line from
            ' mIzracunajFinParametre and are accumulated into OsnovicaRacun and Povecanje.
            ' Povecanje starts at 0 here because the Pop query runs only for retail.
            If Virman Then
                If Zakljuceni Then
                    ' Lines are grouped by article together with every price and tax column, so
                    ' the same article with differing prices or discounts stays on separate rows.
                    Stavke = SelectResult(" select  IDArtikla ,sum(Kolicina) as kolicina, sum(Iznos) as Iznos, NazivArtikla,MPC, Popust, 0 as Osnovica, 0 as Stopa, VrstaCijene, NazivAkcije, Ambalaza,UkIznos,PDVStopa,PPStopa from MprStavke where MprStavke.ID = " & IDRačuna & " Group by IDArtikla,MPC,NazivArtikla,Popust,VrstaCijene,NazivAkcije,Ambalaza,UkIznos,PDVStopa,PPStopa", Nothing, True)
                Else
                    Stavke = SelectResult(" select  IDArtikla ,sum(Kolicina) as kolicina, sum(Iznos) as Iznos, NazivArtikla,MPC, Popust, sum(Iznos) as Osnovica, 0 as Stopa, VrstaCijene, NazivAkcije, Ambalaza,UkIznos,PDVStopa,PPStopa from RacuniS where RacuniS.ID = " & IDRačuna & " Group by IDArtikla,MPC,NazivArtikla,Popust,VrstaCijene,NazivAkcije,Ambalaza,UkIznos,PDVStopa,PPStopa", Nothing, True)
                End If

                If Zakljuceni Then
                    ' Rows with VrstaPoreza 0 feed VrstaPDV and rows with VrstaPoreza 1 feed
                    ' StPDV. The recapitulation later prints type 1 with a "+" and the name from
                    ' NazivRacun_PP.
                    RP1 = SelectResult(" Select MPRStavke.IDArtikla, MPRPorezi.PorezID,MPRPorezi.Stopa from MPRStavke inner join MPRPorezi on MPRStavke.ID = MPRPorezi.ID and MPRStavke.BrStavke = MPRPorezi.BrStavke where MPRPorezi.ID = " & IDRačuna & " and MPRPorezi.VrstaPoreza = 0 group by MPRStavke.IDArtikla, MPRPorezi.PorezID,MPRPorezi.Stopa", Nothing, True)
                    rstRacuniSPorezi1 = SelectResult(" Select MPRStavke.IDArtikla, MPRPorezi.PorezID,MPRPorezi.Stopa from MPRStavke inner join MPRPorezi on MPRStavke.ID = MPRPorezi.ID and MPRStavke.BrStavke = MPRPorezi.BrStavke where MPRPorezi.ID = " & IDRačuna & " and MPRPorezi.VrstaPoreza = 1 group by MPRStavke.IDArtikla, MPRPorezi.PorezID,MPRPorezi.Stopa", Nothing, True)
                Else
                    RP1 = SelectResult(" Select RacuniS.IDArtikla, RacuniPorezi.PorezID,RacuniPorezi.Stopa from RacuniS inner join RacuniPorezi on RacuniS.ID = RacuniPorezi.ID and RacuniS.BrStavke = RacuniPorezi.BrStavke where RacuniPorezi.ID = " & IDRačuna & " and RacuniPorezi.VrstaPoreza = 0 group by RacuniS.IDArtikla, RacuniPorezi.PorezID,RacuniPorezi.Stopa", Nothing, True)
                    rstRacuniSPorezi1 = SelectResult(" Select RacuniS.IDArtikla, RacuniPorezi.PorezID,RacuniPorezi.Stopa from RacuniS inner join RacuniPorezi on RacuniS.ID = RacuniPorezi.ID and RacuniS.BrStavke = RacuniPorezi.BrStavke where RacuniPorezi.ID = " & IDRačuna & " and RacuniPorezi.VrstaPoreza = 1 group by RacuniS.IDArtikla, RacuniPorezi.PorezID,RacuniPorezi.Stopa", Nothing, True)
                End If

                For z = 0 To Stavke.Rows.Count - 1
                    VrstaPDV = 0
                    StPDV = 0
                    Dim rstpdv_ As DataTable = Nothing
                    ' The first tax row whose IDArtikla matches is used. An article with no such
                    ' row keeps rate 0.
                    For f = 0 To RP1.Rows.Count - 1
                        If RP1.Rows(f).Item("IDArtikla") = Stavke.Rows(z).Item("IDArtikla") Then
                            rstpdv_ = SelectResult("select kategorija from porezipdv where ID=" & RP1.Rows(f).Item("PorezID"), Nothing, True)
                            VrstaPDV = RP1.Rows(f).Item("Stopa")
                            Exit For
                        End If
                    Next
                    For l2 = 0 To rstRacuniSPorezi1.Rows.Count - 1
                        If rstRacuniSPorezi1.Rows(l2).Item("IDArtikla") = Stavke.Rows(z).Item("IDArtikla") Then
                            StPDV = rstRacuniSPorezi1.Rows(l2).Item("Stopa")
                            Exit For
                        End If
                    Next
                    ' With BezPoreza the rates stored on the line itself are passed; otherwise the
                    ' rates found in the two lookups above are passed. The flag argument is True
                    ' whenever mSUSPDV is non-zero.
                    If BezPoreza Then
                        rstPDV = mIzracunajFinParametre(Stavke.Rows(z).Item("Kolicina"), Stavke.Rows(z).Item("UkIznos"), Stavke.Rows(z).Item("Ambalaza"), Stavke.Rows(z).Item("PDVStopa"), Stavke.Rows(z).Item("PPStopa"), Stavke.Rows(z).Item("Popust"), Popust, IIf(mSUSPDV = 0, False, True), BezPoreza, False)
                    Else
                        rstPDV = mIzracunajFinParametre(Stavke.Rows(z).Item("Kolicina"), Stavke.Rows(z).Item("UkIznos"), Stavke.Rows(z).Item("Ambalaza"), VrstaPDV, StPDV, Stavke.Rows(z).Item("Popust"), Popust, IIf(mSUSPDV = 0, False, True), BezPoreza, False)
                    End If
                    VPC1 = rstPDV.Rows(0).Item("VPC")
                    ' Row 0 of the returned table must hold Osnovica and VPV. Osnovica builds the
                    ' net total, and VPV times the line Popust gives that line's discount, which
                    ' is added to Povecanje; VPV 50 at 4% adds 2.
                    OsnovicaRacun = OsnovicaRacun + rstPDV.Rows(0).Item("Osnovica")
                    AmbNaknada = AmbNaknada + Stavke.Rows(z).Item("Ambalaza")
                    Povecanje = Povecanje + Round(rstPDV.Rows(0).Item("VPV") * Stavke.Rows(z).Item("Popust") / 100, 2)
                Next z

                ' The header discount is recovered by grossing the net total back up.
                ' OsnovicaRacun 90 at Popust 10 gives 90/0.9=100, so Popust_Racun is 10; at Popust
                ' -10 it gives 81.82-90=-8.18, which is printed as an increase. Popust 100 would
                ' divide by zero, so Iznos is taken instead.
                If Popust <> 0 Then
                    If Popust = 100 Then
                        Popust_Racun = Iznos
                    Else
                        Popust_Racun = Round((OsnovicaRacun / (1 - (Popust / 100))), 2) - OsnovicaRacun
                    End If
                End If

                If Povecanje <> 0 Or Popust_Racun <> 0 Then    ' Ako postoji povećanje ili popust ili na računu ili na svakoj stavci ispiši međuzbroj
                    ' POSCrtaWIN receives False when adjustment lines follow and True otherwise;
                    ' the retail branch uses the same pairing.
                    POSCrtaWIN(False)
                Else
                    POSCrtaWIN(True)
                End If

                ' The sign decides the wording: a negative Povecanje is labelled as an increase
                ' and a positive one as a discount, and the printed amount is its absolute value.
                ' An mDrzava of 2 selects the alternate default label text.
                If Povecanje < 0 Then
                    If mDrzava = 2 Then
                        p.Write(MLString.ml_string(6036, "POVEČANJE:"))
                    Else
                        p.Write(MLString.ml_string(6011, "POVEĆANJE STAVAKA:"))
                    End If
                    POSDesno(Format(Math.Abs(Povecanje), "#,##0.00").ToString)
                    POSCrtaWIN(True)
                ElseIf Povecanje > 0 Then
                    If mDrzava = 2 Then
                        p.Write(MLString.ml_string(6037, "POPUST:"))
                    Else
                        p.Write(MLString.ml_string(6038, "POPUST STAVAKA:"))
                    End If
                    POSDesno(Format(Math.Abs(Povecanje), "#,##0.00").ToString)
                    POSCrtaWIN(True)
                End If

                ' A subtotal appears only when both item-level and document-level adjustments are
                ' non-zero. Here it is the net total plus the header discount, which is the value
                ' before that discount was applied.
                If (Povecanje < 0 Or Povecanje > 0) And (Popust_Racun < 0 Or Popust_Racun > 0) Then
                    If Virman Then
                        If mDrzava = 2 Then
                            p.Write(MLString.ml_string(6014, "VMESNI SEŠTEVEK:"))
                        Else
                            p.Write(MLString.ml_string(6015, "MEĐUZBROJ:"))
                        End If
                        POSDesno(Format(Math.Round(OsnovicaRacun + Popust_Racun, 2), "#,##0.00").ToString)
                    Else
                        If mDrzava = 2 Then
                            p.Write(MLString.ml_string(6014, "VMESNI SEŠTEVEK:"))
                        Else
                            p.Write(MLString.ml_string(6015, "MEĐUZBROJ:"))
                        End If
                        POSDesno(Format(Math.Round(OsnovicaRacun + Popust_Racun, 2), "#,##0.00").ToString)
                    End If
                    POSCrtaWIN(True)
                End If

                ' The document-level amount follows the same sign rule as above. The discount
                ' label uses one text key for both mDrzava settings.
                If Popust_Racun < 0 Then
                    If mDrzava = 2 Then
                        p.Write(MLString.ml_string(6016, "POVEČANJE RAČUNA:"))
                    Else
                        p.Write(MLString.ml_string(6017, "POVEĆANJE RAČUNA:"))
                    End If
                    POSDesno(Format(Math.Abs(Popust_Racun), "#,##0.00").ToString)
                    POSCrtaWIN(True)
                ElseIf Popust_Racun > 0 Then
                    p.Write(MLString.ml_string(6039, "POPUST RAČUNA:"))
                    POSDesno(Format(Math.Abs(Popust_Racun), "#,##0.00").ToString)
                    POSCrtaWIN(True)
                End If

                ' The Virman total is the sum of net bases (VPC), not Iznos; the gross transfer
                ' total is printed at the end.
                If mDrzava = 2 Then
                    p.Write(MLString.ml_string(6040, "SKUPAJ VPC"))
                Else
                    p.Write(MLString.ml_string(6041, "UKUPNO VPC"))
                End If
                POSDesno(Format(OsnovicaRacun, "#,##0.00").ToString)

            Else

                If Povecanje <> 0 Or Popust_Racun <> 0 Then    ' Ako postoji povećanje ili popust ispiši međuzbroj
                    POSCrtaWIN(False)
                    ' The retail "before discount" line shows IznosBezPopusta, the undiscounted
                    ' sum of Kolicina*MPC.
                    If mDrzava = 2 Then
                        p.Write(MLString.ml_string(6021, "ZNESEK BREZ POPUSTA:"))
                    Else
                        p.Write(MLString.ml_string(6022, "IZNOS BEZ POPUSTA:"))
                    End If

                    POSDesno(Format(IznosBezPopusta, "#,##0.00").ToString)
                    POSCrtaWIN(False)
                Else
                    POSCrtaWIN(True)
                End If

                If Povecanje < 0 Then
                    If mDrzava = 2 Then
                        p.Write(MLString.ml_string(6036, "POVEČANJE:"))
                    Else
                        p.Write(MLString.ml_string(6011, "POVEĆANJE STAVAKA:"))
                    End If
                    POSDesno(Format(Math.Abs(Povecanje), "#,##0.00").ToString)
                    POSCrtaWIN(True)
                ElseIf Povecanje > 0 Then
                    If mDrzava = 2 Then
                        p.Write(MLString.ml_string(6037, "POPUST:"))
                    Else
                        p.Write(MLString.ml_string(6038, "POPUST STAVAKA:"))
                    End If
                    POSDesno(Format(Math.Abs(Povecanje), "#,##0.00").ToString)
                    POSCrtaWIN(True)
                End If

                ' The retail subtotal is the line-discounted sum from rstSum, taken before the
                ' header discount and printed as an absolute value.
                If (Povecanje < 0 Or Povecanje > 0) And (Popust_Racun < 0 Or Popust_Racun > 0) Then
                    If Virman Then
                        If mDrzava = 2 Then
                            p.Write(MLString.ml_string(6014, "VMESNI SEŠTEVEK:"))
                        Else
                            p.Write(MLString.ml_string(6015, "MEĐUZBROJ:"))
                        End If
                        POSDesno(Format(Math.Abs(rstSum.Rows(0).Item("Iznos")), "#,##0.00").ToString)
                    Else
                        If mDrzava = 2 Then
                            p.Write(MLString.ml_string(6014, "VMESNI SEŠTEVEK:"))
                        Else
                            p.Write(MLString.ml_string(6015, "MEĐUZBROJ:"))
                        End If
                        POSDesno(Format(Math.Abs(rstSum.Rows(0).Item("Iznos")), "#,##0.00").ToString)

                    End If
                    POSCrtaWIN(True)
                End If

                If Popust_Racun < 0 Then
                    If mDrzava = 2 Then
                        p.Write(MLString.ml_string(6016, "POVEČANJE RAČUNA:"))
                    Else
                        p.Write(MLString.ml_string(6017, "POVEĆANJE RAČUNA:"))
                    End If
                    POSDesno(Format(Math.Abs(Popust_Racun), "#,##0.00").ToString)
                    POSCrtaWIN(True)
                ElseIf Popust_Racun > 0 Then
                    p.Write(MLString.ml_string(6039, "POPUST RAČUNA:"))
                    POSDesno(Format(Math.Abs(Popust_Racun), "#,##0.00").ToString)
                    POSCrtaWIN(True)
                End If


                ' The grand total is printed bold at size 14 with the Moneta suffix. The font is
                ' set back to 10 so later sections are unaffected.
                p.FontBold = True
                p.FontSize = 14

                If mDrzava = 2 Then
                    p.Write(MLString.ml_string(6023, "SKUPAJ ") & Moneta)
                Else
                    p.Write(MLString.ml_string(6024, "UKUPNO ") & Moneta)
                End If
                POSDesno([Format](Iznos, "#,##0.00").ToString)
                p.FontBold = False
                p.FontSize = 10


            End If


            POSCrtaWIN(True)

            ' Payments are listed only for retail prints, and the LEFT JOIN keeps a payment even
            ' without a matching payment type.
            If Virman = False Then
                If Zakljuceni Then
                    rst = SelectResult(" Select MprPlacanja.IDPlacanja,MprPlacanja.Iznos,VrstePlacanja.Naziv, MprPlacanja.Datum, MprPlacanja.BrojRata from MprPlacanja LEFT JOIN VrstePlacanja on MprPlacanja.IDPlacanja=VrstePlacanja.ID WHERE MprPlacanja.ID=" & IDRačuna, Nothing, True)
                Else
                    rst = SelectResult(" Select RacuniP.IDPlacanja,RacuniP.Iznos,VrstePlacanja.Naziv, RacuniP.Datum, RacuniP.BrojRata from RacuniP LEFT JOIN VrstePlacanja on RacuniP.IDPlacanja=VrstePlacanja.ID WHERE RacuniP.ID=" & IDRačuna, Nothing, True)
                End If

                ' Each payment row prints its Naziv and amount. A row whose BrojRata is neither
                ' empty nor "00" counts as an instalment and gets an extra line with that number
                ' and the Datum as dd.MM.yyyy.
                For k = 0 To rst.Rows.Count - 1
                    If rst.Rows(k).Item("BrojRata") <> "" And rst.Rows(k).Item("BrojRata") <> "00" Then
                        p.Write(rst.Rows(k).Item("Naziv"))
                        POSDesno([Format](rst.Rows(k).Item("Iznos"), "#,##0.00").ToString)

                        p.Print(MLString.ml_string(6025, "( Rata ") & rst.Rows(k).Item("BrojRata") & " - " & Format(rst.Rows(k).Item("Datum"), "dd.MM.yyyy") & " )")
                    Else
                        p.Write(rst.Rows(k).Item("Naziv"))
                        POSDesno([Format](rst.Rows(k).Item("Iznos"), "#,##0.00").ToString)
                    End If
                Next
                rst = Nothing
                POSCrtaWIN(False)
            End If

            ' When mSUSPDV is 0, a statement that the issuer is outside the PDV system is printed,
            ' and Prije_01072013 picks the older wording. A blank line closes the block.
            If mSUSPDV = 0 Then
                vbr_ = ""
                br_st = 0
                If Prije_01072013 Then
                    p.Print(MLString.ml_string(6026, "OBVEZNIK NIJE U SUSTAVU PDV"))

                    vbr_ = MLString.ml_string(5136, "Obveznik nije u sustavu PDV-a sukladno članku 22.st.1. Zakona o PDV-u")
                    ' Text longer than ZnakovaUredu is cut into ceiling(length/ZnakovaUredu)
                    ' chunks, each printed on its own line. For example, 70 characters at 32 per
                    ' line gives 3 lines: characters 1-32, 33-64 and 65-70.
                    If Len(vbr_) > ZnakovaUredu Then
                        br_st = Convert.ToInt32(Math.Ceiling(Len(vbr_) / ZnakovaUredu))
                        For l = 0 To br_st - 1
                            If l = 0 Then
                                p.Print(Mid(vbr_, 1, ZnakovaUredu))
                            ElseIf l = br_st - 1 Then
                                p.Print(Mid(vbr_, ZnakovaUredu * l + 1, ZnakovaUredu))
                                x = 0
                                x = Len(vbr_) - ZnakovaUredu * br_st
                                If x > 0 Then
                                    p.Print(Right(vbr_, x))
                                End If
                            Else
                                p.Print(Mid(vbr_, ZnakovaUredu * l + 1, ZnakovaUredu))
                            End If
                        Next
                    Else
                        p.Print(vbr_)
                    End If
                Else
                    p.Print("")
                    ' The vbLf joining both parts counts as one character in the length and is
                    ' printed inside whichever chunk contains it.
                    vbr_ = MLString.ml_string(6042, "Poduzetnik nije u sustavu PDV-a prema ") & vbLf & MLString.ml_string(6043, "čl. 90. Zakona o PDV-u, PDV nije obračunat")
                    If Len(vbr_) > ZnakovaUredu Then
                        br_st = Convert.ToInt32(Math.Ceiling(Len(vbr_) / ZnakovaUredu))
                        For l = 0 To br_st - 1
                            If l = 0 Then
                                p.Print(Mid(vbr_, 1, ZnakovaUredu))
                            ElseIf l = br_st - 1 Then
                                p.Print(Mid(vbr_, ZnakovaUredu * l + 1, ZnakovaUredu))
                                x = 0
                                x = Len(vbr_) - ZnakovaUredu * br_st
                                If x > 0 Then
                                    p.Print(Right(vbr_, x))
                                End If
                            Else
                                p.Print(Mid(vbr_, ZnakovaUredu * l + 1, ZnakovaUredu))
                            End If
                        Next
                    Else
                        p.Print(vbr_)
                    End If
                End If
                p.Print()
            End If

            ' Taxes are summed per type, rate and PorezID and ordered by rate, giving one
            ' recapitulation line each. The heading is printed only when at least one row exists.
            If Zakljuceni Then
                RacuniPorez = SelectResult("SELECT MPRPorezi.Stopa, SUM(MPRPorezi.Osnovica) AS Osn, SUM(MPRPorezi.IznosPoreza) AS Porez, MPRPorezi.VrstaPoreza,MPRPorezi.PorezID " & _
                                                   "FROM MPRPorezi WHERE MPRPorezi.ID =" & IDRačuna & " GROUP BY MPRPorezi.VrstaPoreza, MPRPorezi.Stopa,MPRPorezi.PorezID ORDER BY MPRPorezi.Stopa", Nothing, True)
            Else
                RacuniPorez = SelectResult("SELECT RacuniPorezi.Stopa, SUM(RacuniPorezi.Osnovica) AS Osn, SUM(RacuniPorezi.IznosPoreza) AS Porez, RacuniPorezi.VrstaPoreza,RacuniPorezi.PorezID " & _
                                                "FROM RacuniPorezi WHERE RacuniPorezi.ID =" & IDRačuna & " GROUP BY RacuniPorezi.VrstaPoreza, RacuniPorezi.Stopa,RacuniPorezi.PorezID ORDER BY RacuniPorezi.Stopa", Nothing, True)
            End If
            If RacuniPorez.Rows.Count > 0 Then
                p.FontBold = True
                p.FontSize = 8
                If mDrzava = 2 Then
                    p.Print(MLString.ml_string(6027, "PREGLED DAVKA:"))
                Else
                    p.Print(MLString.ml_string(6028, "REKAPITULACIJA POREZA:"))
                End If

            End If
            For m As Integer = 0 To RacuniPorez.Rows.Count - 1
                If Not BezPoreza Then
                    ' Each line is laid out at fixed CurrentX positions. Rate and base are
                    ' right-aligned by subtracting their TextWidth from 1200 and 2500, so a wider
                    ' number starts further left. The tax amount goes through POSDesno.
                    If RacuniPorez.Rows(m).Item("VrstaPoreza") = 1 Then
                        p.CurrentX = 100
                        p.Write("+")
                        p.CurrentX = 300
                        p.Write(NazivRacun_PP(RacuniPorez.Rows(m).Item("PorezID")) & ":")
                        p.CurrentX = 1200 - p.TextWidth(Format(RacuniPorez.Rows(m).Item("Stopa"), "#,##0.00").ToString)
                        p.Write(Format(RacuniPorez.Rows(m).Item("Stopa"), "#,##0.00").ToString)
                        p.CurrentX = 1500
                        p.Write(MLString.ml_string(6044, "Osn:"))
                        p.CurrentX = 2500 - p.TextWidth(Format(RacuniPorez.Rows(m).Item("Osn"), "#,##0.00").ToString)
                        p.Write(Format(RacuniPorez.Rows(m).Item("Osn"), "#,##0.00").ToString)
                        p.CurrentX = 3000
                        p.Write(MLString.ml_string(6045, "Por:"))
                        POSDesno([Format](RacuniPorez.Rows(m).Item("Porez"), "#,##0.00").ToString)
                    Else
                        ' PDV rows, meaning any VrstaPoreza other than 1, are printed only when
                        ' mSUSPDV is non-zero. PDVKategorija of the rate fills the first column.
                        If mSUSPDV <> 0 Then
                            p.CurrentX = 100
                            p.Write(PDVKategorija(RacuniPorez.Rows(m).Item("Stopa")).ToString)
                            p.CurrentX = 300
                            p.Write(NazivRacun_PDV(RacuniPorez.Rows(m).Item("PorezID"), mDrzava) & ":")
                            p.CurrentX = 1200 - p.TextWidth(Format(RacuniPorez.Rows(m).Item("Stopa"), "#,##0.00").ToString)
                            p.Write(Format(RacuniPorez.Rows(m).Item("Stopa"), "#,##0.00").ToString)
                            p.CurrentX = 1500
                            p.Write(MLString.ml_string(6044, "Osn:"))
                            p.CurrentX = 2500 - p.TextWidth(Format(RacuniPorez.Rows(m).Item("Osn"), "#,##0.00").ToString)
                            p.Write(Format(RacuniPorez.Rows(m).Item("Osn"), "#,##0.00").ToString)
                            p.CurrentX = 3000
                            p.Write(MLString.ml_string(6045, "Por:"))
                            POSDesno([Format](RacuniPorez.Rows(m).Item("Porez"), "#,##0.00").ToString)
                        End If
                    End If
                Else
                    ' With BezPoreza the layout is the same, but the PDV name column shows a
                    ' literal "%:" instead of NazivRacun_PDV.
                    If RacuniPorez.Rows(m).Item("VrstaPoreza") = 1 Then
                        p.CurrentX = 100
                        p.Write("+")
                        p.CurrentX = 300
                        p.Write(NazivRacun_PP(RacuniPorez.Rows(m).Item("PorezID")) & ":")
                        p.CurrentX = 1200 - p.TextWidth(Format(RacuniPorez.Rows(m).Item("Stopa"), "#,##0.00").ToString)
                        p.Write(Format(RacuniPorez.Rows(m).Item("Stopa"), "#,##0.00").ToString)
                        p.CurrentX = 1500
                        p.Write(MLString.ml_string(6044, "Osn:"))
                        p.CurrentX = 2500 - p.TextWidth(Format(RacuniPorez.Rows(m).Item("Osn"), "#,##0.00").ToString)
                        p.Write(Format(RacuniPorez.Rows(m).Item("Osn"), "#,##0.00").ToString)
                        p.CurrentX = 3000
                        p.Write(MLString.ml_string(6045, "Por:"))
                        POSDesno([Format](RacuniPorez.Rows(m).Item("Porez"), "#,##0.00").ToString)
                    Else
                        If mSUSPDV <> 0 Then
                            p.CurrentX = 100
                            p.Write(PDVKategorija(RacuniPorez.Rows(m).Item("Stopa")).ToString)
                            p.CurrentX = 300
                            p.Write("%:")
                            p.CurrentX = 1200 - p.TextWidth(Format(RacuniPorez.Rows(m).Item("Stopa"), "#,##0.00").ToString)
                            p.Write(Format(RacuniPorez.Rows(m).Item("Stopa"), "#,##0.00").ToString)
                            p.CurrentX = 1500
                            p.Write(MLString.ml_string(6044, "Osn:"))
                            p.CurrentX = 2500 - p.TextWidth(Format(RacuniPorez.Rows(m).Item("Osn"), "#,##0.00").ToString)
                            p.Write(Format(RacuniPorez.Rows(m).Item("Osn"), "#,##0.00").ToString)
                            p.CurrentX = 3000
                            p.Write(MLString.ml_string(6045, "Por:"))
                            POSDesno([Format](RacuniPorez.Rows(m).Item("Porez"), "#,##0.00").ToString)
                        End If
                    End If
                End If
            Next


            ' Restores the normal font after the size 8 bold recapitulation.
            p.FontBold = False
            p.FontSize = 10

            ' The exemption text comes from PDVOslobodjenja by the PDVOslID read at the start, and
            ' a missing row leaves the description empty. It is wrapped with the same ZnakovaUredu
            ' chunking as above.
            If BezPoreza Then
                vrsta_odg = SelectResult("Select Opis from PDVOslobodjenja where ID=" & PDVOslID, Nothing, True)
                vrsta = ""
                If vrsta_odg.Rows.Count > 0 Then
                    vrsta = vrsta_odg.Rows(0).Item("Opis")
                End If

                vbr_ = ""
                br_st = 0

                ' A Virman print with a customer also reads that customer's BrojUgovora and prints
                ' it when non-empty. The Adresar row must exist, since Rows(0) is read.
                If Virman = True And mKupac <> 0 Then
                    Dim rst4 As DataTable
                    rst4 = SelectResult("Select BrojUgovora from Adresar where ID=" & mKupac, Nothing, True)

                    p.Print()
                    vbr_ = vrsta
                    If Len(vbr_) > ZnakovaUredu Then
                        br_st = Convert.ToInt32(Math.Ceiling(Len(vbr_) / ZnakovaUredu))
                        For l = 0 To br_st - 1
                            If l = 0 Then
                                p.Print(Mid(vbr_, 1, ZnakovaUredu))
                            ElseIf l = br_st - 1 Then
                                p.Print(Mid(vbr_, ZnakovaUredu * l + 1, ZnakovaUredu))
                                x = 0
                                x = Len(vbr_) - ZnakovaUredu * br_st
                                If x > 0 Then
                                    p.Print(Right(vbr_, x))
                                End If
                            Else
                                p.Print(Mid(vbr_, ZnakovaUredu * l + 1, ZnakovaUredu))
                            End If
                        Next
                    Else
                        p.Print(vrsta)
                    End If
                    If rst4.Rows(0).Item("BrojUgovora") <> "" Then
                        p.Print(MLString.ml_string(5134, "BROJ UGOVORA: ") & rst4.Rows(0).Item("BrojUgovora"))
                    End If

                Else
                    p.Print()

                    vbr_ = vrsta
                    If Len(vbr_) > ZnakovaUredu Then
                        br_st = Convert.ToInt32(Math.Ceiling(Len(vbr_) / ZnakovaUredu))
                        For l = 0 To br_st - 1
                            If l = 0 Then
                                p.Print(Mid(vbr_, 1, ZnakovaUredu))
                            ElseIf l = br_st - 1 Then
                                p.Print(Mid(vbr_, ZnakovaUredu * l + 1, ZnakovaUredu))
                                x = 0
                                x = Len(vbr_) - ZnakovaUredu * br_st
                                If x > 0 Then
                                    p.Print(Right(vbr_, x))
                                End If
                            Else
                                p.Print(Mid(vbr_, ZnakovaUredu * l + 1, ZnakovaUredu))
                            End If
                        Next
                    Else
                        p.Print(vrsta)
                    End If
                End If
            End If

            ' The packaging return fee is Kolicina*Ambalaza summed over the lines and is printed
            ' only when non-zero.
            If Zakljuceni Then
                rst = SelectResult("Select sum(kolicina*Ambalaza) as Amb from MprStavke where ID=" & IDRačuna, Nothing, True)
            Else
                rst = SelectResult("Select sum(kolicina*Ambalaza) as Amb from RacuniS where ID=" & IDRačuna, Nothing, True)
            End If


            If rst.Rows(0).Item("Amb") <> 0 Then
                If mDrzava = 2 Then
                    p.Write(MLString.ml_string(2844, "Povratna naknada:"))
                Else
                    p.Write(MLString.ml_string(2844, "Povratna naknada:"))
                End If
                POSDesno([Format](rst.Rows(0).Item("Amb"), "#,##0.00").ToString)
            End If


            ' For Virman prints the total is recomputed from the stored line sums minus the header
            ' discount, without rounding here. For example, 200 at 5% prints 190.00, and the
            ' format gives two decimals.
            If Virman Then
                If Zakljuceni Then
                    rst = SelectResult("Select sum(MPRStavke.Iznos) as Iznos, MPRGlava.Popust from MPRStavke inner join MPRGlava on MPRGlava.ID = MPRStavke.ID where MPRGlava.ID=" & IDRačuna & " group by MPRGlava.Popust", Nothing, True)
                Else
                    rst = SelectResult("Select sum(RacuniS.Iznos) as Iznos, RacuniG.Popust from RacuniS inner join RacuniG on RacuniG.ID = RacuniS.ID where RacuniG.ID=" & IDRačuna & " group by RacuniG.Popust", Nothing, True)
                End If

                If IsDBNull(rst.Rows(0).Item("Iznos")) = False Then
                    Iznos = rst.Rows(0).Item("Iznos") - ((rst.Rows(0).Item("Iznos") * rst.Rows(0).Item("Popust")) / 100)
                End If

                rst = Nothing

                ' The transfer total is printed bold at size 14, and the font then returns to 10.
                POSCrtaWIN(True)

                p.FontSize = 14
                p.FontBold = True

                If mDrzava = 2 Then
                    p.Write(MLString.ml_string(6046, "RAČUN:"))
                Else
                    p.Write(MLString.ml_string(6047, "TRANSAKCIJSKI RAČUN:"))
                End If
                POSDesno([Format](Iznos, "#,##0.00").ToString)
                p.FontSize = 10
                p.FontBold = False
            End If
            rst = Nothing

        Catch ex As Exception
            ' Any failure inside the Try ends the print at that point, keeping whatever was
            ' already written, and shows the error text. Nothing is rethrown to the caller.
            DevExpress.XtraEditors.XtraMessageBox.Show(MLString.ml_string(6035, "GREŠKA (IspisKrajaRacuna)") & vbCrLf & ex.Message, MLString.ml_string(538, "Greška"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub


End Module
