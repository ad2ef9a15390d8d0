' Prints the header block of a POS receipt on the shared printer object p. It covers the receipt
' number, dates and time, operator, the linked storno receipt, table or delivery number, loyalty
' or card holder data and the delivery driver. Every section runs its own query by IDRačuna
' against MprGlava when Zakljuceni is set, otherwise against RacuniG. Whether the receipt has a
' customer decides the layout. Labels go out with p.Write, which leaves the line open, and the
' value follows through POSDesno, while p.Print writes whole lines and POSCrtaWIN draws
' separators.
Imports Microsoft.VisualBasic.PowerPacks.Printing.Compatibility

Partial Module modPOSIspisi

    ''' <summary>
    ''' Zakljuceni selects the source table for every header query below. Storno, Kopija and
    ''' PansionskaPrehrana each add a separator line. IspisStola and Dostava add the table or
    ''' delivery line, and Dostava also adds the driver line.
    ''' </summary>
    Private Sub PodaciRačunaWIN(ByVal IDRačuna As Long, Optional ByVal IspisStola As Boolean = False, Optional ByVal Storno As Boolean = False, Optional ByVal Kopija As Boolean = False, _
                        Optional ByVal Zakljuceni As Boolean = False, Optional ByVal Dostava As Boolean = False, Optional ByVal PansionskaPrehrana As Boolean = False)


        Dim msgStorno$ = ""

        Try

            Dim Podaci As DataTable                     'Slog muškog
            If Zakljuceni Then
                ' Both tables are read for the same columns (BrRacuna, MT, Kasa, DatumRacuna,
                ' Kupac, BrojR1, StornoVezaID), so a row from either one drives the code below the
                ' same way.
                Podaci = SelectResult("Select * from MprGlava WHERE ID=" & IDRačuna, , True)              'Čitam jedan slog muškog
            Else
                Podaci = SelectResult("Select * from RacuniG WHERE ID=" & IDRačuna, , True)                'Čitam jedan slog muškog
            End If

            ' Storno is checked before Kopija, so only one of them applies. PansionskaPrehrana is
            ' checked separately, so with both set POSCrtaWIN runs twice.
            If Storno Then
                msgStorno$ = POS_Sredina(MLString.ml_string(5967, "S T O R N O   R A Č U N A"), , myPrinter.ZnakovaUredu)
                POSCrtaWIN()
            ElseIf Kopija Then
                msgStorno$ = POS_Sredina(MLString.ml_string(5968, "K O P I J A  R A Č U N A"), , myPrinter.ZnakovaUredu)
                POSCrtaWIN()
            End If
            If PansionskaPrehrana Then
                msgStorno$ = POS_Sredina(MLString.ml_string(2931, "PANSIONSKA PREHRANA"), , myPrinter.ZnakovaUredu)
                POSCrtaWIN()
            End If


            Dim PoslovniKupac As Boolean = False                    'Da li je racun za pravnu osobu
            Dim FizickiKupac As Boolean = False                    'Da li je racun za fizičku osobu
            Dim AdrKupac$ = ""
            Dim maxOdgoda As Integer = 0
            Dim dtAdrKupac As DataTable = Nothing

            If Podaci.Rows.Count > 0 Then

                ' The address printed beside the date is the PTT and city of the current location
                ' mMT, not of the customer.
                dtAdrKupac = SelectResult("Select PTT,Grad from MT where MT=" & mMT, , True)
                If dtAdrKupac.Rows.Count > 0 Then
                    AdrKupac = dtAdrKupac.Rows(0).Item("PTT") & " " & dtAdrKupac.Rows(0).Item("Grad")
                End If

                ' Kupac and BrojR1 both nonzero gives a business customer, and only this case
                ' loads Odgoda from Adresar. Kupac nonzero with BrojR1 zero gives a private
                ' customer. Kupac zero leaves both flags False, which gives the retail layout.
                If Podaci.Rows(0).Item("Kupac") <> 0 And Podaci.Rows(0).Item("BrojR1") <> 0 Then
                    PoslovniKupac = True
                    dtAdrKupac = SelectResult("Select Odgoda from Adresar where ID=" & Podaci.Rows(0).Item("Kupac"), , True)
                    ' For non-business receipts maxOdgoda stays 0, but the due date is printed
                    ' only on the customer layout.
                    maxOdgoda = dtAdrKupac.Rows(0).Item("Odgoda")
                ElseIf Podaci.Rows(0).Item("Kupac") <> 0 And Podaci.Rows(0).Item("BrojR1") = 0 Then
                    FizickiKupac = True
                End If
            End If

            'Ako nije poslovni kupac nego maloprodajni
            If Not PoslovniKupac And Not FizickiKupac Then
                ' The number is joined as BrRacuna-MT-Kasa, so 15, 2 and 1 print "Rn: 15-2-1". The
                ' date then follows on the same open line.
                p.Write(MLString.ml_string(5969, "Rn: ") & Podaci.Rows(0).Item("BrRacuna").ToString & "-" & Podaci.Rows(0).Item("MT").ToString & "-" & Podaci.Rows(0).Item("Kasa").ToString)
                POSDesno(MLString.ml_string(5442, "Datum: ") & Format(Podaci.Rows(0).Item("DatumRacuna"), "dd.MM.yyyy").ToString)
            Else
                ' Print closes the number line here, because the customer layout gives date, time
                ' and due date lines of their own.
                p.Print(MLString.ml_string(5969, "Rn: ") & Podaci.Rows(0).Item("BrRacuna").ToString & "-" & Podaci.Rows(0).Item("MT").ToString & "-" & Podaci.Rows(0).Item("Kasa").ToString)
                p.Write(MLString.ml_string(96, "Datum:"))
                POSDesno(AdrKupac + "," + Format(Podaci.Rows(0).Item("DatumRacuna"), "dd.MM.yyyy"))
                ' Slovenia prints only the time. Otherwise the delivery date repeats DatumRacuna,
                ' and the due date adds maxOdgoda days, so an Odgoda of 15 gives a due date 15
                ' days after the receipt date.
                If mDrzava = Drzave.Slovenija Then
                    p.Write(MLString.ml_string(5986, "Ura:"))
                    POSDesno(Podaci.Rows(0).Item("Sat"))
                Else
                    p.Write(MLString.ml_string(5987, "Sat:"))
                    POSDesno(Podaci.Rows(0).Item("Sat"))
                    p.Write(MLString.ml_string(1628, "Datum isporuke:"))
                    POSDesno(Format(Podaci.Rows(0).Item("DatumRacuna"), "dd.MM.yyyy"))
                    p.Write(MLString.ml_string(5988, "Datum dospijeća:"))
                    POSDesno(Format(Podaci.Rows(0).Item("DatumRacuna").AddDays(maxOdgoda), "dd.MM.yyyy"))
                End If
            End If

            ' A nonzero StornoVezaID links to the receipt being reversed. It is looked up by IDOrg
            ' in RacuniG first, and then by ID in MprGlava when no row is found.
            If Podaci.Rows(0).Item("StornoVezaID") <> 0 Then
                Dim ds As DataTable = Nothing
                ds = SelectResult("Select BrRacuna,MT,Kasa,Datum,DatumRacuna from RacuniG where IDOrg = " & Podaci.Rows(0).Item("StornoVezaID"), , True)
                If ds.Rows.Count = 0 Then ds = SelectResult("Select BrRacuna,MT,Kasa,Datum,DatumRacuna from MPRGlava where ID = " & Podaci.Rows(0).Item("StornoVezaID"), , True)
                If ds.Rows.Count > 0 Then
                    p.Print(MLString.ml_string(5989, "Veza Rn       : ") & ds.Rows(0).Item("BrRacuna") & "-" & ds.Rows(0).Item("MT") & "-" & ds.Rows(0).Item("Kasa"))
                    p.Print(MLString.ml_string(5975, "Fiskalni datum: ") & Format(ds.Rows(0).Item("Datum"), "dd.MM.yyyy HH:mm:ss"))
                    p.Print(MLString.ml_string(5976, "Datum ispisa  : ") & Format(ds.Rows(0).Item("DatumRacuna"), "dd.MM.yyyy"))
                End If
            End If

            Dim dt As DataTable
            ' The LEFT JOIN still returns the receipt row when no operator matches, and ToString
            ' then prints an empty name. The name is written without a line end, so the time can
            ' follow on the same line.
            If myFiskalizirano Then
                If Zakljuceni Then
                    dt = SelectResult(" SELECT Operateri.ImeOperatera  FROM MprGlava LEFT JOIN  Operateri ON MprGlava.Operater = Operateri.ID  where MprGlava.ID = " & IDRačuna, , True)
                Else
                    dt = SelectResult(" SELECT Operateri.ImeOperatera  FROM RacuniG LEFT JOIN  Operateri ON RacuniG.Operater = Operateri.ID  where RacuniG.ID = " & IDRačuna, , True)
                End If
                p.Write(dt.Rows(0).Item("ImeOperatera").ToString)
            Else
                If Zakljuceni Then
                    dt = SelectResult(" SELECT Operateri.ImeOperatera  FROM MprGlava LEFT JOIN  Operateri ON MprGlava.Operater = Operateri.ID  where MprGlava.ID = " & IDRačuna, , True)
                Else
                    dt = SelectResult(" SELECT Operateri.ImeOperatera  FROM RacuniG LEFT JOIN  Operateri ON RacuniG.Operater = Operateri.ID  where RacuniG.ID = " & IDRačuna, , True)
                End If
                p.Write(dt.Rows(0).Item("ImeOperatera").ToString)

            End If
            ' On a fiscalized receipt without a customer, the time completes the operator line.
            ' With a customer the time was already printed above, so p.Print only ends the
            ' operator line. Non-fiscalized receipts always print the time here.
            If myFiskalizirano Then
                If Zakljuceni Then
                    dt = SelectResult(" SELECT MprGlava.Sat, MprGlava.Stol  FROM MprGlava  where MprGlava.ID = " & IDRačuna, , True)
                Else
                    dt = SelectResult(" SELECT RacuniG.Sat, RacuniG.Stol  FROM RacuniG  where RacuniG.ID = " & IDRačuna, , True)
                End If
                If Not PoslovniKupac And Not FizickiKupac Then
                    POSDesno(Format(Convert.ToDateTime(dt.Rows(0).Item("Sat")), "HH:mm:ss").ToString)
                Else
                    p.Print()
                End If
            Else
                If Zakljuceni Then
                    dt = SelectResult(" SELECT MprGlava.Sat, MprGlava.Stol  FROM MprGlava  where MprGlava.ID = " & IDRačuna, , True)
                Else
                    dt = SelectResult(" SELECT RacuniG.Sat, RacuniG.Stol  FROM RacuniG  where RacuniG.ID = " & IDRačuna, , True)
                End If

                POSDesno(Format(Convert.ToDateTime(dt.Rows(0).Item("Sat")), "HH:mm:ss").ToString)
            End If

            ' NazivStola is selected but only Stol is printed.
            If IspisStola Then
                If Zakljuceni Then
                    dt = SelectResult(" SELECT MprGlava.Sat, MprGlava.Stol, MPRGlava.NazivStola  FROM MprGlava  where MprGlava.ID = " & IDRačuna, , True)
                Else
                    dt = SelectResult(" SELECT RacuniG.Sat, RacuniG.Stol, RacuniG.NazivStola  FROM RacuniG  where RacuniG.ID = " & IDRačuna, , True)
                End If

                If Dostava Then
                    ' Delivery numbers are stored in Stol offset by 100000, so Stol 100007 prints
                    ' "Dostava:7".
                    p.Print(MLString.ml_string(5990, "Dostava:") & (dt.Rows(0).Item("Stol") - 100000).ToString)
                Else
                    ' An ordinary table number is printed only for Slovenia, labelled "Miza:".
                    ' Elsewhere nothing is printed for the table.
                    If mDrzava = Drzave.Slovenija Then
                        p.Print(MLString.ml_string(5977, "Miza:") & dt.Rows(0).Item("Stol").ToString)
                    End If
                End If
            End If

            ' The font is reset only after the header lines, so those use whatever font was in
            ' effect before the call.
            p.FontBold = False
            p.FontSize = 10

            Dim UkupnoBodova As Decimal = 0

            'Loyality ispis
            If Zakljuceni Then
                ' The card is matched through the Loyalty column of the receipt and limited to
                ' location mMT. The left join to LoyalityBodovi keeps a card that has no points
                ' row, leaving UkupnoBodova null.
                Podaci = SelectResult("select LoyalityCard.NazivKorisnika, LoyalityCard.AdresaKorisnika, LoyalityCard.PTT, LoyalityCard.Grad,LoyalityCard.OIBKorisnika, LoyalityCard.VrijediDo, LoyalityCard.Napomena, LoyalityBodovi.UkupnoBodova, LoyalityCard.SkupljaBodove,LoyalityCard.RucniOdabir from LoyalityCard inner join MPRGlava on LoyalityCard.Kartica = MPRGlava.Loyalty left join LoyalityBodovi on LoyalityBodovi.Kartica = LoyalityCard.Kartica where MPRGlava.ID = " & IDRačuna & " and MPRGlava.MT = " & mMT, , True)
            Else
                Podaci = SelectResult("select LoyalityCard.NazivKorisnika, LoyalityCard.AdresaKorisnika, LoyalityCard.PTT, LoyalityCard.Grad,LoyalityCard.OIBKorisnika, LoyalityCard.VrijediDo, LoyalityCard.Napomena, LoyalityBodovi.UkupnoBodova, LoyalityCard.SkupljaBodove,LoyalityCard.RucniOdabir from LoyalityCard inner join RacuniG on LoyalityCard.Kartica = RacuniG.Loyalty left join LoyalityBodovi on LoyalityBodovi.Kartica = LoyalityCard.Kartica where RacuniG.ID = " & IDRačuna & " and RacuniG.MT = " & mMT, , True)
            End If
            If Podaci.Rows.Count > 0 Then
                p.Print(MLString.ml_string(5978, "LOYALITY KARTICA:"))
                p.Print(Podaci.Rows(0).Item("NazivKorisnika"))
                ' A card with RucniOdabir set prints only its validity date. Otherwise it prints
                ' the holder's address, postcode with city, and tax number, labelled "DDV ID" for
                ' Slovenia and "OIB" elsewhere.
                If Podaci.Rows(0).Item("RucniOdabir") = True Then
                    If mDrzava = Drzave.Slovenija Then
                        p.Print(MLString.ml_string(5991, "KARTICA VELJA DO: ") & Format(Podaci.Rows(0).Item("VrijediDo"), "dd.MM.yyyy"))
                    Else
                        p.Print(MLString.ml_string(5980, "KARTICA VRIJEDI DO: ") & Format(Podaci.Rows(0).Item("VrijediDo"), "dd.MM.yyyy"))
                    End If
                Else
                    p.Print(Podaci.Rows(0).Item("AdresaKorisnika"))
                    p.Print(Podaci.Rows(0).Item("PTT") & " " & Podaci.Rows(0).Item("Grad"))
                    If mDrzava = Drzave.Slovenija Then
                        p.Print(MLString.ml_string(5981, "DDV ID: ") & Podaci.Rows(0).Item("OIBKorisnika"))
                        p.Print(MLString.ml_string(5991, "KARTICA VELJA DO: ") & Format(Podaci.Rows(0).Item("VrijediDo"), "dd.MM.yyyy"))
                    Else
                        p.Print(MLString.ml_string(5128, "OIB: ") & Podaci.Rows(0).Item("OIBKorisnika"))
                        p.Print(MLString.ml_string(5980, "KARTICA VRIJEDI DO: ") & Format(Podaci.Rows(0).Item("VrijediDo"), "dd.MM.yyyy"))
                    End If
                End If

                ' A null points value becomes 0, so the comparison below works. Points print only
                ' when the total is above 0 and the card has SkupljaBodove set.
                If IsDBNull(Podaci.Rows(0).Item("UkupnoBodova")) Then
                    UkupnoBodova = 0
                Else
                    UkupnoBodova = Podaci.Rows(0).Item("UkupnoBodova")
                End If
                If UkupnoBodova > 0 And Podaci.Rows(0).Item("SkupljaBodove") = True Then
                    If mDrzava = Drzave.Slovenija Then
                        p.Print(MLString.ml_string(5992, "SKUPAJ TOČKIH: ") & Podaci.Rows(0).Item("UkupnoBodova"))
                    Else
                        p.Print(MLString.ml_string(5983, "UKUPNO SAKUPLJENIH BODOVA: ") & Podaci.Rows(0).Item("UkupnoBodova"))
                    End If
                End If

            End If


            'Repka ispis
            Podaci = SelectResult(" Select RepkaKartice.Ime, RepkaKartice.VrijediDo  from RepkaKartice  inner join RacuniP on RepkaKartice.Sifra = RacuniP.Sifra  where RacuniP.ID = " & IDRačuna, , True)
            ' The card is found by joining the receipt items RacuniP on Sifra where RacuniP.ID
            ' equals IDRačuna. Only the first matching row is printed.
            If Podaci.Rows.Count > 0 Then
                p.Print(MLString.ml_string(5984, "KARTICA:"))
                p.Print(Podaci.Rows(0).Item("Ime"))
                If mDrzava = Drzave.Slovenija Then
                    p.Print(MLString.ml_string(5991, "KARTICA VELJA DO: ") & Format(Podaci.Rows(0).Item("VrijediDo"), "dd.MM.yyyy"))
                Else
                    p.Print(MLString.ml_string(5980, "KARTICA VRIJEDI DO: ") & Format(Podaci.Rows(0).Item("VrijediDo"), "dd.MM.yyyy"))
                End If
            End If


            ' The LEFT JOIN keeps the receipt row when no driver matches, so the label still
            ' prints with an empty or null name.
            If Dostava Then
                If Zakljuceni Then
                    dt = SelectResult(" SELECT Dostavljaci.Ime  FROM MprGlava LEFT JOIN  Dostavljaci ON MprGlava.Dostavljac = Dostavljaci.ID  where MprGlava.ID = " & IDRačuna, , True)
                Else
                    dt = SelectResult(" SELECT Dostavljaci.Ime  FROM RacuniG LEFT JOIN  Dostavljaci ON RacuniG.Dostavljac = Dostavljaci.ID  where RacuniG.ID = " & IDRačuna, , True)
                End If
                p.Print(MLString.ml_string(5993, "Dostavljač: ") & dt.Rows(0).Item("Ime"))
            End If

            dt = Nothing

            ' A closing separator ends the header before the caller prints the item lines.
            POSCrtaWIN()

        Catch ex As Exception
            ' Any failing query or conversion stops the rest of the header. The error is shown and
            ' not rethrown, so the caller carries on printing.
            DevExpress.XtraEditors.XtraMessageBox.Show("GREŠKA (PodaciRačuna)" & vbCrLf & ex.Message, "Greška", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

End Module
