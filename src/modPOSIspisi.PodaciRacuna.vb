' Builds the fixed-width header block of a point-of-sale receipt as plain text for raw printing,
' and holds a small helper that right-aligns text on the graphical print surface. PodaciRačuna
' reads the receipt head from MprGlava for closed receipts or from RacuniG otherwise. It then
' appends title banners, the number and date lines, any storno link, the operator and time, the
' table or delivery number, loyalty and other card data and the courier, sizing each line to
' myPrinter.ZnakovaUredu. Later queries reuse the same rs variable, so values from the first head
' row must be read before it is replaced. When raw mode is off, the work goes to PodaciRačunaWIN
' instead.
Imports SmartOffice.modSmartOffice
Imports ADODB
Imports Microsoft.VisualBasic.PowerPacks.Printing.Compatibility.VB6
Imports System.Drawing.Printing
Imports System.Runtime.InteropServices.Marshal


Partial Module modPOSIspisi

    ''' <summary>
    ''' Returns the header text ending in a rule of '=' and a line feed. It returns an empty string
    ''' both when the non-raw path is taken and when any step fails, so callers cannot tell those
    ''' two cases apart. Storno takes precedence over Kopija when both are set, and
    ''' PansionskaPrehrana adds its own banner in either case.
    ''' </summary>
    Private Function PodaciRačuna(ByVal IDRačuna As Long, Optional ByVal IspisStola As Boolean = False,
                                  Optional ByVal Storno As Boolean = False, Optional ByVal Kopija As Boolean = False,
                                  Optional ByVal Zakljuceni As Boolean = False, Optional ByVal Dostava As Boolean = False,
                                  Optional ByVal PansionskaPrehrana As Boolean = False) As String
        Dim myText As String
        Dim BrojkaZaOdgodu As Integer
        Dim i As Integer
        Dim rs As DataTable
        Dim pZaLoyality As Decimal
        Dim PostoiScaduca As Boolean
        ' ispisOdgodaPlacanja and PostoiScaduca together choose between the compact one-line
        ' number/date layout and the extended multi-line layout.
        Dim ispisOdgodaPlacanja As Boolean
        Dim PodaciPosKupca As DataTable
        Dim PTTGrad As String
        Dim red As Integer
        Dim ex As Exception
        Dim redic As DataTable 'redic sa računa koji se storna 11.03.2014.

        ' In non-raw mode PodaciRačunaWIN is called with the same arguments, and this function
        ' returns an empty string without querying the database.
        If mRawIspis = False Then
            PodaciRačunaWIN(IDRačuna, IspisStola, Storno, Kopija, Zakljuceni, Dostava, PansionskaPrehrana)
            Return ""
        End If

        myText = ""

        Try

            If Zakljuceni = True Then
                ' Zakljuceni picks the table of closed receipts; every later query repeats the
                ' same choice so all lookups read the same table.
                rs = SelectResult("Select * from MprGlava WHERE ID=" & IDRačuna, Nothing, True)
            Else
                rs = SelectResult("Select * from RacuniG WHERE ID=" & IDRačuna, Nothing, True)
            End If

            ' Each banner is centred by POS_Sredina and followed by a rule of '=' exactly
            ' ZnakovaUredu characters wide, e.g. 40 signs on a 40-column printer.
            If Storno = True Then
                myText = myText & POS_Sredina(MLString.ml_string(5967, "S T O R N O   R A Č U N A"), False, myPrinter.ZnakovaUredu) &
                         vbLf
                For i = 1 To myPrinter.ZnakovaUredu
                    myText = myText & "="
                Next i
                myText = myText & vbLf
            ElseIf Kopija = True Then
                myText = myText & POS_Sredina(MLString.ml_string(5968, "K O P I J A  R A Č U N A"), False, myPrinter.ZnakovaUredu) &
                         vbLf
                For i = 1 To myPrinter.ZnakovaUredu
                    myText = myText & "="
                Next i
                myText = myText & vbLf
            End If

            If PansionskaPrehrana = True Then
                myText = myText & POS_Sredina(MLString.ml_string(2931, "PANSIONSKA PREHRANA"), False, myPrinter.ZnakovaUredu) & vbLf
                For i = 1 To myPrinter.ZnakovaUredu
                    myText = myText & "="
                Next i
                myText = myText & vbLf
            End If

            ispisOdgodaPlacanja = False
            PostoiScaduca = False
            PTTGrad = ""
            BrojkaZaOdgodu = 0
            PodaciPosKupca = Nothing
            ' When no head row is found, these flags keep their defaults, but the later rs.Rows(0)
            ' reads then throw and the outer Catch returns an empty string.
            If rs.Rows.Count > 0 Then
                PodaciPosKupca = SelectResult("Select PTT,Grad from MT where MT=" & mMT, Nothing, True)
                If PodaciPosKupca.Rows.Count > 0 Then PTTGrad = PodaciPosKupca.Rows(0).Item("PTT") & " " & PodaciPosKupca.Rows(0).Item("Grad")
                ' A customer with a nonzero BrojR1 selects the extended layout and reads the
                ' payment delay. A customer without BrojR1 also gets the extended layout, but
                ' BrojkaZaOdgodu stays 0, so the due date equals the receipt date. Receipts
                ' without a customer use the compact layout.
                If (rs.Rows(0).Item("Kupac") <> 0) And (rs.Rows(0).Item("BrojR1") <> 0) Then
                    ispisOdgodaPlacanja = True
                    PodaciPosKupca = SelectResult("Select Odgoda from Adresar where ID=" & rs.Rows(0).Item("Kupac"), Nothing, True)
                    ' The customer's Adresar row must exist, because Rows(0) is read without a
                    ' count check. Its Odgoda is the number of days later added to the receipt
                    ' date.
                    BrojkaZaOdgodu = PodaciPosKupca.Rows(0).Item("Odgoda")
                ElseIf (rs.Rows(0).Item("Kupac") <> 0) And (rs.Rows(0).Item("BrojR1") = 0) Then
                    PostoiScaduca = True
                End If
            End If

            Try
                If Not (ispisOdgodaPlacanja) And Not (PostoiScaduca) Then
                    ' In the compact layout the number part is padded to width minus 17 and the
                    ' date part to 17. That is exactly the length of 'Datum: ' plus a dd.MM.yyyy
                    ' date, so on 40 columns the line is 23 + 17 = 40 characters with the date
                    ' flush right. Longer labels or numbers overflow the width rather than being
                    ' cut.
                    myText = myText & (MLString.ml_string(5969, "Rn: ") &
                                       rs.Rows(0).Item("BrRacuna").ToString & "-" &
                                       MTFiskalOznaka(rs.Rows(0).Item("MT")) & "-" & rs.Rows(0).Item("Kasa").ToString) _
                                      .ToString.PadRight(myPrinter.ZnakovaUredu - 17) &
                             (MLString.ml_string(5442, "Datum: ") &
                              Format(rs.Rows(0).Item("DatumRacuna"), "dd.MM.yyyy")).ToString.PadLeft(17) &
                             vbLf
                Else
                    myText = myText & MLString.ml_string(5969, "Rn: ") & rs.Rows(0).Item("BrRacuna").ToString & "-" &
                             MTFiskalOznaka(rs.Rows(0).Item("MT")) & "-" & rs.Rows(0).Item("Kasa").ToString & vbLf
                    ' The 7 subtracted matches the length of 'Datum: ', so the place and date end
                    ' at the right edge; on 40 columns they are padded to 33.
                    myText = myText & MLString.ml_string(5442, "Datum: ") &
                             (PTTGrad.ToString & "," & Format(rs.Rows(0).Item("DatumRacuna"), "dd.MM.yyyy").ToString) _
                             .ToString.PadLeft(myPrinter.ZnakovaUredu - 7) & vbLf
                    ' For mDrzava 2 only the time is printed under its own label; every other
                    ' value also prints the delivery and due dates.
                    If mDrzava = 2 Then
                        myText = myText & MLString.ml_string(5970, "Ura: ") &
                                 rs.Rows(0).Item("Sat").ToString.PadLeft(myPrinter.ZnakovaUredu - 5) & vbLf
                    Else
                        myText = myText & MLString.ml_string(5971, "Sat: ") &
                                 rs.Rows(0).Item("Sat").ToString.PadLeft(myPrinter.ZnakovaUredu - 5) & vbLf
                        myText = myText & MLString.ml_string(5972, "Datum isporuke: ") &
                                 Format(rs.Rows(0).Item("DatumRacuna"), "dd.MM.yyyy").ToString.PadLeft(myPrinter.ZnakovaUredu - 16) &
                                 vbLf
                        ' The due date is DatumRacuna plus BrojkaZaOdgodu days, so an Odgoda of 15
                        ' puts it fifteen days after the receipt date.
                        myText = myText & MLString.ml_string(5973, "Datum dospijeća: ") &
                                 Format(rs.Rows(0).Item("DatumRacuna").AddDays(BrojkaZaOdgodu), "dd.MM.yyyy").ToString.PadLeft(
                                     myPrinter.ZnakovaUredu - 17) & vbLf
                    End If
                End If
            Catch ex
                ' PadLeft and PadRight throw when their width is negative, which happens when
                ' ZnakovaUredu is below 17. Any error in this block shows this message, keeps the
                ' lines already added and lets printing continue.
                Poruka(MLString.ml_string(5974, "MAX BROJ ZNAKOVA U REDU NIJE POSTAVLJEN!"))
            End Try
            ' StornoVezaID must be read from the head row here, before rs is replaced by the
            ' operator query further down.
            If rs.Rows(0).Item("StornoVezaID") <> 0 Then 'ispisuje se na svim mt kako bi se izbjeglo čekanje za spajanje na stariji mt
                redic = Nothing
                ' The linked receipt is searched first in RacuniG by IDOrg and only then in
                ' MPRGlava by ID. When neither query returns a row, the link block is skipped
                ' without error.
                redic = SelectResult(
                    "Select BrRacuna,MT,Kasa,Datum,DatumRacuna from RacuniG where IDOrg = " & rs.Rows(0).Item("StornoVezaID"), Nothing, True)
                If redic.Rows.Count = 0 Then 'ako nema ovo tada sigurno MPR glava
                    redic =
                        SelectResult(
                            "Select BrRacuna,MT,Kasa,Datum,DatumRacuna from MPRGlava where ID = " & rs.Rows(0).Item("StornoVezaID"), Nothing, True)
                End If
                If redic.Rows.Count > 0 Then
                    ' This label is not passed through ml_string, so it reads the same in every
                    ' language.
                    myText = myText & "Veza Rn       : " & redic.Rows(0).Item("BrRacuna") & "-" &
                             MTFiskalOznaka(redic.Rows(0).Item("MT")) & "-" & redic.Rows(0).Item("Kasa") & vbLf
                    myText = myText & MLString.ml_string(5975, "Fiskalni datum: ") &
                             Format(redic.Rows(0).Item("Datum"), "dd.MM.yyyy HH:mm:ss") &
                             vbLf
                    myText = myText & MLString.ml_string(5976, "Datum ispisa  : ") &
                             Format(redic.Rows(0).Item("DatumRacuna"), "dd.MM.yyyy") & vbLf
                End If
            End If


            ' Both branches print the operator name padded to width minus 8, leaving exactly eight
            ' columns for an HH:mm:ss time on the same line. The fiscalised branch differs only in
            ' dropping that time when the extended layout has already printed a time line.
            If myFiskalizirano = True Then
                If Zakljuceni = True Then
                    rs = SelectResult(
                        " SELECT Operateri.ImeOperatera  FROM MprGlava LEFT JOIN  Operateri ON MprGlava.Operater = Operateri.ID  where MprGlava.ID = " &
                        IDRačuna, Nothing, True)
                Else
                    rs = SelectResult(
                        " SELECT Operateri.ImeOperatera  FROM RacuniG LEFT JOIN  Operateri ON RacuniG.Operater = Operateri.ID  where RacuniG.ID = " &
                        IDRačuna, Nothing, True)
                End If
                ' The LEFT JOIN keeps the row even without a matching operator. ImeOperatera is
                ' then DBNull, and its ToString gives an empty string, so only padding is printed.
                myText = myText & rs.Rows(0).Item("ImeOperatera").ToString.PadRight(myPrinter.ZnakovaUredu - 8)

                If Zakljuceni = True Then
                    rs = SelectResult(
                        " SELECT MprGlava.Sat, MprGlava.Stol  FROM MprGlava  where MprGlava.ID = " & IDRačuna, Nothing, True)
                Else
                    rs = SelectResult(
                        " SELECT RacuniG.Sat, RacuniG.Stol  FROM RacuniG  where RacuniG.ID = " & IDRačuna, Nothing, True)
                End If

                ' When the time is omitted, this line feed still ends the operator line so the
                ' next section starts on a new line.
                If Not (ispisOdgodaPlacanja) And Not (PostoiScaduca) Then
                    myText = myText & Format(Convert.ToDateTime(rs.Rows(0).Item("Sat")), "HH:mm:ss") & vbLf
                Else
                    myText = myText & vbLf
                End If
            Else
                If Zakljuceni = True Then
                    rs = SelectResult(
                        " SELECT Operateri.ImeOperatera  FROM MprGlava LEFT JOIN  Operateri ON MprGlava.Operater = Operateri.ID  where MprGlava.ID = " &
                        IDRačuna, Nothing, True)
                Else
                    rs = SelectResult(
                        " SELECT Operateri.ImeOperatera  FROM RacuniG LEFT JOIN  Operateri ON RacuniG.Operater = Operateri.ID  where RacuniG.ID = " &
                        IDRačuna, Nothing, True)
                End If
                myText = myText & rs.Rows(0).Item("ImeOperatera").ToString.PadRight(myPrinter.ZnakovaUredu - 8)
                'Potrebno napraviti zasebne query za preuzimanje datuma otvaranja i zatvaranja stola radi lakšeg snalaženja konobara

                If Zakljuceni = True Then
                    rs = SelectResult(
                        " SELECT MprGlava.Sat, MprGlava.Stol  FROM MprGlava  where MprGlava.ID = " & IDRačuna, Nothing, True)
                Else
                    rs = SelectResult(
                        " SELECT RacuniG.Sat, RacuniG.Stol  FROM RacuniG  where RacuniG.ID = " & IDRačuna, Nothing, True)
                End If

                myText = myText & Format(Convert.ToDateTime(rs.Rows(0).Item("Sat")), "HH:mm:ss") & vbLf
            End If

            If IspisStola = True Then
                If Zakljuceni = True Then
                    rs = SelectResult(
                        " SELECT MprGlava.Sat, MprGlava.Stol, MPRGlava.NazivStola  FROM MprGlava  where MprGlava.ID = " & IDRačuna, Nothing, True)
                Else
                    rs = SelectResult(
                        " SELECT RacuniG.Sat, RacuniG.Stol, RacuniG.NazivStola  FROM RacuniG  where RacuniG.ID = " & IDRačuna, Nothing, True)
                End If

                If Dostava = True Then
                    ' The printed delivery number is Stol minus 100000, so a Stol of 100007 prints
                    ' as 7, right-aligned after the 8-character 'Dostava:' label.
                    myText = myText & "Dostava:" & (rs.Rows(0).Item("Stol") - 100000).ToString.PadLeft(myPrinter.ZnakovaUredu - 8) & vbLf
                ElseIf mDrzava = 2 Then
                    myText = myText & MLString.ml_string(5977, "Miza:") & rs.Rows(0).Item("Stol").ToString.PadLeft(myPrinter.ZnakovaUredu - 5) & vbLf
                Else
                    myText = myText & MLString.ml_string(2127, "Stol:") & rs.Rows(0).Item("Stol").ToString.PadLeft(myPrinter.ZnakovaUredu - 5) & vbLf
                End If
            End If

            ' pZaLoyality holds the card's point balance and defaults to 0.
            pZaLoyality = 0
            If Zakljuceni = True Then
                ' The INNER JOIN yields rows only when the receipt's Loyalty value matches a card,
                ' and only for receipts whose MT equals mMT. The LEFT JOIN to LoyalityBodovi keeps
                ' cards that have no points record.
                rs = SelectResult(
                    "select LoyalityCard.NazivKorisnika, LoyalityCard.AdresaKorisnika, LoyalityCard.PTT, LoyalityCard.Grad," &
                    "LoyalityCard.OIBKorisnika, LoyalityCard.VrijediDo, LoyalityCard.Napomena, LoyalityBodovi.UkupnoBodova, LoyalityCard.SkupljaBodove," &
                    "LoyalityCard.RucniOdabir from LoyalityCard inner join MPRGlava on LoyalityCard.Kartica = MPRGlava.Loyalty left join LoyalityBodovi " &
                    "on LoyalityBodovi.Kartica = LoyalityCard.Kartica where MPRGlava.ID = " & IDRačuna & " and MPRGlava.MT = " & mMT, Nothing, True)
            Else
                rs = SelectResult(
                    "select LoyalityCard.NazivKorisnika, LoyalityCard.AdresaKorisnika, LoyalityCard.PTT, LoyalityCard.Grad," &
                    "LoyalityCard.OIBKorisnika, LoyalityCard.VrijediDo, LoyalityCard.Napomena, LoyalityBodovi.UkupnoBodova, LoyalityCard.SkupljaBodove," &
                    "LoyalityCard.RucniOdabir from LoyalityCard inner join RacuniG on LoyalityCard.Kartica = RacuniG.Loyalty left join LoyalityBodovi " &
                    "on LoyalityBodovi.Kartica = LoyalityCard.Kartica where RacuniG.ID = " & IDRačuna & " and RacuniG.MT = " & mMT, Nothing, True)
            End If

            ' Only the first matching card row is printed.
            If rs.Rows.Count > 0 Then
                myText = myText & MLString.ml_string(5978, "LOYALITY KARTICA:") & vbLf
                myText = myText & rs.Rows(0).Item("NazivKorisnika").ToString.PadRight(myPrinter.ZnakovaUredu, " ") & vbLf
                ' For RucniOdabir cards only the holder name and expiry are printed. Other cards
                ' also print the address, PTT with Grad, and OIBKorisnika before the expiry.
                If rs.Rows(0).Item("RucniOdabir") = True Then
                    If mDrzava = 2 Then
                        ' Both expiry labels are exactly 20 characters long, matching the
                        ' ZnakovaUredu - 20 padding so the date follows the label on one line.
                        myText = myText & MLString.ml_string(5979, "KARTICA VELJA DO:   ") &
                                 Format(rs.Rows(0).Item("VrijediDo"), "dd.MM.yyyy").ToString.PadRight(myPrinter.ZnakovaUredu - 20) &
                                 vbLf
                    Else
                        myText = myText & MLString.ml_string(5980, "KARTICA VRIJEDI DO: ") &
                                 Format(rs.Rows(0).Item("VrijediDo"), "dd.MM.yyyy").ToString.PadRight(myPrinter.ZnakovaUredu - 20) &
                                 vbLf
                    End If
                Else
                    myText = myText & rs.Rows(0).Item("AdresaKorisnika").ToString.PadRight(myPrinter.ZnakovaUredu, " ") &
                             vbLf
                    myText = myText & (rs.Rows(0).Item("PTT") & " " & rs.Rows(0).Item("Grad")).ToString.PadRight(
                        myPrinter.ZnakovaUredu, " ") & vbLf
                    If mDrzava = 2 Then
                        myText = myText & MLString.ml_string(5981, "DDV ID: ") &
                                 rs.Rows(0).Item("OIBKorisnika").ToString.PadRight(myPrinter.ZnakovaUredu - 8) & vbLf
                        myText = myText & MLString.ml_string(5979, "KARTICA VELJA DO:   ") &
                                 Format(rs.Rows(0).Item("VrijediDo"), "dd.MM.yyyy").ToString.PadRight(myPrinter.ZnakovaUredu - 20) &
                                 vbLf
                    Else
                        myText = myText & MLString.ml_string(5128, "OIB: ") &
                                 rs.Rows(0).Item("OIBKorisnika").ToString.PadRight(myPrinter.ZnakovaUredu - 5) & vbLf
                        myText = myText & MLString.ml_string(5980, "KARTICA VRIJEDI DO: ") &
                                 Format(rs.Rows(0).Item("VrijediDo"), "dd.MM.yyyy").ToString.PadRight(myPrinter.ZnakovaUredu - 20) &
                                 vbLf
                    End If
                End If
                ' UkupnoBodova comes through the LEFT JOIN, so a card without a points row yields
                ' DBNull. That value is mapped to 0 instead of being converted, which would throw.
                If IsDBNull(rs.Rows(0).Item("UkupnoBodova")) = True Then
                    pZaLoyality = 0
                Else
                    pZaLoyality = rs.Rows(0).Item("UkupnoBodova")
                End If
                ' Points are printed only when the balance is positive and SkupljaBodove is set.
                ' Both labels are 27 characters, matching the ZnakovaUredu - 27 padding.
                If pZaLoyality > 0 And rs.Rows(0).Item("SkupljaBodove") = True Then
                    If mDrzava = 2 Then
                        myText = myText & MLString.ml_string(5982, "SKUPAJ TOČKIH:             ") &
                                 rs.Rows(0).Item("UkupnoBodova").ToString.PadRight(myPrinter.ZnakovaUredu - 27) & vbLf
                    Else
                        myText = myText & MLString.ml_string(5983, "UKUPNO SAKUPLJENIH BODOVA: ") &
                                 rs.Rows(0).Item("UkupnoBodova").ToString.PadRight(myPrinter.ZnakovaUredu - 27) & vbLf
                    End If
                End If
            End If

            ' This card is found through RacuniP rows by their Sifra rather than through the head,
            ' and unlike the loyalty query it is not filtered by mMT. Only the first row is
            ' printed, even if several match.
            rs = SelectResult(
                " Select RepkaKartice.Ime, RepkaKartice.VrijediDo  from RepkaKartice  inner join RacuniP on RepkaKartice.Sifra = RacuniP.Sifra  where RacuniP.ID = " &
                IDRačuna, Nothing, True)
            If rs.Rows.Count > 0 Then
                myText = myText & MLString.ml_string(5984, "KARTICA:") & vbLf
                myText = myText & rs.Rows(0).Item("Ime").ToString.PadRight(myPrinter.ZnakovaUredu, " ") & vbLf
                If mDrzava = 2 Then
                    myText = myText & MLString.ml_string(5979, "KARTICA VELJA DO:   ") &
                             Format(rs.Rows(0).Item("VrijediDo"), "dd.MM.yyyy").ToString.PadRight(myPrinter.ZnakovaUredu - 20) & vbLf
                Else
                    myText = myText & MLString.ml_string(5980, "KARTICA VRIJEDI DO: ") &
                             Format(rs.Rows(0).Item("VrijediDo"), "dd.MM.yyyy").ToString.PadRight(myPrinter.ZnakovaUredu - 20) &
                             vbLf
                End If
            End If

            ' The courier name comes through a LEFT JOIN, so a delivery without an assigned
            ' courier prints the label followed by blank padding.
            If Dostava = True Then
                If Zakljuceni = True Then
                    rs = SelectResult(
                        " SELECT Dostavljaci.Ime  FROM MprGlava LEFT JOIN  Dostavljaci ON MprGlava.Dostavljac = Dostavljaci.ID  where MprGlava.ID = " &
                        IDRačuna, Nothing, True)
                Else
                    rs = SelectResult(
                        " SELECT Dostavljaci.Ime  FROM RacuniG LEFT JOIN  Dostavljaci ON RacuniG.Dostavljac = Dostavljaci.ID  where RacuniG.ID = " &
                        IDRačuna, Nothing, True)
                End If
                ' "Dostavljač: " is 12 characters. The padding uses spaces, so the name ends at
                ' the right edge.
                myText = myText & "Dostavljač: " & rs.Rows(0).Item("Ime").ToString.PadLeft(myPrinter.ZnakovaUredu - 12, " "c) &
                         vbLf
            End If
            rs = Nothing
            ' A closing rule of '=' signs, as wide as the printer line, marks the end of the
            ' header block.
            For red = 1 To myPrinter.ZnakovaUredu
                myText = myText & "="
            Next red

            myText = myText & vbLf

            PodaciRačuna = myText
        Catch ex
            ' Any failure outside the inner block, such as a missing head row or an empty result
            ' read at Rows(0), discards everything built so far.
            PodaciRačuna = ""
            Exit Function
        End Try

    End Function

    'Ispis desno
    Private Sub POSDesno(ByVal tekst As String)
        Dim ex As Exception
        Try
            ' Subtracting the measured text width from the scale width sets the start position so
            ' the text ends at the right margin. For example, a scale width of 1000 and text 250
            ' wide start at 750. Any exception is swallowed, so a failure passes silently.
            p.CurrentX = p.ScaleWidth - p.TextWidth(tekst)
            p.Print(tekst)
        Catch ex

        End Try

    End Sub

End Module
