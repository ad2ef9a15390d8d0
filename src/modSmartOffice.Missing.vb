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

End Module
