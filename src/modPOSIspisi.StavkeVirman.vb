' Builds the printed text of a bill's item lines for a raw text printer, or hands the job to
' IspisStavkeRačuna_VirmanWIN when raw output is off. Rows come from MprStavke, MPRPorezi and
' MPRGlava when Zakljuceni is True, and from RacuniS, RacuniPorezi and RacuniG otherwise. The
' query used depends on mSUSPDV, BrStavke, Zbirno and BezPoreza. For each row, tax category marks
' and rates come from rate tables fetched once, and mIzracunajFinParametre turns quantity, amount
' and rates into VPC and VPV. The line is then laid out for a roll printer or a slip printer,
' chosen by myPrinter.ESCslip, and slip output is broken into pages.
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports CrystalDecisions.ReportSource
Imports Microsoft.Office.Interop

Partial Module modPOSIspisi

    ''' <summary>
    ''' BrStavke 99999 means the whole bill, and any other value selects only that item line. Zbirno
    ''' merges lines per article only in the whole-bill case. BezPoreza makes the query skip tax
    ''' rows and blanks the PDV category mark. The returned string is the concatenation of every
    ''' printed line, each ending in vbLf.
    ''' </summary>
    Private Function IspisStavkeRačuna_Virman(ByVal IDRačuna As Long, Optional ByVal BrStavke As Integer = 99999, Optional ByVal Zbirno As Boolean = False, Optional ByVal Zakljuceni As Boolean = False, Optional ByVal BezPoreza As Boolean = False) As String

        ' On the non-raw path the WIN routine does the printing, so callers get an empty string
        ' here rather than printable text.
        If Not mRawIspis Then

            IspisStavkeRačuna_VirmanWIN(IDRačuna, BrStavke, Zbirno, Zakljuceni, BezPoreza)
            Return ""

        End If

        ' Each query branch below assigns dt, so it is set before the loop reads it.
        Dim dt As DataTable = Nothing
        Dim Result As String = ""
        Dim Artikl As String = ""
        Dim TxtNazivArtikla As String
        Dim UistStavka As String = ""
        Dim Brojač As String = ""
        ' Stranica counts finished slip pages, and EndLine is the dt row index at which the
        ' current page ends. Both are used only when a slip printer is configured.
        Dim Stranica As Integer = 0
        Dim EndLine As Integer = 0
        Dim Opis1 As String = ""
        Dim Opis2 As String = ""
        Dim Opis3 As String = ""
        Dim Opis4 As String = ""
        Dim Opis5 As String = ""
        Dim Sit As String = ""
        ' Both rates are reset at the start of every row, so an article with no matching rate row
        ' prints with 0 rather than the previous row's rate.
        Dim PorezStopa As Decimal = 0
        Dim PPStopa As Decimal = 0
        Try
            ' A nonzero mSUSPDV selects the variants that can join tax rows with VrstaPoreza 0.
            ' Zero selects variants that never read tax tables and report Stopa as 0. It also
            ' decides the boolean passed to mIzracunajFinParametre.
            If mSUSPDV <> 0 Then
                If BrStavke = 99999 Then
                    ' Grouped output gives one row per distinct combination of the GROUP BY
                    ' columns, with Kolicina, Iznos and Osnovica summed, ordered by Artikli.Hrana.
                    ' For example, two lines of one article at the same MPC and Popust, with 2 and
                    ' 3 units, print as one row of 5. A different Popust keeps them apart.
                    If Zbirno Then
                        If Zakljuceni Then
                            If Not BezPoreza Then
                                ' The WHERE test on MPRPorezi.VrstaPoreza keeps only lines that
                                ' have a tax row of kind 0, even though the join is written as a
                                ' left join.
                                dt = SelectResult(" select  IDArtikla ,sum(Kolicina) as kolicina, sum(Iznos) as Iznos, NazivArtikla, MPC, Popust, Sum(Osnovica) as Osnovica, Stopa, VrstaCijene, NazivAkcije, MprStavke.Ambalaza,Opis1,Opis2,Opis3,Opis4,Opis5,UkIznos,PDVStopa,PPStopa,Artikli.Hrana from MprStavke left join MPRPorezi on MprStavke.ID=MPRPorezi.ID and MprStavke.BrStavke=MPRPorezi.BrStavke inner join Artikli on MprStavke.IDArtikla=Artikli.ID where MprStavke.ID=" & IDRačuna & Sit & " and MPRPorezi.VrstaPoreza=0 Group by IDArtikla,MPC,NazivArtikla,Popust,Stopa,VrstaCijene,NazivAkcije,MprStavke.Ambalaza,Opis1,Opis2,Opis3,Opis4,Opis5,UkIznos,PDVStopa,PPStopa,Artikli.Hrana Order by Artikli.Hrana")
                            Else
                                ' Without tax rows, Osnovica is the summed Iznos and Stopa is 0,
                                ' so lines lacking tax rows are included too.
                                dt = SelectResult(" select  IDArtikla ,sum(Kolicina) as kolicina, sum(Iznos) as Iznos, NazivArtikla,MPC, Popust, sum(Iznos) as Osnovica, 0 as Stopa, VrstaCijene, NazivAkcije, MprStavke.Ambalaza,Opis1,Opis2,Opis3,Opis4,Opis5,UkIznos,PDVStopa,PPStopa,Artikli.Hrana from MprStavke Inner join Artikli on MprStavke.IDArtikla=Artikli.ID where MprStavke.ID = " & IDRačuna & Sit & " Group by IDArtikla,MPC,NazivArtikla,Popust,VrstaCijene,NazivAkcije, MprStavke.Ambalaza,Opis1,Opis2,Opis3,Opis4,Opis5,UkIznos,PDVStopa,PPStopa,Artikli.Hrana order by Artikli.Hrana")
                            End If
                        Else
                            If Not BezPoreza Then
                                dt = SelectResult(" select  IDArtikla ,sum(Kolicina) as kolicina, sum(Iznos) as Iznos, NazivArtikla, MPC, Popust, Sum(Osnovica) as Osnovica, Stopa, VrstaCijene, NazivAkcije, RacuniS.Ambalaza,Opis1,Opis2,Opis3,Opis4,Opis5,UkIznos,PDVStopa,PPStopa,Artikli.Hrana from RacuniS left join RacuniPorezi on RacuniS.ID=RacuniPorezi.ID and RacuniS.BrStavke=RacuniPorezi.BrStavke inner join Artikli on RacuniS.IDArtikla=Artikli.ID where RacuniS.ID=" & IDRačuna & Sit & " and RacuniPorezi.VrstaPoreza=0 Group by IDArtikla,MPC,NazivArtikla,Popust,Stopa,VrstaCijene,NazivAkcije,RacuniS.Ambalaza,Opis1,Opis2,Opis3,Opis4,Opis5,UkIznos,PDVStopa,PPStopa,Artikli.Hrana Order by Artikli.Hrana")
                            Else
                                dt = SelectResult(" select  IDArtikla ,sum(Kolicina) as kolicina, sum(Iznos) as Iznos, NazivArtikla,MPC, Popust, sum(Iznos) as Osnovica, 0 as Stopa, VrstaCijene, NazivAkcije, RacuniS.Ambalaza,Opis1,Opis2,Opis3,Opis4,Opis5,UkIznos,PDVStopa,PPStopa,Artikli.Hrana from RacuniS Inner join Artikli on RacuniS.IDArtikla=Artikli.ID where RacuniS.ID = " & IDRačuna & Sit & " Group by IDArtikla,MPC,NazivArtikla,Popust,VrstaCijene,NazivAkcije, RacuniS.Ambalaza,Opis1,Opis2,Opis3,Opis4,Opis5,UkIznos,PDVStopa,PPStopa,Artikli.Hrana order by Artikli.Hrana")
                            End If
                        End If
                    Else
                        ' Ungrouped output gives one row per item line, in BrStavke order.
                        If Zakljuceni Then
                            If Not BezPoreza Then
                                dt = SelectResult(" SELECT MprStavke.BrStavke,IDArtikla,Kolicina,Iznos,NazivArtikla,MPC,Popust,Osnovica,Stopa, VrstaCijene, NazivAkcije, Ambalaza,Opis1,Opis2,Opis3,Opis4,Opis5,UkIznos,PDVStopa,PPStopa FROM MprStavke inner join MprPorezi on MprStavke.ID=MprPorezi.ID and MprStavke.BrStavke=MprPorezi.BrStavke WHERE MprStavke.ID=" & IDRačuna & Sit & " and MPRPorezi.VrstaPoreza=0 Order BY BrStavke")
                            Else
                                ' The tax-free variant reports Osnovica and Stopa as 0 and needs
                                ' no tax table.
                                dt = SelectResult(" SELECT MprStavke.BrStavke,IDArtikla,Kolicina,Iznos,NazivArtikla,MPC,Popust,0 as Osnovica,0 as Stopa, VrstaCijene, NazivAkcije, Ambalaza,Opis1,Opis2,Opis3,Opis4,Opis5,UkIznos,PDVStopa,PPStopa FROM MprStavke WHERE MprStavke.ID=" & IDRačuna & Sit & " Order BY BrStavke")
                            End If
                        Else
                            If Not BezPoreza Then
                                dt = SelectResult(" SELECT RacuniS.BrStavke,IDArtikla,Kolicina,Iznos,NazivArtikla,MPC,Popust,Osnovica,Stopa, VrstaCijene, NazivAkcije, Ambalaza,Opis1,Opis2,Opis3,Opis4,Opis5,UkIznos,PDVStopa,PPStopa FROM RacuniS inner join RacuniPorezi on RacuniS.ID=RacuniPorezi.ID and RacuniS.BrStavke=RacuniPorezi.BrStavke WHERE RacuniS.ID=" & IDRačuna & Sit & " and RacuniPorezi.VrstaPoreza=0 Order BY BrStavke")
                            Else
                                dt = SelectResult(" SELECT RacuniS.BrStavke,IDArtikla,Kolicina,Iznos,NazivArtikla,MPC,Popust,0 as Osnovica,0 as Stopa, VrstaCijene, NazivAkcije, Ambalaza,Opis1,Opis2,Opis3,Opis4,Opis5,UkIznos,PDVStopa,PPStopa FROM RacuniS WHERE RacuniS.ID=" & IDRačuna & Sit & " Order BY BrStavke")
                            End If
                        End If
                    End If
                Else
                    ' Here a single item line is fetched by bill ID and BrStavke, with no join and
                    ' no grouping.
                    If Zakljuceni Then
                        ' SELECT * must supply every column the loop reads (UkIznos, Opis1-Opis5,
                        ' PDVStopa, PPStopa, Popust). A missing one raises, and the Catch passes
                        ' the exception on to the caller.
                        dt = SelectResult("SELECT * FROM MprStavke WHERE ID=" & IDRačuna & Sit & " and BrStavke=" & BrStavke)
                    Else
                        dt = SelectResult("SELECT * FROM RacuniS WHERE ID=" & IDRačuna & Sit & " and BrStavke=" & BrStavke)
                    End If
                End If
            Else
                ' With mSUSPDV zero the queries match the BezPoreza variants above, regardless of
                ' the BezPoreza flag.
                If BrStavke = 99999 Then
                    If Zbirno Then
                        If Zakljuceni Then
                            dt = SelectResult(" select  IDArtikla ,sum(Kolicina) as kolicina, sum(Iznos) as Iznos, NazivArtikla,MPC, Popust, sum(Iznos) as Osnovica, 0 as Stopa, VrstaCijene, NazivAkcije, MprStavke.Ambalaza,Opis1,Opis2,Opis3,Opis4,Opis5,UkIznos,PDVStopa,PPStopa,Artikli.Hrana from MprStavke Inner join Artikli on MprStavke.IDArtikla=Artikli.ID where MprStavke.ID = " & IDRačuna & Sit & " Group by IDArtikla,MPC,NazivArtikla,Popust,VrstaCijene,NazivAkcije, MprStavke.Ambalaza,Opis1,Opis2,Opis3,Opis4,Opis5,UkIznos,PDVStopa,PPStopa,Artikli.Hrana order by Artikli.Hrana")
                        Else
                            dt = SelectResult(" select  IDArtikla ,sum(Kolicina) as kolicina, sum(Iznos) as Iznos, NazivArtikla,MPC, Popust, sum(Iznos) as Osnovica, 0 as Stopa, VrstaCijene, NazivAkcije, RacuniS.Ambalaza,Opis1,Opis2,Opis3,Opis4,Opis5,UkIznos,PDVStopa,PPStopa,Artikli.Hrana from RacuniS Inner join Artikli on RacuniS.IDArtikla=Artikli.ID where RacuniS.ID = " & IDRačuna & Sit & " Group by IDArtikla,MPC,NazivArtikla,Popust,VrstaCijene,NazivAkcije, RacuniS.Ambalaza,Opis1,Opis2,Opis3,Opis4,Opis5,UkIznos,PDVStopa,PPStopa,Artikli.Hrana order by Artikli.Hrana")
                        End If

                    Else
                        If Zakljuceni Then
                            dt = SelectResult(" SELECT MprStavke.BrStavke,IDArtikla,Kolicina,Iznos,NazivArtikla,MPC,Popust,0 as Osnovica,0 as Stopa, VrstaCijene, NazivAkcije, Ambalaza,Opis1,Opis2,Opis3,Opis4,Opis5,UkIznos,PDVStopa,PPStopa FROM MprStavke WHERE MprStavke.ID=" & IDRačuna & Sit & " Order BY BrStavke")
                        Else
                            dt = SelectResult(" SELECT RacuniS.BrStavke,IDArtikla,Kolicina,Iznos,NazivArtikla,MPC,Popust,0 as Osnovica,0 as Stopa, VrstaCijene, NazivAkcije, Ambalaza,Opis1,Opis2,Opis3,Opis4,Opis5,UkIznos,PDVStopa,PPStopa FROM RacuniS WHERE RacuniS.ID=" & IDRačuna & Sit & " Order BY BrStavke")
                        End If


                    End If
                Else

                    ' Same single-line lookup as the mSUSPDV branch, by bill ID and BrStavke.
                    If Zakljuceni Then
                        dt = SelectResult("SELECT * FROM MprStavke WHERE ID=" & IDRačuna & Sit & " and BrStavke=" & BrStavke)
                    Else
                        dt = SelectResult("SELECT * FROM RacuniS WHERE ID=" & IDRačuna & Sit & " and BrStavke=" & BrStavke)
                    End If

                End If


            End If

            Dim CijeliIznos As DataTable

            If Zakljuceni Then
                ' The bill total is used only at the top of the loop, to decide whether
                ' zero-quantity rows are printed.
                CijeliIznos = SelectResult("Select sum(Iznos) as Iznos from MprStavke where ID=" & IDRačuna & Sit)
            Else
                CijeliIznos = SelectResult("Select sum(Iznos) as Iznos from RacuniS where ID=" & IDRačuna & Sit)
            End If

            Dim PDVStope As DataTable
            Dim PPStope As DataTable

            If Zakljuceni Then
                ' The rate rows are fetched once per call and scanned in memory for each printed
                ' row. VrstaPoreza 0 rows feed the PDV rate and category, and VrstaPoreza 1 rows
                ' feed the PP rate. Both are loaded whatever BezPoreza and mSUSPDV are.
                PDVStope = SelectResult(" Select MPRStavke.IDArtikla, MPRPorezi.PorezID,MPRPorezi.Stopa from MPRStavke inner join MPRPorezi on MPRStavke.ID = MPRPorezi.ID and MPRStavke.BrStavke = MPRPorezi.BrStavke where MPRPorezi.ID = " & IDRačuna & " and MPRPorezi.VrstaPoreza = 0 group by MPRStavke.IDArtikla, MPRPorezi.PorezID,MPRPorezi.Stopa")
                PPStope = SelectResult(" Select MPRStavke.IDArtikla, MPRPorezi.PorezID,MPRPorezi.Stopa from MPRStavke inner join MPRPorezi on MPRStavke.ID = MPRPorezi.ID and MPRStavke.BrStavke = MPRPorezi.BrStavke where MPRPorezi.ID = " & IDRačuna & " and MPRPorezi.VrstaPoreza = 1 group by MPRStavke.IDArtikla, MPRPorezi.PorezID,MPRPorezi.Stopa")
            Else
                PDVStope = SelectResult(" Select RacuniS.IDArtikla, RacuniPorezi.PorezID,RacuniPorezi.Stopa from RacuniS inner join RacuniPorezi on RacuniS.ID = RacuniPorezi.ID and RacuniS.BrStavke = RacuniPorezi.BrStavke where RacuniPorezi.ID = " & IDRačuna & " and RacuniPorezi.VrstaPoreza = 0 group by RacuniS.IDArtikla, RacuniPorezi.PorezID,RacuniPorezi.Stopa")
                PPStope = SelectResult(" Select RacuniS.IDArtikla, RacuniPorezi.PorezID,RacuniPorezi.Stopa from RacuniS inner join RacuniPorezi on RacuniS.ID = RacuniPorezi.ID and RacuniS.BrStavke = RacuniPorezi.BrStavke where RacuniPorezi.ID = " & IDRačuna & " and RacuniPorezi.VrstaPoreza = 1 group by RacuniS.IDArtikla, RacuniPorezi.PorezID,RacuniPorezi.Stopa")
            End If

            Dim PopustnoPolje As DataTable
            Dim PopustG As Decimal = 0

            If Zakljuceni Then
                ' The bill-level discount from the header row goes into every
                ' mIzracunajFinParametre call, and it is 0 when no header row exists.
                PopustnoPolje = SelectResult("Select Popust as PopustG from MPRGlava where ID=" & IDRačuna)
            Else
                PopustnoPolje = SelectResult("Select Popust as PopustG from RacuniG where ID=" & IDRačuna)
            End If

            If PopustnoPolje.Rows.Count > 0 Then
                PopustG = PopustnoPolje.Rows(0).Item("PopustG")
            Else
                PopustG = 0
            End If

            Dim i As Integer

            ' Each iteration appends the text for one dt row and, on slip printers, may close a
            ' page.
            For i = 0 To dt.Rows.Count - 1

                PorezStopa = 0
                PPStopa = 0
                ' When the bill total is zero every row is printed, including rows with quantity
                ' 0. Otherwise the branch below prints only rows with nonzero Kolicina. Apart from
                ' that test the two branches run the same steps, so a change to one must be copied
                ' to the other.
                If CijeliIznos.Rows(0).Item("Iznos") = 0 Then

                    Dim ReturnedValue As DataTable = Nothing
                    Dim Osnovica As DataTable

                    ' The first rate row whose IDArtikla matches wins. ReturnedValue stays Nothing
                    ' when the article has no PDV rate row, which later gives an empty PDV mark.
                    For a = 0 To PDVStope.Rows.Count - 1
                        If PDVStope.Rows(a).Item("IDArtikla") = dt.Rows(i).Item("IDArtikla") Then
                            ' A separate query per row fetches the category label for the matched
                            ' tax ID.
                            ReturnedValue = SelectResult("select kategorija from porezipdv where ID=" & PDVStope.Rows(a).Item("PorezID"))
                            PorezStopa = PDVStope.Rows(a).Item("Stopa")
                            Exit For
                        End If
                    Next

                    For a = 0 To PPStope.Rows.Count - 1
                        If PPStope.Rows(a).Item("IDArtikla") = dt.Rows(i).Item("IDArtikla") Then
                            PPStopa = PPStope.Rows(a).Item("Stopa")
                            Exit For
                        End If
                    Next

                    ' The PDV mark is empty when no rate row matched or when BezPoreza is set. It
                    ' is "?" when the tax ID has no category row, and the category text otherwise.
                    If Not IsNothing(ReturnedValue) Then
                        If ReturnedValue.Rows.Count > 0 Then
                            If BezPoreza Then
                                TxtNazivArtikla = ""
                            Else
                                TxtNazivArtikla = ReturnedValue.Rows(0).Item("Kategorija")
                            End If
                        Else
                            TxtNazivArtikla = "?"
                        End If
                    Else
                        TxtNazivArtikla = ""
                    End If

                    ' The PP category comes through Artikli.pp and does not depend on PPStope. It
                    ' is appended even with BezPoreza, so a tax-free article with no PP category
                    ' prints "?". For example, PDV category X with no PP row gives "X?".
                    ReturnedValue = SelectResult("select kategorija from porezipp inner join artikli on porezipp.id=artikli.pp where artikli.id=" & dt.Rows(i).Item("IDArtikla"))

                    If ReturnedValue.Rows.Count <> 0 Then
                        TxtNazivArtikla = TxtNazivArtikla & ReturnedValue.Rows(0).Item("Kategorija")
                    Else
                        TxtNazivArtikla = TxtNazivArtikla & "?"
                    End If

                    ' With BezPoreza the rates come from the row's own PDVStopa and PPStopa
                    ' columns. Otherwise they are the rates matched above, or 0 when none matched.
                    If BezPoreza Then
                        Osnovica = mIzracunajFinParametre(dt.Rows(i).Item("Kolicina"), dt.Rows(i).Item("UkIznos"), dt.Rows(i).Item("Ambalaza"), dt.Rows(i).Item("PDVStopa"), dt.Rows(i).Item("PPStopa"), dt.Rows(i).Item("Popust"), PopustG, IIf(mSUSPDV = 0, False, True), BezPoreza)
                    Else
                        Osnovica = mIzracunajFinParametre(dt.Rows(i).Item("Kolicina"), dt.Rows(i).Item("UkIznos"), dt.Rows(i).Item("Ambalaza"), PorezStopa, PPStopa, dt.Rows(i).Item("Popust"), PopustG, IIf(mSUSPDV = 0, False, True), BezPoreza)
                    End If

                    Dim VPC, VPV As Decimal

                    ' Only the first row of the returned table is read. VPC is printed after the
                    ' quantity and " x ", and VPV is right-aligned at the line's end.
                    VPC = Osnovica.Rows(0).Item("VPC")
                    VPV = Osnovica.Rows(0).Item("VPV")

                    ' The name is cut to the printer width here, and the slip layout cuts it
                    ' further to 40 characters.
                    Artikl = Mid(dt.Rows(i).Item("NazivArtikla"), 1, myPrinter.ZnakovaUredu)

                    ' On a roll printer the name takes its own line. The five description fields
                    ' are joined on one more line only when Opis1 is non-empty, so text in Opis2
                    ' to Opis5 is not printed when Opis1 is empty.
                    If IsNothing(myPrinter.ESCslip) Then Result = Result & Artikl & vbLf

                    If IsNothing(myPrinter.ESCslip) Then
                        Opis1 = dt.Rows(i).Item("Opis1")
                        Opis2 = dt.Rows(i).Item("Opis2")
                        Opis3 = dt.Rows(i).Item("Opis3")
                        Opis4 = dt.Rows(i).Item("Opis4")
                        Opis5 = dt.Rows(i).Item("Opis5")

                        If Len(Opis1) > 0 Then
                            Result = Result & Opis1 & Opis2 & Opis3 & Opis4 & Opis5 & vbLf
                        End If
                    End If

                    If IsNothing(myPrinter.ESCslip) Then
                        ' From 40 columns up the fixed part is 10+3+10+3+2 = 28 characters, and
                        ' VPV is padded to fill the rest. At 40 columns VPV gets 12 characters.
                        ' The narrow layout uses 7+3+8+1+2 = 21, so widths below 21 make PadLeft
                        ' throw and the exception reaches the caller.
                        If myPrinter.ZnakovaUredu >= 40 Then
                            ' Traced at 40 columns: quantity 2 takes 10 characters, " x " 3, VPC
                            ' 12.50 10, then 3 spaces, the category mark padded to 2, and VPV
                            ' 25.00 right-aligned in 12. That totals 40. A mark longer than 2
                            ' characters is not cut, so it widens the line.
                            Result = Result & Format(dt.Rows(i).Item("Kolicina"), "#,##0.000").ToString.PadLeft(10) & " x " & Format(VPC, "#,##0.00").ToString.PadLeft(10) & "   " & TxtNazivArtikla.ToString.PadRight(2) & Format(VPV, "#,##0.00").PadLeft(myPrinter.ZnakovaUredu - 28) & vbLf
                            If dt.Rows(i).Item("Popust") <> 0 Then
                                ' A positive Popust prints "-" and a negative one "+". The amount
                                ' simplifies to -Round(VPV*Popust/100, 2). For example, VPV 100.00
                                ' with Popust 10 gives "-", " 10.00", "%" and -10.00. The 8
                                ' spaces, sign, 6-wide percent and "%" take 16 characters, so the
                                ' padded amount fills the line to ZnakovaUredu.
                                Result = Result & "        " & IIf(dt.Rows(i).Item("Popust") < 0, "+", "-") & Format(Math.Abs(dt.Rows(i).Item("Popust")), "#,##0.00").PadLeft(6, " ") & "%" & Format(-(VPV - (VPV - Math.Round(VPV * dt.Rows(i).Item("Popust") / 100, 2))), "#,##0.00").ToString.PadLeft(myPrinter.ZnakovaUredu - 16, " ") & vbLf
                            End If
                        Else
                            ' Narrow roll layout, used below 40 columns, with quantity in 7, VPC
                            ' in 8 and single spacing.
                            Result = Result & Format(dt.Rows(i).Item("Kolicina"), "#,##0.000").ToString.PadLeft(7) & " x " & Format(VPC, "#,##0.00").ToString.PadLeft(8) & " " & TxtNazivArtikla.ToString.PadRight(2) & Format(VPV, "#,##0.00").PadLeft(myPrinter.ZnakovaUredu - 21) & vbLf
                            If dt.Rows(i).Item("Popust") <> 0 Then
                                Result = Result & "        " & IIf(dt.Rows(i).Item("Popust") < 0, "+", "-") & Format(Math.Abs(dt.Rows(i).Item("Popust")), "#,##0.00").PadLeft(6, " ") & "%" & Format(-(VPV - (VPV - Math.Round(VPV * dt.Rows(i).Item("Popust") / 100, 2))), "#,##0.00").ToString.PadLeft(myPrinter.ZnakovaUredu - 16, " ") & vbLf
                            End If
                        End If
                    Else
                        ' The slip layout puts the name in 40 columns plus a space before the same
                        ' 28-character block. VPV is padded to ZnakovaUredu-69, so a slip line
                        ' narrower than 69 characters throws to the caller.
                        Result = Result & Mid(Artikl, 1, 40).ToString.PadRight(40, " ") & " " & Format(dt.Rows(i).Item("Kolicina"), "#,##0.000").ToString.PadLeft(10) & " x " & Format(VPC, "#,##0.00").ToString.PadLeft(10) & "   " & TxtNazivArtikla.ToString.PadRight(2) & Format(VPV, "#,##0.00").PadLeft(myPrinter.ZnakovaUredu - 41 - 28) & vbLf
                        Result = Result & IIf(UistStavka <> "", Mid(UistStavka, 1, myPrinter.ZnakovaUredu) & vbLf, "")
                        Result = Result & IIf(Brojač <> "", Mid(Brojač, 1, myPrinter.ZnakovaUredu) & vbLf, "")
                        If dt.Rows(i).Item("Popust") <> 0 Then
                            Result = Result & "        " & IIf(dt.Rows(i).Item("Popust") < 0, "+", "-") & Format(Math.Abs(dt.Rows(i).Item("Popust")), "#,##0.00").PadLeft(6, " ") & "%" & Format(-(VPV - (VPV - Math.Round(VPV * dt.Rows(i).Item("Popust") / 100, 2))), "#,##0.00").ToString.PadLeft(myPrinter.ZnakovaUredu - 16, " ") & vbLf
                        End If
                    End If

                Else

                    ' A zero-quantity row is skipped entirely. It prints no text, though its index
                    ' still counts toward slip paging below.
                    If dt.Rows(i).Item("Kolicina") <> 0 Then
                        Dim ReturnedValue As DataTable = Nothing
                        Dim Osnovica As DataTable

                        For a = 0 To PDVStope.Rows.Count - 1
                            If PDVStope.Rows(a).Item("IDArtikla") = dt.Rows(i).Item("IDArtikla") Then
                                ' Same first-match lookup as in the zero-total branch.
                                ReturnedValue = SelectResult("select kategorija from porezipdv where ID=" & PDVStope.Rows(a).Item("PorezID"))
                                PorezStopa = PDVStope.Rows(a).Item("Stopa")
                                Exit For
                            End If
                        Next

                        For a = 0 To PPStope.Rows.Count - 1
                            If PPStope.Rows(a).Item("IDArtikla") = dt.Rows(i).Item("IDArtikla") Then
                                PPStopa = PPStope.Rows(a).Item("Stopa")
                                Exit For
                            End If
                        Next

                        If Not IsNothing(ReturnedValue) Then
                            If ReturnedValue.Rows.Count > 0 Then
                                If BezPoreza Then
                                    TxtNazivArtikla = ""
                                Else
                                    TxtNazivArtikla = ReturnedValue.Rows(0).Item("Kategorija")
                                End If
                            Else
                                TxtNazivArtikla = "?"
                            End If
                        Else
                            TxtNazivArtikla = ""
                        End If

                        ' PP category lookup, identical to the zero-total branch.
                        ReturnedValue = SelectResult("select kategorija from porezipp inner join artikli on porezipp.id=artikli.pp where artikli.id=" & dt.Rows(i).Item("IDArtikla"))

                        If ReturnedValue.Rows.Count <> 0 Then
                            TxtNazivArtikla = TxtNazivArtikla & ReturnedValue.Rows(0).Item("Kategorija")
                        Else
                            TxtNazivArtikla = TxtNazivArtikla & "?"
                        End If

                        If BezPoreza Then
                            ' Rate source follows BezPoreza exactly as in the zero-total branch.
                            Osnovica = mIzracunajFinParametre(dt.Rows(i).Item("Kolicina"), dt.Rows(i).Item("UkIznos"), dt.Rows(i).Item("Ambalaza"), dt.Rows(i).Item("PDVStopa"), dt.Rows(i).Item("PPStopa"), dt.Rows(i).Item("Popust"), PopustG, IIf(mSUSPDV = 0, False, True), BezPoreza)
                        Else
                            Osnovica = mIzracunajFinParametre(dt.Rows(i).Item("Kolicina"), dt.Rows(i).Item("UkIznos"), dt.Rows(i).Item("Ambalaza"), PorezStopa, PPStopa, dt.Rows(i).Item("Popust"), PopustG, IIf(mSUSPDV = 0, False, True), BezPoreza)
                        End If

                        Dim VPC, VPV As Decimal

                        VPC = Osnovica.Rows(0).Item("VPC")
                        VPV = Osnovica.Rows(0).Item("VPV")

                        Artikl = Mid(dt.Rows(i).Item("NazivArtikla"), 1, myPrinter.ZnakovaUredu).ToString

                        If IsNothing(myPrinter.ESCslip) Then Result = Result & Artikl & vbLf

                        If IsNothing(myPrinter.ESCslip) Then
                            Opis1 = dt.Rows(i).Item("Opis1")
                            Opis2 = dt.Rows(i).Item("Opis2")
                            Opis3 = dt.Rows(i).Item("Opis3")
                            Opis4 = dt.Rows(i).Item("Opis4")
                            Opis5 = dt.Rows(i).Item("Opis5")

                            If Len(Opis1) > 0 Then
                                Result = Result & Opis1 & Opis2 & Opis3 & Opis4 & Opis5 & vbLf
                            End If
                        End If

                        If IsNothing(myPrinter.ESCslip) Then
                            ' Same wide and narrow roll layouts as in the zero-total branch.
                            If myPrinter.ZnakovaUredu >= 40 Then
                                Result = Result & Format(dt.Rows(i).Item("Kolicina"), "#,##0.000").ToString.PadLeft(10) & " x " & Format(VPC, "#,##0.00").ToString.PadLeft(10) & "   " & TxtNazivArtikla.ToString.PadRight(2) & Format(VPV, "#,##0.00").PadLeft(myPrinter.ZnakovaUredu - 28) & vbLf
                                If dt.Rows(i).Item("Popust") <> 0 Then
                                    Result = Result & "        " & IIf(dt.Rows(i).Item("Popust") < 0, "+", "-") & Format(Math.Abs(dt.Rows(i).Item("Popust")), "#,##0.00").PadLeft(6, " ") & "%" & Format(-(VPV - (VPV - Math.Round(VPV * dt.Rows(i).Item("Popust") / 100, 2))), "#,##0.00").ToString.PadLeft(myPrinter.ZnakovaUredu - 16, " ") & vbLf
                                End If
                            Else
                                Result = Result & Format(dt.Rows(i).Item("Kolicina"), "#,##0.000").ToString.PadLeft(7) & " x " & Format(VPC, "#,##0.00").ToString.PadLeft(8) & " " & TxtNazivArtikla.ToString.PadRight(2) & Format(VPV, "#,##0.00").PadLeft(myPrinter.ZnakovaUredu - 21) & vbLf
                                If dt.Rows(i).Item("Popust") <> 0 Then
                                    Result = Result & "        " & IIf(dt.Rows(i).Item("Popust") < 0, "+", "-") & Format(Math.Abs(dt.Rows(i).Item("Popust")), "#,##0.00").PadLeft(6, " ") & "%" & Format(-(VPV - (VPV - Math.Round(VPV * dt.Rows(i).Item("Popust") / 100, 2))), "#,##0.00").ToString.PadLeft(myPrinter.ZnakovaUredu - 16, " ") & vbLf
                                End If
                            End If
                        Else
                            ' Slip layout, identical to the zero-total branch.
                            Result = Result & Mid(Artikl, 1, 40).ToString.PadRight(40, " ") & " " & Format(dt.Rows(i).Item("Kolicina"), "#,##0.000").ToString.PadLeft(10) & " x " & Format(VPC, "#,##0.00").ToString.PadLeft(10) & "   " & TxtNazivArtikla.ToString.PadRight(2) & Format(VPV, "#,##0.00").PadLeft(myPrinter.ZnakovaUredu - 41 - 28) & vbLf
                            Result = Result & IIf(UistStavka <> "", Mid(UistStavka, 1, myPrinter.ZnakovaUredu) & vbLf, "")
                            Result = Result & IIf(Brojač <> "", Mid(Brojač, 1, myPrinter.ZnakovaUredu) & vbLf, "")
                            If dt.Rows(i).Item("Popust") <> 0 Then
                                Result = Result & "        " & IIf(dt.Rows(i).Item("Popust") < 0, "+", "-") & Format(Math.Abs(dt.Rows(i).Item("Popust")), "#,##0.00").PadLeft(6, " ") & "%" & Format(-(VPV - (VPV - Math.Round(VPV * dt.Rows(i).Item("Popust") / 100, 2))), "#,##0.00").ToString.PadLeft(myPrinter.ZnakovaUredu - 16, " ") & vbLf
                            End If
                        End If
                    End If
                End If

                ' Paging is counted in dt rows, not in printed text lines. A row that adds a
                ' discount line still counts as one, and so does a skipped zero-quantity row.
                If Not IsNothing(myPrinter.ESCslip) Then


                    If Stranica = 0 Then
                        ' Both branches give SlipBrojRedova*(Stranica+1)-1, because Stranica is 0
                        ' in the first. With SlipBrojRedova 20, pages end after row indexes 19,
                        ' 39, 59 and so on.
                        EndLine = myPrinter.SlipBrojRedova - 1
                    Else
                        EndLine = myPrinter.SlipBrojRedova * (Stranica + 1) - 1
                    End If

                    If i = EndLine Then
                        Stranica = Stranica + 1
                        ' The page footer is a dash line as wide as ZnakovaUredu, a localized
                        ' "Stranica: " label with the page number, the text from ESC2String for
                        ' ESCSlipKrajPapira, and then FeedSlipHeader+3 line feeds.
                        For a = 1 To myPrinter.ZnakovaUredu
                            Result = Result & "-"
                        Next a
                        Result = Result & vbLf
                        Result = Result & MLString.ml_string(6008, "Stranica: ") & Stranica & vbLf
                        Result = Result & ESC2String(myPrinter.ESCSlipKrajPapira)

                        For a = 1 To myPrinter.FeedSlipHeader + 3
                            Result = Result & vbLf
                        Next a
                    End If

                End If
            Next

            ' When the row count is not a multiple of SlipBrojRedova, the last slip page gets no
            ' footer here. An empty dt returns an empty string.
            Return Result

        Catch ex As Exception
            ' Any failure, including a failed query or a negative pad width, is passed on to
            ' the caller, so it is not mistaken for the empty string of the non-raw path.
            Throw
        End Try

    End Function

End Module
