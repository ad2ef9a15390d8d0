' Writes the line items of one bill as POS output, reading from the closed-bill tables (MprStavke,
' MprPorezi, MPRGlava) when Zakljuceni is True and from the open-bill tables (RacuniS,
' RacuniPorezi, RacuniG) otherwise. The module flag mSUSPDV and the parameters BrStavke, Zbirno
' and BezPoreza choose the item query. The bill total, the per-article tax rows and the header
' discount are then loaded once, before the loop. For each item the loop looks up tax rates and
' category letters, has mIzracunajFinParametre turn quantity, amount, rates and discounts into VPC
' and VPV, and writes the figures at fixed CurrentX positions. When myPrinter.ESCslip is set, the
' loop also splits the output into numbered pages based on myPrinter.SlipBrojRedova.
Imports DevExpress.XtraEditors
Partial Module modPOSIspisi
    ''' <summary>
    ''' If BrStavke is left at 99999, every item of the bill is listed; any other value lists only
    ''' the item with that number, read with SELECT *. Zbirno groups rows by article and sums
    ''' quantity and amount. BezPoreza drops the tax join, so Stopa is 0 and, in grouped mode,
    ''' Osnovica equals the summed amount. Errors are caught inside and shown in a message box, so
    ''' the caller gets no exception and the output may stop partway through the items.
    ''' </summary>
    Private Sub IspisStavkeRačuna_VirmanWIN(ByVal IDRačuna As Long, Optional ByVal BrStavke As Integer = 99999, Optional ByVal Zbirno As Boolean = False, Optional ByVal Zakljuceni As Boolean = False, Optional ByVal BezPoreza As Boolean = False)
        Dim SSQL As String = ""
        Dim POSOstatak, Kat, POSpor, POSpor2 As String
        ' brojStranice counts slip pages already closed and KrajStavke holds the loop index at
        ' which the current page ends; both carry over from one iteration to the next.
        Dim i, KrajStavke, brojStranice As Integer
        Dim Naziv1, Naziv2, Naziv3, Naziv4, Naziv5 As String
        ' These hold the rates for the current item only; they are reset to 0 at the top of each
        ' iteration, so a rate found for one article never carries into the next.
        Dim StopaPDV, StopaPP As Decimal
        Dim dtStavke As DataTable = Nothing 'O PDV   
        Dim dtSumaRacuna As DataTable   'O PDV
        ' dtPdvPoreziPP holds the type-0 tax rows (PorezID, Stopa) per article and dtZaNacPlacanja
        ' holds the type-1 rows; the loop searches both by IDArtikla.
        Dim dtPdvPoreziPP, dtZaNacPlacanja As DataTable

        ' This value is concatenated directly after the bill ID in the item and total queries, so
        ' any content it holds must be a SQL fragment that begins with a space.
        Dim POSSkladište As String
        ' This is the table returned by mIzracunajFinParametre; only the VPC and VPV columns of
        ' its first row are read.
        Dim FinParametri As DataTable

        POSOstatak = ""
        POSpor = ""
        POSpor2 = ""
        POSSkladište = ""
        brojStranice = 0
        KrajStavke = 0
        Naziv1 = ""
        Naziv2 = ""
        Naziv3 = ""
        Naziv4 = ""
        Naziv5 = ""
        StopaPDV = 0
        StopaPP = 0

        Dim dt As DataTable
        Dim dtPopust As DataTable
        ' VPC is written after the quantity and the "x", and VPV is passed to POSDesno at the end
        ' of the same line.
        Dim VPC, VPV As Decimal

        Try
            ' Only this branch joins the tax tables to the items, and only when BezPoreza is
            ' False.
            If mSUSPDV Then
                ' 99999 is the default for BrStavke and means all items; the Else branch handles a
                ' single item number.
                If BrStavke = 99999 Then
                    ' Grouped mode returns one row per distinct combination of article, MPC,
                    ' discount, descriptions and rates, with Kolicina, Iznos and Osnovica summed
                    ' and the rows ordered by Artikli.Hrana. For example, three lines of the same
                    ' article at the same MPC and Popust come back as a single row with the total
                    ' quantity.
                    If Zbirno Then
                        If Zakljuceni Then
                            If Not BezPoreza Then
                                ' Because the WHERE clause tests MPRPorezi.VrstaPoreza = 0, only
                                ' items joined to a type-0 tax row are returned. Stopa is part of
                                ' the GROUP BY, so the same article taxed at two rates yields two
                                ' rows.
                                dtStavke = SelectResult(" select  IDArtikla " _
                           & ",sum(Kolicina) as kolicina" _
                           & ", sum(Iznos) as Iznos" _
                           & ", NazivArtikla" _
                           & ", MPC" _
                           & ", Popust" _
                           & ", Sum(Osnovica) as Osnovica" _
                           & ", Stopa" _
                           & ", VrstaCijene" _
                           & ", NazivAkcije" _
                           & ", MprStavke.Ambalaza" _
                           & ",Opis1" _
                           & ",Opis2" _
                           & ",Opis3" _
                           & ",Opis4" _
                           & ",Opis5" _
                           & ",UkIznos" _
                           & ",PDVStopa" _
                           & ",PPStopa" _
                           & ",Artikli.Hrana" _
                           & " from MprStavke left join MPRPorezi on MprStavke.ID=MPRPorezi.ID and MprStavke.BrStavke=MPRPorezi.BrStavke" _
                           & " inner join Artikli on MprStavke.IDArtikla=Artikli.ID" _
                           & " where MprStavke.ID=" & IDRačuna & POSSkladište & " and MPRPorezi.VrstaPoreza=0" _
                           & " Group by IDArtikla,MPC" _
                           & ",NazivArtikla" _
                           & ",Popust" _
                           & ",Stopa" _
                           & ",VrstaCijene" _
                           & ",NazivAkcije" _
                           & ",MprStavke.Ambalaza" _
                           & ",Opis1" _
                           & ",Opis2" _
                           & ",Opis3" _
                           & ",Opis4" _
                           & ",Opis5" _
                           & ",UkIznos" _
                           & ",PDVStopa" _
                           & ",PPStopa" _
                           & ",Artikli.Hrana" _
                           & " Order by Artikli.Hrana", , True)
                            Else
                                ' In the tax-free variant, the summed amount is reported as
                                ' Osnovica and Stopa is fixed at 0, so only MprStavke and Artikli
                                ' are joined.
                                dtStavke = SelectResult(" select  IDArtikla " _
                                                       & ",sum(Kolicina) as kolicina" _
                                                       & ", sum(Iznos) as Iznos" _
                                                       & ", NazivArtikla" _
                                                       & ",MPC" _
                                                       & ", Popust" _
                                                       & ", sum(Iznos) as Osnovica" _
                                                       & ", 0 as Stopa" _
                                                       & ", VrstaCijene" _
                                                       & ", NazivAkcije" _
                                                       & ", MprStavke.Ambalaza" _
                                                       & ",Opis1" _
                                                       & ",Opis2" _
                                                       & ",Opis3" _
                                                       & ",Opis4" _
                                                       & ",Opis5" _
                                                       & ",UkIznos" _
                                                       & ",PDVStopa" _
                                                       & ",PPStopa" _
                                                       & ",Artikli.Hrana" _
                                                       & " from MprStavke" _
                                                       & " Inner join Artikli on MprStavke.IDArtikla=Artikli.ID" _
                                                       & " where MprStavke.ID = " & IDRačuna & POSSkladište _
                                                       & " Group by IDArtikla,MPC,NazivArtikla,Popust,VrstaCijene,NazivAkcije, MprStavke.Ambalaza,Opis1,Opis2,Opis3,Opis4,Opis5,UkIznos,PDVStopa,PPStopa,Artikli.Hrana order by Artikli.Hrana", , True)
                            End If
                        Else
                            ' These are the same two grouped queries, read from the open-bill
                            ' tables RacuniS and RacuniPorezi.
                            If Not BezPoreza Then
                                dtStavke = SelectResult(" select  IDArtikla " _
                          & ",sum(Kolicina) as kolicina" _
                          & ", sum(Iznos) as Iznos" _
                          & ", NazivArtikla" _
                          & ", MPC" _
                          & ", Popust" _
                          & ", Sum(Osnovica) as Osnovica" _
                          & ", Stopa" _
                          & ", VrstaCijene" _
                          & ", NazivAkcije" _
                          & ", RacuniS.Ambalaza" _
                          & ",Opis1" _
                          & ",Opis2" _
                          & ",Opis3" _
                          & ",Opis4" _
                          & ",Opis5" _
                          & ",UkIznos" _
                          & ",PDVStopa" _
                          & ",PPStopa" _
                          & ",Artikli.Hrana" _
                          & " from RacuniS left join RacuniPorezi on RacuniS.ID=RacuniPorezi.ID and RacuniS.BrStavke=RacuniPorezi.BrStavke" _
                          & " inner join Artikli on RacuniS.IDArtikla=Artikli.ID" _
                          & " where RacuniS.ID=" & IDRačuna & POSSkladište & " and RacuniPorezi.VrstaPoreza=0" _
                          & " Group by IDArtikla,MPC" _
                          & ",NazivArtikla" _
                          & ",Popust" _
                          & ",Stopa" _
                          & ",VrstaCijene" _
                          & ",NazivAkcije" _
                          & ",RacuniS.Ambalaza" _
                          & ",Opis1" _
                          & ",Opis2" _
                          & ",Opis3" _
                          & ",Opis4" _
                          & ",Opis5" _
                          & ",UkIznos" _
                          & ",PDVStopa" _
                          & ",PPStopa" _
                          & ",Artikli.Hrana" _
                          & " Order by Artikli.Hrana", , True)
                            Else
                                dtStavke = SelectResult(" select  IDArtikla " _
                                                    & ",sum(Kolicina) as kolicina" _
                                                    & ", sum(Iznos) as Iznos" _
                                                    & ", NazivArtikla" _
                                                    & ",MPC" _
                                                    & ", Popust" _
                                                    & ", sum(Iznos) as Osnovica" _
                                                    & ", 0 as Stopa" _
                                                    & ", VrstaCijene" _
                                                    & ", NazivAkcije" _
                                                    & ", RacuniS.Ambalaza" _
                                                    & ",Opis1" _
                                                    & ",Opis2" _
                                                    & ",Opis3" _
                                                    & ",Opis4" _
                                                    & ",Opis5" _
                                                    & ",UkIznos" _
                                                    & ",PDVStopa" _
                                                    & ",PPStopa" _
                                                    & ",Artikli.Hrana" _
                                                    & " from RacuniS" _
                                                    & " Inner join Artikli on RacuniS.IDArtikla=Artikli.ID" _
                                                    & " where RacuniS.ID = " & IDRačuna & POSSkladište _
                                                    & " Group by IDArtikla,MPC,NazivArtikla,Popust,VrstaCijene,NazivAkcije, RacuniS.Ambalaza,Opis1,Opis2,Opis3,Opis4,Opis5,UkIznos,PDVStopa,PPStopa,Artikli.Hrana order by Artikli.Hrana", , True)

                            End If
                        End If
                    Else
                        ' Itemised mode returns one row per stored item in BrStavke order, with no
                        ' grouping and no Artikli join.
                        If Zakljuceni Then
                            If Not BezPoreza Then
                                ' The inner join with VrstaPoreza = 0 produces one row per item
                                ' and type-0 tax; an item with no such tax row is left out of the
                                ' listing.
                                dtStavke = SelectResult(" SELECT MprStavke.BrStavke,IDArtikla,Kolicina,Iznos,NazivArtikla,MPC,Popust,Osnovica,Stopa, VrstaCijene, NazivAkcije, Ambalaza,Opis1,Opis2,Opis3,Opis4,Opis5,UkIznos,PDVStopa,PPStopa FROM MprStavke inner join MprPorezi on MprStavke.ID=MprPorezi.ID and MprStavke.BrStavke=MprPorezi.BrStavke WHERE MprStavke.ID=" & IDRačuna & POSSkladište & " and MPRPorezi.VrstaPoreza=0 Order BY BrStavke", , True)
                            Else
                                ' In the tax-free itemised variant there is no tax join, and
                                ' Osnovica and Stopa both come back as 0.
                                dtStavke = SelectResult(" SELECT MprStavke.BrStavke,IDArtikla,Kolicina,Iznos,NazivArtikla,MPC,Popust,0 as Osnovica,0 as Stopa, VrstaCijene, NazivAkcije, Ambalaza,Opis1,Opis2,Opis3,Opis4,Opis5,UkIznos,PDVStopa,PPStopa FROM MprStavke WHERE MprStavke.ID=" & IDRačuna & POSSkladište & " Order BY BrStavke", , True)


                            End If
                        Else
                            If Not BezPoreza Then
                                ' This is the open-bill counterpart of the closed-bill itemised
                                ' query, joining RacuniPorezi.
                                dtStavke = SelectResult(" SELECT RacuniS.BrStavke,IDArtikla,Kolicina,Iznos,NazivArtikla,MPC,Popust,Osnovica,Stopa, VrstaCijene, NazivAkcije, Ambalaza,Opis1,Opis2,Opis3,Opis4,Opis5,UkIznos,PDVStopa,PPStopa FROM RacuniS inner join RacuniPorezi on RacuniS.ID=RacuniPorezi.ID and RacuniS.BrStavke=RacuniPorezi.BrStavke WHERE RacuniS.ID=" & IDRačuna & POSSkladište & " and RacuniPorezi.VrstaPoreza=0 Order BY BrStavke", , True)
                            Else
                                dtStavke = SelectResult(" SELECT RacuniS.BrStavke,IDArtikla,Kolicina,Iznos,NazivArtikla,MPC,Popust,0 as Osnovica,0 as Stopa, VrstaCijene, NazivAkcije, Ambalaza,Opis1,Opis2,Opis3,Opis4,Opis5,UkIznos,PDVStopa,PPStopa FROM RacuniS WHERE RacuniS.ID=" & IDRačuna & POSSkladište & " Order BY BrStavke", , True)
                            End If
                        End If
                    End If
                Else
                    ' For a single item, SELECT * returns the stored item row as it is. The loop
                    ' still reads Kolicina, UkIznos, Ambalaza, Popust, Opis1 to Opis5, PDVStopa
                    ' and PPStopa from that row.
                    If Zakljuceni Then
                        dtStavke = SelectResult("SELECT * FROM MprStavke WHERE ID=" & IDRačuna & POSSkladište & " and BrStavke=" & BrStavke, , True)
                    Else
                        dtStavke = SelectResult("SELECT * FROM RacuniS WHERE ID=" & IDRačuna & POSSkladište & " and BrStavke=" & BrStavke, , True)
                    End If
                End If
            Else
                ' Outside the VAT branch, BezPoreza does not change the query. The grouped and
                ' itemised variants report Stopa as 0 and none of them joins a tax table.
                If BrStavke = 99999 Then
                    If Zbirno Then
                        If Zakljuceni Then
                            ' The grouped rows mirror the tax-free VAT variant, with Osnovica
                            ' taken as the summed Iznos.
                            dtStavke = SelectResult(" select  IDArtikla " _
                          & ",sum(Kolicina) as kolicina" _
                          & ", sum(Iznos) as Iznos" _
                          & ", NazivArtikla" _
                          & ",MPC" _
                          & ", Popust" _
                          & ", sum(Iznos) as Osnovica" _
                          & ", 0 as Stopa" _
                          & ", VrstaCijene" _
                          & ", NazivAkcije" _
                          & ", MprStavke.Ambalaza" _
                          & ",Opis1" _
                          & ",Opis2" _
                          & ",Opis3" _
                          & ",Opis4" _
                          & ",Opis5" _
                          & ",UkIznos" _
                          & ",PDVStopa" _
                          & ",PPStopa" _
                          & ",Artikli.Hrana" _
                          & " from MprStavke" _
                          & " Inner join Artikli on MprStavke.IDArtikla=Artikli.ID" _
                          & " where MprStavke.ID = " & IDRačuna & POSSkladište _
                          & " Group by IDArtikla,MPC,NazivArtikla,Popust,VrstaCijene,NazivAkcije, MprStavke.Ambalaza,Opis1,Opis2,Opis3,Opis4,Opis5,UkIznos,PDVStopa,PPStopa,Artikli.Hrana order by Artikli.Hrana", , True)
                        Else
                            dtStavke = SelectResult(" select  IDArtikla " _
                           & ",sum(Kolicina) as kolicina" _
                           & ", sum(Iznos) as Iznos" _
                           & ", NazivArtikla" _
                           & ",MPC" _
                           & ", Popust" _
                           & ", sum(Iznos) as Osnovica" _
                           & ", 0 as Stopa" _
                           & ", VrstaCijene" _
                           & ", NazivAkcije" _
                           & ", RacuniS.Ambalaza" _
                           & ",Opis1" _
                           & ",Opis2" _
                           & ",Opis3" _
                           & ",Opis4" _
                           & ",Opis5" _
                           & ",UkIznos" _
                           & ",PDVStopa" _
                           & ",PPStopa" _
                           & ",Artikli.Hrana" _
                           & " from RacuniS" _
                           & " Inner join Artikli on RacuniS.IDArtikla=Artikli.ID" _
                           & " where RacuniS.ID = " & IDRačuna & POSSkladište _
                           & " Group by IDArtikla,MPC,NazivArtikla,Popust,VrstaCijene,NazivAkcije, RacuniS.Ambalaza,Opis1,Opis2,Opis3,Opis4,Opis5,UkIznos,PDVStopa,PPStopa,Artikli.Hrana order by Artikli.Hrana", , True)

                        End If
                    Else
                        ' The itemised rows come back in BrStavke order with Osnovica and Stopa
                        ' fixed at 0.
                        If Zakljuceni Then
                            dtStavke = SelectResult(" SELECT MprStavke.BrStavke,IDArtikla,Kolicina,Iznos,NazivArtikla,MPC,Popust,0 as Osnovica,0 as Stopa, VrstaCijene, NazivAkcije, Ambalaza,Opis1,Opis2,Opis3,Opis4,Opis5,UkIznos,PDVStopa,PPStopa FROM MprStavke WHERE MprStavke.ID=" & IDRačuna & POSSkladište & " Order BY BrStavke", , True)
                        Else
                            dtStavke = SelectResult(" SELECT RacuniS.BrStavke,IDArtikla,Kolicina,Iznos,NazivArtikla,MPC,Popust,0 as Osnovica,0 as Stopa, VrstaCijene, NazivAkcije, Ambalaza,Opis1,Opis2,Opis3,Opis4,Opis5,UkIznos,PDVStopa,PPStopa FROM RacuniS WHERE RacuniS.ID=" & IDRačuna & POSSkladište & " Order BY BrStavke", , True)
                        End If
                    End If
                Else
                    ' These are the same single-item queries as in the VAT branch.
                    If Zakljuceni Then
                        dtStavke = SelectResult("SELECT * FROM MprStavke WHERE ID=" & IDRačuna & POSSkladište & " and BrStavke=" & BrStavke, , True)
                    Else
                        dtStavke = SelectResult("SELECT * FROM RacuniS WHERE ID=" & IDRačuna & POSSkladište & " and BrStavke=" & BrStavke, , True)
                    End If
                End If
            End If

            'Ukupni iznos računa
            If Zakljuceni Then
                ' The bill total decides which branch the loop takes. A total of exactly 0 writes
                ' every item, while any other total writes only items with a non-zero quantity.
                dtSumaRacuna = SelectResult("Select sum(Iznos) as Iznos from MprStavke where ID=" & IDRačuna & POSSkladište, , True)
            Else
                dtSumaRacuna = SelectResult("Select sum(Iznos) as Iznos from RacuniS where ID=" & IDRačuna & POSSkladište, , True)
            End If

            If Zakljuceni Then
                ' Tax rows are grouped by article, PorezID and rate, so an article sold on several
                ' lines appears once per distinct tax. These queries filter only on the bill ID in
                ' the tax table, without the POSSkladište fragment.
                dtPdvPoreziPP = SelectResult(" Select MPRStavke.IDArtikla, MPRPorezi.PorezID,MPRPorezi.Stopa" _
                         & " from MPRStavke inner join MPRPorezi" _
                         & " on MPRStavke.ID = MPRPorezi.ID and MPRStavke.BrStavke = MPRPorezi.BrStavke" _
                         & " where MPRPorezi.ID = " & IDRačuna & " and MPRPorezi.VrstaPoreza = 0" _
                         & " group by MPRStavke.IDArtikla, MPRPorezi.PorezID,MPRPorezi.Stopa", , True)
                ' The VrstaPoreza 1 rows supply the second rate, StopaPP, for each article.
                dtZaNacPlacanja = SelectResult(" Select MPRStavke.IDArtikla, MPRPorezi.PorezID,MPRPorezi.Stopa" _
                        & " from MPRStavke inner join MPRPorezi" _
                        & " on MPRStavke.ID = MPRPorezi.ID and MPRStavke.BrStavke = MPRPorezi.BrStavke" _
                        & " where MPRPorezi.ID = " & IDRačuna & " and MPRPorezi.VrstaPoreza = 1" _
                        & " group by MPRStavke.IDArtikla, MPRPorezi.PorezID,MPRPorezi.Stopa", , True)
            Else
                dtPdvPoreziPP = SelectResult(" Select RacuniS.IDArtikla, RacuniPorezi.PorezID,RacuniPorezi.Stopa" _
                         & " from RacuniS inner join RacuniPorezi" _
                         & " on RacuniS.ID = RacuniPorezi.ID and RacuniS.BrStavke = RacuniPorezi.BrStavke" _
                         & " where RacuniPorezi.ID = " & IDRačuna & " and RacuniPorezi.VrstaPoreza = 0" _
                         & " group by RacuniS.IDArtikla, RacuniPorezi.PorezID,RacuniPorezi.Stopa", , True)

                dtZaNacPlacanja = SelectResult(" Select RacuniS.IDArtikla, RacuniPorezi.PorezID,RacuniPorezi.Stopa" _
                        & " from RacuniS inner join RacuniPorezi" _
                        & " on RacuniS.ID = RacuniPorezi.ID and RacuniS.BrStavke = RacuniPorezi.BrStavke" _
                        & " where RacuniPorezi.ID = " & IDRačuna & " and RacuniPorezi.VrstaPoreza = 1" _
                        & " group by RacuniS.IDArtikla, RacuniPorezi.PorezID,RacuniPorezi.Stopa", , True)
            End If

            ' PopustG is the bill-level discount from the header, passed to mIzracunajFinParametre
            ' together with each item's own Popust.
            Dim PopustG As Decimal = 0
            'nasel Korisnicki Popust
            If Zakljuceni Then
                dtPopust = SelectResult("Select Popust as PopustG from MPRGlava where ID=" & IDRačuna, , True)
            Else
                dtPopust = SelectResult("Select Popust as PopustG from RacuniG where ID=" & IDRačuna, , True)
            End If
            ' If there is no header row, PopustG stays 0 instead of reading Rows(0).
            If dtPopust.Rows.Count > 0 Then
                PopustG = dtPopust.Rows(0).Item("PopustG")
            Else
                PopustG = 0
            End If

            ' The index i also drives slip paging at the bottom of the loop, so it counts every
            ' item row, including rows skipped for zero quantity.
            For i = 0 To dtStavke.Rows.Count - 1

                ' Both rates start at 0, which is the value passed on when no tax row matches the
                ' article.
                StopaPDV = 0
                StopaPP = 0


                ' In the zero-total branch every item is written whatever its quantity. For
                ' example, items of +50.00 and -50.00 on the same bill are both listed.
                If dtSumaRacuna.Rows(0).Item("Iznos") = 0 Then 'u novcu
                    dt = Nothing
                    ' This is a linear search of dtPdvPoreziPP by IDArtikla. On the first match,
                    ' its PorezID and Stopa are used and the search stops.
                    For PDVindx = 0 To dtPdvPoreziPP.Rows.Count - 1
                        If dtPdvPoreziPP.Rows(PDVindx).Item("IDArtikla") = dtStavke.Rows(i).Item("IDArtikla") Then 'U slucaju da stavka  ima vise od 1 poreza ovo neće funcionirati
                            ' dt stays Nothing when no tax row matches; the category logic below
                            ' turns that into an empty letter.
                            dt = SelectResult("select kategorija from porezipdv where ID=" & dtPdvPoreziPP.Rows(PDVindx).Item("PorezID"), , True)
                            ' This rate goes to mIzracunajFinParametre only when BezPoreza is
                            ' False.
                            StopaPDV = dtPdvPoreziPP.Rows(PDVindx).Item("Stopa")
                            Exit For
                        End If
                    Next
                    'ukoliko treba drugi porez
                    For PPind = 0 To dtZaNacPlacanja.Rows.Count - 1
                        ' Only the rate is taken from the type-1 row; no category letter is looked
                        ' up for it.
                        If dtZaNacPlacanja.Rows(PPind).Item("IDArtikla") = dtStavke.Rows(i).Item("IDArtikla") Then
                            StopaPP = dtZaNacPlacanja.Rows(PPind).Item("Stopa")
                            Exit For
                        End If
                    Next

                    ' The first category letter is empty when no tax row matched or BezPoreza is
                    ' set, "?" when the PorezID has no porezipdv row, and the stored Kategorija
                    ' otherwise.
                    If Not IsNothing(dt) Then
                        If dt.Rows.Count > 0 Then
                            If BezPoreza Then
                                Kat = ""
                            Else
                                Kat = dt.Rows(0).Item("Kategorija")
                            End If
                        Else
                            Kat = "?"
                        End If
                    Else
                        Kat = ""
                    End If
                    'INSERT PP

                    dt = SelectResult("select kategorija from porezipp inner join artikli on porezipp.id=artikli.pp where artikli.id=" & dtStavke.Rows(i).Item("IDArtikla"), , True)
                    ' The second letter comes from the porezipp row referenced by the article's pp
                    ' column and is appended even when BezPoreza is set; an article without one
                    ' gets "?". Example: type-0 category "A" with no porezipp match gives Kat =
                    ' "A?".
                    If dt.Rows.Count <> 0 Then
                        Kat = Kat & dt.Rows(0).Item("Kategorija")
                    Else
                        Kat = Kat & "?"
                    End If


                    ' With BezPoreza the rates come from the item's own PDVStopa and PPStopa
                    ' columns; otherwise they come from the tax rows just found, or 0 if none
                    ' matched.
                    If BezPoreza Then
                        ' IIf turns the module flag mSUSPDV into the Boolean argument: True for
                        ' any non-zero value, False for 0.
                        FinParametri = mIzracunajFinParametre(dtStavke.Rows(i).Item("Kolicina"), dtStavke.Rows(i).Item("UkIznos"), dtStavke.Rows(i).Item("Ambalaza"), dtStavke.Rows(i).Item("PDVStopa"), dtStavke.Rows(i).Item("PPStopa"), dtStavke.Rows(i).Item("Popust"), PopustG, IIf(mSUSPDV = 0, False, True), BezPoreza, False)
                    Else
                        FinParametri = mIzracunajFinParametre(dtStavke.Rows(i).Item("Kolicina"), dtStavke.Rows(i).Item("UkIznos"), dtStavke.Rows(i).Item("Ambalaza"), StopaPDV, StopaPP, dtStavke.Rows(i).Item("Popust"), PopustG, IIf(mSUSPDV = 0, False, True), BezPoreza, False)
                    End If
                    VPC = FinParametri.Rows(0).Item("VPC")
                    VPV = FinParametri.Rows(0).Item("VPV")

                    ' The article name is cut to myPrinter.ZnakovaUredu characters; Mid$ returns
                    ' shorter names unchanged.
                    POSOstatak = Mid$(dtStavke.Rows(i).Item("NazivArtikla"), 1, myPrinter.ZnakovaUredu)
                    ' Without ESCslip the name gets a line of its own; in slip mode it is written
                    ' later, at the start of the figures line.
                    If IsNothing(myPrinter.ESCslip) Then p.Print(POSOstatak)

                    Naziv1 = dtStavke.Rows(i).Item("Opis1")
                    Naziv2 = dtStavke.Rows(i).Item("Opis2")
                    Naziv3 = dtStavke.Rows(i).Item("Opis3")
                    Naziv4 = dtStavke.Rows(i).Item("Opis4")
                    Naziv5 = dtStavke.Rows(i).Item("Opis5")

                    ' The five description fields are joined on one line, but only when Opis1 is
                    ' non-empty, so text in Opis2 to Opis5 alone is not written.
                    If Len(Naziv1) > 0 Then p.Print(Naziv1 & Naziv2 & Naziv3 & Naziv4 & Naziv5)

                    If IsNothing(myPrinter.ESCslip) Then
                        If myPrinter.ZnakovaUredu >= 40 Then
                            ' Each figure is right-aligned by setting CurrentX to its right edge
                            ' minus its TextWidth. Here the quantity, with three decimals, ends at
                            ' 1000, VPC ends at 2500 and the category letters start at 2700.
                            p.CurrentX = 1000 - p.TextWidth(Format$(dtStavke.Rows(i).Item("Kolicina"), "#,##0.000").ToString)
                            'precizirano
                            p.Write(Format$(dtStavke.Rows(i).Item("Kolicina"), "#,##0.000").ToString)

                            p.CurrentX = 1000
                            p.Write("  x")

                            p.CurrentX = 2500 - p.TextWidth(Format$(VPC, "#,##0.00").ToString)
                            p.Write(Format$(VPC, "#,##0.00").ToString)

                            p.CurrentX = 2700
                            p.Write(Kat.ToString)

                            POSDesno(Format$(VPV, "#,##0.00").ToString)

                            ' The discount line shows "-" for a positive Popust and "+" for a
                            ' negative one, and its amount simplifies to -Round(VPV * Popust /
                            ' 100, 2). Example: VPV 120.00 with Popust 10 gives "-10.00%" and
                            ' -12.00; Popust -5 gives "+5.00%" and 6.00.
                            If dtStavke.Rows(i).Item("Popust") <> 0 Then
                                p.CurrentX = 1000
                                p.Write(IIf(dtStavke.Rows(i).Item("Popust") < 0, "+", "-") & Format$(Math.Abs(dtStavke.Rows(i).Item("Popust")), "#,##0.00") & "%")
                                POSDesno(Format$(-(VPV - (VPV - Math.Round((VPV * dtStavke.Rows(i).Item("Popust")) / 100, 2))), "#,##0.00").ToString)
                            End If
                        Else
                            ' Both sides of the ZnakovaUredu test use the same positions, so any
                            ' layout change has to be made in both.
                            p.CurrentX = 1000 - p.TextWidth(Format$(dtStavke.Rows(i).Item("Kolicina"), "#,##0.000").ToString)
                            'precizirano
                            p.Write(Format$(dtStavke.Rows(i).Item("Kolicina"), "#,##0.000").ToString)

                            p.CurrentX = 1000
                            p.Write("  x")

                            p.CurrentX = 2500 - p.TextWidth(Format$(VPC, "#,##0.00").ToString)
                            p.Write(Format$(VPC, "#,##0.00").ToString)

                            p.CurrentX = 2700
                            p.Write(Kat.ToString)

                            POSDesno(Format$(VPV, "#,##0.00").ToString)
                            If dtStavke.Rows(i).Item("Popust") <> 0 Then
                                p.CurrentX = 1000
                                p.Write(IIf(dtStavke.Rows(i).Item("Popust") < 0, "+", "-") & Format$(Math.Abs(dtStavke.Rows(i).Item("Popust")), "#,##0.00") & "%")
                                POSDesno(Format$(-(VPV - (VPV - Math.Round((VPV * dtStavke.Rows(i).Item("Popust")) / 100, 2))), "#,##0.00").ToString)
                            End If
                        End If
                    Else
                        ' In slip mode, the name, quantity, VPC and category share one line, so
                        ' the columns move right: the quantity ends at 2500, "x" is at 2600, VPC
                        ' ends at 3500 and the category is at 3600.
                        p.Write(POSOstatak)
                        p.CurrentX = 2500 - p.TextWidth(Format$(dtStavke.Rows(i).Item("Kolicina"), "#,##0.000").ToString)
                        'precizirano
                        p.Write(Format$(dtStavke.Rows(i).Item("Kolicina"), "#,##0.000").ToString)

                        p.CurrentX = 2600
                        p.Write("x")

                        p.CurrentX = 3500 - p.TextWidth(Format$(VPC, "#,##0.00").ToString)
                        p.Write(Format$(VPC, "#,##0.00").ToString)

                        p.CurrentX = 3600
                        p.Write(Kat.ToString)

                        POSDesno(Format$(VPV, "#,##0.00").ToString)
                        If POSpor <> "" Then p.Print(POSpor)
                        If POSpor2 <> "" Then p.Print(POSpor2)
                        ' The discount line uses the same sign rule, the same amount formula and
                        ' the same start position 1000 as the other layouts of this branch.
                        If dtStavke.Rows(i).Item("Popust") <> 0 Then
                            p.CurrentX = 1000
                            p.Write(IIf(dtStavke.Rows(i).Item("Popust") < 0, "+", "-") & Format$(Math.Abs(dtStavke.Rows(i).Item("Popust")), "#,##0.00") & "%")
                            POSDesno(Format$(-(VPV - (VPV - Math.Round((VPV * dtStavke.Rows(i).Item("Popust")) / 100, 2))), "#,##0.00").ToString)
                        End If
                    End If

                Else
                    ' In the non-zero-total branch, rows with Kolicina 0 produce no output at all.
                    ' In grouped mode that covers an article whose +2 and -2 lines sum to 0.
                    If dtStavke.Rows(i).Item("Kolicina") <> 0 Then
                        dt = Nothing
                        ' The tax rate and category lookup is the same as in the zero-total
                        ' branch.
                        For PDVindx = 0 To dtPdvPoreziPP.Rows.Count - 1
                            If dtPdvPoreziPP.Rows(PDVindx).Item("IDArtikla") = dtStavke.Rows(i).Item("IDArtikla") Then
                                dt = SelectResult("select kategorija from porezipdv where ID=" & dtPdvPoreziPP.Rows(PDVindx).Item("PorezID"), , True)
                                StopaPDV = dtPdvPoreziPP.Rows(PDVindx).Item("Stopa")
                                Exit For
                            End If
                        Next
                        'ukoliko treba drugi porez
                        For PPind = 0 To dtZaNacPlacanja.Rows.Count - 1
                            If dtZaNacPlacanja.Rows(PPind).Item("IDArtikla") = dtStavke.Rows(i).Item("IDArtikla") Then
                                StopaPP = dtZaNacPlacanja.Rows(PPind).Item("Stopa")
                                Exit For
                            End If
                        Next


                        If Not IsNothing(dt) Then
                            If dt.Rows.Count > 0 Then
                                If BezPoreza Then
                                    Kat = ""
                                Else
                                    Kat = dt.Rows(0).Item("Kategorija")
                                End If
                            Else
                                Kat = "?"
                            End If
                        Else
                            Kat = ""
                        End If
                        'INSERT PP
                        dt = SelectResult("select kategorija from porezipp inner join artikli on porezipp.id=artikli.pp where artikli.id=" & dtStavke.Rows(i).Item("IDArtikla"), , True)
                        If dt.Rows.Count <> 0 Then
                            Kat = Kat & dt.Rows(0).Item("Kategorija")
                        Else
                            Kat = Kat & "?"
                        End If
                        ' The rate sources follow the same rule as in the zero-total branch: the
                        ' item's own columns with BezPoreza, the looked-up rates otherwise.
                        If BezPoreza Then
                            FinParametri = mIzracunajFinParametre(dtStavke.Rows(i).Item("Kolicina"), dtStavke.Rows(i).Item("UkIznos"), dtStavke.Rows(i).Item("Ambalaza"), dtStavke.Rows(i).Item("PDVStopa"), dtStavke.Rows(i).Item("PPStopa"), dtStavke.Rows(i).Item("Popust"), PopustG, IIf(mSUSPDV = 0, False, True), BezPoreza, False)
                        Else
                            FinParametri = mIzracunajFinParametre(dtStavke.Rows(i).Item("Kolicina"), dtStavke.Rows(i).Item("UkIznos"), dtStavke.Rows(i).Item("Ambalaza"), StopaPDV, StopaPP, dtStavke.Rows(i).Item("Popust"), PopustG, IIf(mSUSPDV = 0, False, True), BezPoreza, False)
                        End If
                        VPC = FinParametri.Rows(0).Item("VPC")
                        VPV = FinParametri.Rows(0).Item("VPV")

                        ' Names are truncated to the same ZnakovaUredu limit as in the other
                        ' branch.
                        POSOstatak = Mid$(dtStavke.Rows(i).Item("NazivArtikla"), 1, myPrinter.ZnakovaUredu).ToString

                        If IsNothing(myPrinter.ESCslip) Then p.Print(POSOstatak)

                        Naziv1 = dtStavke.Rows(i).Item("Opis1")
                        Naziv2 = dtStavke.Rows(i).Item("Opis2")
                        Naziv3 = dtStavke.Rows(i).Item("Opis3")
                        Naziv4 = dtStavke.Rows(i).Item("Opis4")
                        Naziv5 = dtStavke.Rows(i).Item("Opis5")

                        If Len(Naziv1) > 0 Then p.Print(Naziv1 & Naziv2 & Naziv3 & Naziv4 & Naziv5)
                        If IsNothing(myPrinter.ESCslip) Then
                            If myPrinter.ZnakovaUredu >= 40 Then
                                ' In this layout the quantity ends at 1500, "x" is at 1600 and the
                                ' category starts at 2600, while VPC still ends at 2500.
                                p.CurrentX = 1500 - p.TextWidth(Format$(dtStavke.Rows(i).Item("Kolicina"), "#,##0.000").ToString)
                                'precizirano
                                p.Write(Format$(dtStavke.Rows(i).Item("Kolicina"), "#,##0.000").ToString)

                                p.CurrentX = 1600
                                p.Write("x")

                                p.CurrentX = 2500 - p.TextWidth(Format$(VPC, "#,##0.00").ToString)
                                p.Write(Format$(VPC, "#,##0.00").ToString)

                                p.CurrentX = 2600
                                p.Write(Kat.ToString)

                                POSDesno(Format$(VPV, "#,##0.00").ToString)
                                ' Here the signed percent is right-aligned to end at 1500 with "%"
                                ' at 1600, so it lines up under the quantity and "x" columns. The
                                ' amount uses the same -Round(VPV * Popust / 100, 2).
                                If dtStavke.Rows(i).Item("Popust") <> 0 Then
                                    'ev
                                    p.CurrentX = 1500 - p.TextWidth(IIf(dtStavke.Rows(i).Item("Popust") < 0, "+", "-") & Format$(Math.Abs(dtStavke.Rows(i).Item("Popust")), "#,##0.00"))
                                    p.Write(IIf(dtStavke.Rows(i).Item("Popust") < 0, "+", "-") & Format$(Math.Abs(dtStavke.Rows(i).Item("Popust")), "#,##0.00"))

                                    p.CurrentX = 1600
                                    p.Write("%")
                                    POSDesno(Format$(-(VPV - (VPV - Math.Round((VPV * dtStavke.Rows(i).Item("Popust")) / 100, 2))), "#,##0.00").ToString)
                                End If
                            Else
                                ' The positions are the same as in the wide-printer branch just
                                ' above.
                                p.CurrentX = 1500 - p.TextWidth(Format$(dtStavke.Rows(i).Item("Kolicina"), "#,##0.000").ToString)
                                'precizirano
                                p.Write(Format$(dtStavke.Rows(i).Item("Kolicina"), "#,##0.000").ToString)

                                p.CurrentX = 1600
                                p.Write("x")

                                p.CurrentX = 2500 - p.TextWidth(Format$(VPC, "#,##0.00").ToString)
                                p.Write(Format$(VPC, "#,##0.00").ToString)

                                p.CurrentX = 2600
                                p.Write(Kat.ToString)

                                POSDesno(Format$(VPV, "#,##0.00").ToString)
                                If dtStavke.Rows(i).Item("Popust") <> 0 Then
                                    'ev
                                    p.CurrentX = 1500 - p.TextWidth(IIf(dtStavke.Rows(i).Item("Popust") < 0, "+", "-") & Format$(Math.Abs(dtStavke.Rows(i).Item("Popust")), "#,##0.00"))
                                    p.Write(IIf(dtStavke.Rows(i).Item("Popust") < 0, "+", "-") & Format$(Math.Abs(dtStavke.Rows(i).Item("Popust")), "#,##0.00"))

                                    p.CurrentX = 1600
                                    p.Write("%")
                                    POSDesno(Format$(-(VPV - (VPV - Math.Round((VPV * dtStavke.Rows(i).Item("Popust")) / 100, 2))), "#,##0.00").ToString)
                                End If
                            End If
                        Else
                            ' The slip layout matches the zero-total slip branch column for
                            ' column.
                            p.Write(POSOstatak)
                            p.CurrentX = 2500 - p.TextWidth(Format$(dtStavke.Rows(i).Item("Kolicina"), "#,##0.000").ToString)
                            'precizirano
                            p.Write(Format$(dtStavke.Rows(i).Item("Kolicina"), "#,##0.000").ToString)

                            p.CurrentX = 2600
                            p.Write("x")

                            p.CurrentX = 3500 - p.TextWidth(Format$(VPC, "#,##0.00").ToString)
                            p.Write(Format$(VPC, "#,##0.00").ToString)

                            p.CurrentX = 3600
                            p.Write(Kat.ToString)

                            POSDesno(Format$(VPV, "#,##0.00").ToString)
                            If POSpor <> "" Then p.Print(POSpor)
                            If POSpor2 <> "" Then p.Print(POSpor2)
                            If dtStavke.Rows(i).Item("Popust") <> 0 Then
                                p.CurrentX = 1000
                                p.Write(IIf(dtStavke.Rows(i).Item("Popust") < 0, "+", "-") & Format$(Math.Abs(dtStavke.Rows(i).Item("Popust")), "#,##0.00") & "%")
                                POSDesno(Format$(-(VPV - (VPV - Math.Round((VPV * dtStavke.Rows(i).Item("Popust")) / 100, 2))), "#,##0.00").ToString)
                            End If
                        End If
                    End If
                End If
                ' KrajStavke is the index of the last item on the current page. With
                ' SlipBrojRedova = 10, page 0 ends at i = 9; once brojStranice is 1 the limit is
                ' 10 * 2 - 1 = 19, then 29, and so on.
                If Not IsNothing(myPrinter.ESCslip) Then
                    'Ispis podatka o ogranicenju redova slip stampe na jednom reklamnom listicu
                    If brojStranice = 0 Then
                        KrajStavke = myPrinter.SlipBrojRedova - 1   'Na prvoj stranici nakon ispisa headera slipa dovoljno prostora za ispisati SlipBrojRedova-1 stavku
                    Else
                        KrajStavke = myPrinter.SlipBrojRedova * (brojStranice + 1) - 1 'u poslanom SlipBrojRedova je ukljucen i jedan red koji nije ispis stavke nego crtica-separator i broj stranice
                    End If
                    ' The break happens only when i equals the limit exactly, after that item's
                    ' lines have been written; because the test is on i, skipped zero-quantity
                    ' rows still count toward the page.
                    If i = KrajStavke Then
                        brojStranice = brojStranice + 1
                        ' The page is closed with POSCrtaWIN(False), an empty line and the
                        ' ml_string 6008 text followed by brojStranice. With the numbers above,
                        ' "1" follows the item at i = 9.
                        POSCrtaWIN(False)
                        p.Print()
                        p.Print(MLString.ml_string(6008, "Stranica: ") & brojStranice)
                    End If
                End If

            Next
            ' Only dtStavke is cleared explicitly, on both the normal path and the error path.
            dtStavke = Nothing
        Catch ex As Exception
            dtStavke = Nothing
            ' Any failure, whether in a query, a column conversion or the output, ends the item
            ' listing at that point and is shown with the ml_string 6009 title. Nothing is
            ' rethrown, so the caller carries on with whatever it writes after the items.
            XtraMessageBox.Show(ex.Message, MLString.ml_string(6009, "Ispis stavke računa"), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

End Module
