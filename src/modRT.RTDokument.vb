Partial Module modRT

    ''' <summary>
    ''' The kinds of document whose items frmInventuraSKasa shows, as the opening screens set them in
    ''' RTVrstaDokumenta (frmInventuraUnos 0 and 7, frmInventuraUskladjenjeUGO 1, frmPrimkaTrg 2,
    ''' frmMedjuskladisnicaTrg 3 and 4, the returns 5, the write-offs 6).
    ''' </summary>
    Public Enum RTDokument
        Inventura = 0
        InventuraUskladjenje = 1
        Primka = 2
        MedjuskladisnicaUlaz = 3
        MedjuskladisnicaIzlaz = 4
        Povratnica = 5
        Otpis = 6
        InventuraSBrivovik = 7
    End Enum

    ''' <summary>
    ''' The same document kinds under the names the printout of frmInventuraSKasa uses.
    ''' </summary>
    Public Enum enuDokumentRT
        INVENTURA = RTDokument.Inventura
        INVENTURAUSKLADJENJE = RTDokument.InventuraUskladjenje
        PRIMKA = RTDokument.Primka
        MEDJUSKLADISNICAUL = RTDokument.MedjuskladisnicaUlaz
        MEDJUSKLADISNICAIZ = RTDokument.MedjuskladisnicaIzlaz
        POVRAT = RTDokument.Povratnica
        OTPISRTS = RTDokument.Otpis
        INVENTURASKASE = RTDokument.InventuraSBrivovik
    End Enum

End Module
