Partial Module modSmartOffice

    ''' <summary>
    ''' Document kinds of DatumZakljDok: 1 receipt, 2 transfer in, 3 production, 4 return, 5
    ''' write-off, 6 transfer out, 7 calculation, 8 wholesale invoice.
    ''' </summary>
    Public Enum FIN_VarijablaDocID
        KALKULACIJE = 7
    End Enum

    ''' <summary>
    ''' Operator options checked by DozvolaOK (OpcijeSOSP.IDOpcije, see modUpdate_opcijeSOSP).
    ''' </summary>
    Public Enum gUserDozvole
        MjestaTroskaNovo = 11
        MjestaTroskaPromjeni = 12
    End Enum

    ''' <summary>
    ''' Operator options checked by DozvolaOK (OpcijeSOSP.IDOpcije, see modUpdate_opcijeSOSP).
    ''' </summary>
    Public Enum TipDozvole
        RekapitulacijaRacunaPoNaplatnomMjestu = 172
        PromjenaKupcaNaRacunu = 351
    End Enum

    ''' <summary>
    ''' Table numbers of KopirajMaticnePodatkeUDrugeBaze.
    ''' </summary>
    Public Enum MaticniBrojevi
        Adresar = 3
    End Enum

    ''' <summary>
    ''' Table numbers of KopirajMaticnePodatkeUDrugeBaze.
    ''' </summary>
    Public Enum CBMaticni
        IdentArtikli = 6
    End Enum

    ''' <summary>
    ''' Table numbers of KopirajMaticnePodatkeUDrugeBaze.
    ''' </summary>
    Public Enum WEBSTRANTYPE
        FinTroskovi = 14
    End Enum

    ''' <summary>
    ''' Splits one line of a retail sale into its financial parts. Cijena is the gross unit price
    ''' (MPC, packaging included), Popust the line discount and PopustRacuna the invoice discount in
    ''' percent. The net base is Kolicina*(Cijena-Ambalaza), less both discounts, divided by 1 +
    ''' (PDV rate + PP rate)/100 (as frmAzurirajMPRPorezi computes it); each tax is base*rate/100.
    ''' Outside the VAT system (UsustavuPDV False) the PDV rate is not in the price, and BezPoreza
    ''' takes no tax at all. For example, 2 at 12.50 with 0.50 packaging, 10 % and 5 % off and 25 %
    ''' PDV give VPC 9.60, VPV 19.20, Osnovica 16.416 and IznosPDV 4.104. Zaokruzi rounds the
    ''' amounts to 2 places, as they are stored. The one row holds VPC, VPV, Osnovica, IznosPDV and
    ''' IznosPP.
    ''' </summary>
    Public Function mIzracunajFinParametre(ByVal Kolicina As Decimal, ByVal Cijena As Decimal, ByVal Ambalaza As Decimal, _
                                           ByVal StopaPDV As Decimal, ByVal StopaPP As Decimal, ByVal Popust As Decimal, _
                                           ByVal PopustRacuna As Decimal, ByVal UsustavuPDV As Boolean, ByVal BezPoreza As Boolean, _
                                           Optional ByVal Zaokruzi As Boolean = False) As DataTable
        If BezPoreza Then
            StopaPDV = 0
            StopaPP = 0
        ElseIf Not UsustavuPDV Then
            StopaPDV = 0
        End If

        Dim VPC As Decimal = (Cijena - Ambalaza) / (1 + (StopaPDV + StopaPP) / 100)
        Dim VPV As Decimal = VPC * Kolicina
        Dim Osnovica As Decimal = VPV * (1 - Popust / 100) * (1 - PopustRacuna / 100)
        Dim IznosPDV As Decimal = Osnovica * StopaPDV / 100
        Dim IznosPP As Decimal = Osnovica * StopaPP / 100

        If Zaokruzi Then
            VPV = Math.Round(VPV, 2)
            Osnovica = Math.Round(Osnovica, 2)
            IznosPDV = Math.Round(IznosPDV, 2)
            IznosPP = Math.Round(IznosPP, 2)
        End If

        Dim dt As New DataTable("FinParametri")
        For Each Naziv As String In New String() {"VPC", "VPV", "Osnovica", "IznosPDV", "IznosPP"}
            dt.Columns.Add(Naziv, GetType(Decimal))
        Next
        dt.Rows.Add(VPC, VPV, Osnovica, IznosPDV, IznosPP)
        Return dt
    End Function

End Module
