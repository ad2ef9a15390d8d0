Option Strict Off
Option Explicit On

Partial Public Class RenveRiaDataSet
    Inherits Global.System.Data.DataSet
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Friend Overloads Sub InitVars(ByVal initTable As Boolean)
        Me.tableKalkulacijeGrid = CType(MyBase.Tables("KalkulacijeGrid"),KalkulacijeGridDataTable)
        If (initTable = true) Then
            If (Not (Me.tableKalkulacijeGrid) Is Nothing) Then
                Me.tableKalkulacijeGrid.InitVars
            End If
        End If
        Me.tablePrimkeGrid = CType(MyBase.Tables("PrimkeGrid"),PrimkeGridDataTable)
        If (initTable = true) Then
            If (Not (Me.tablePrimkeGrid) Is Nothing) Then
                Me.tablePrimkeGrid.InitVars
            End If
        End If
        Me.tableMedjuSkl = CType(MyBase.Tables("MedjuSkl"),MedjuSklDataTable)
        If (initTable = true) Then
            If (Not (Me.tableMedjuSkl) Is Nothing) Then
                Me.tableMedjuSkl.InitVars
            End If
        End If
        Me.tablePovratnice = CType(MyBase.Tables("Povratnice"),PovratniceDataTable)
        If (initTable = true) Then
            If (Not (Me.tablePovratnice) Is Nothing) Then
                Me.tablePovratnice.InitVars
            End If
        End If
        Me.tableOtpis = CType(MyBase.Tables("Otpis"),OtpisDataTable)
        If (initTable = true) Then
            If (Not (Me.tableOtpis) Is Nothing) Then
                Me.tableOtpis.InitVars
            End If
        End If
        Me.tableInventura = CType(MyBase.Tables("Inventura"),InventuraDataTable)
        If (initTable = true) Then
            If (Not (Me.tableInventura) Is Nothing) Then
                Me.tableInventura.InitVars
            End If
        End If
        Me.tableDTSkladisnaKartica = CType(MyBase.Tables("DTSkladisnaKartica"),DTSkladisnaKarticaDataTable)
        If (initTable = true) Then
            If (Not (Me.tableDTSkladisnaKartica) Is Nothing) Then
                Me.tableDTSkladisnaKartica.InitVars
            End If
        End If
        Me.tableFinPregled = CType(MyBase.Tables("FinPregled"),FinPregledDataTable)
        If (initTable = true) Then
            If (Not (Me.tableFinPregled) Is Nothing) Then
                Me.tableFinPregled.InitVars
            End If
        End If
        Me.tableNormativi = CType(MyBase.Tables("Normativi"),NormativiDataTable)
        If (initTable = true) Then
            If (Not (Me.tableNormativi) Is Nothing) Then
                Me.tableNormativi.InitVars
            End If
        End If
        Me.tableProizvodnjaS = CType(MyBase.Tables("ProizvodnjaS"),ProizvodnjaSDataTable)
        If (initTable = true) Then
            If (Not (Me.tableProizvodnjaS) Is Nothing) Then
                Me.tableProizvodnjaS.InitVars
            End If
        End If
        Me.tablePristigliPodaci = CType(MyBase.Tables("PristigliPodaci"),PristigliPodaciDataTable)
        If (initTable = true) Then
            If (Not (Me.tablePristigliPodaci) Is Nothing) Then
                Me.tablePristigliPodaci.InitVars
            End If
        End If
        Me.tableArtBezKalk = CType(MyBase.Tables("ArtBezKalk"),ArtBezKalkDataTable)
        If (initTable = true) Then
            If (Not (Me.tableArtBezKalk) Is Nothing) Then
                Me.tableArtBezKalk.InitVars
            End If
        End If
        Me.tableKalkPoDobav = CType(MyBase.Tables("KalkPoDobav"),KalkPoDobavDataTable)
        If (initTable = true) Then
            If (Not (Me.tableKalkPoDobav) Is Nothing) Then
                Me.tableKalkPoDobav.InitVars
            End If
        End If
        Me.tableInventuraSKasa = CType(MyBase.Tables("InventuraSKasa"),InventuraSKasaDataTable)
        If (initTable = true) Then
            If (Not (Me.tableInventuraSKasa) Is Nothing) Then
                Me.tableInventuraSKasa.InitVars
            End If
        End If
        Me.tableDeklaracije = CType(MyBase.Tables("Deklaracije"),DeklaracijeDataTable)
        If (initTable = true) Then
            If (Not (Me.tableDeklaracije) Is Nothing) Then
                Me.tableDeklaracije.InitVars
            End If
        End If
        Me.tableIspisCjenika = CType(MyBase.Tables("IspisCjenika"),IspisCjenikaDataTable)
        If (initTable = true) Then
            If (Not (Me.tableIspisCjenika) Is Nothing) Then
                Me.tableIspisCjenika.InitVars
            End If
        End If
        Me.tableKalkulacijeArtikla = CType(MyBase.Tables("KalkulacijeArtikla"),KalkulacijeArtiklaDataTable)
        If (initTable = true) Then
            If (Not (Me.tableKalkulacijeArtikla) Is Nothing) Then
                Me.tableKalkulacijeArtikla.InitVars
            End If
        End If
        Me.tableZapisnik = CType(MyBase.Tables("Zapisnik"),ZapisnikDataTable)
        If (initTable = true) Then
            If (Not (Me.tableZapisnik) Is Nothing) Then
                Me.tableZapisnik.InitVars
            End If
        End If
        Me.tablePrikazDokumenta = CType(MyBase.Tables("PrikazDokumenta"),PrikazDokumentaDataTable)
        If (initTable = true) Then
            If (Not (Me.tablePrikazDokumenta) Is Nothing) Then
                Me.tablePrikazDokumenta.InitVars
            End If
        End If
        Me.tableŠifreZaVage = CType(MyBase.Tables("ŠifreZaVage"),ŠifreZaVageDataTable)
        If (initTable = true) Then
            If (Not (Me.tableŠifreZaVage) Is Nothing) Then
                Me.tableŠifreZaVage.InitVars
            End If
        End If
        Me.tableKnjigaPopisa = CType(MyBase.Tables("KnjigaPopisa"),KnjigaPopisaDataTable)
        If (initTable = true) Then
            If (Not (Me.tableKnjigaPopisa) Is Nothing) Then
                Me.tableKnjigaPopisa.InitVars
            End If
        End If
        Me.tablePregledPrimki = CType(MyBase.Tables("PregledPrimki"),PregledPrimkiDataTable)
        If (initTable = true) Then
            If (Not (Me.tablePregledPrimki) Is Nothing) Then
                Me.tablePregledPrimki.InitVars
            End If
        End If
        Me.tableSpajanjeRacunaDobavljacaP = CType(MyBase.Tables("SpajanjeRacunaDobavljacaP"),SpajanjeRacunaDobavljacaPDataTable)
        If (initTable = true) Then
            If (Not (Me.tableSpajanjeRacunaDobavljacaP) Is Nothing) Then
                Me.tableSpajanjeRacunaDobavljacaP.InitVars
            End If
        End If
        Me.tableFakture = CType(MyBase.Tables("Fakture"),FaktureDataTable)
        If (initTable = true) Then
            If (Not (Me.tableFakture) Is Nothing) Then
                Me.tableFakture.InitVars
            End If
        End If
        Me.tableUlazniRacuni = CType(MyBase.Tables("UlazniRacuni"),UlazniRacuniDataTable)
        If (initTable = true) Then
            If (Not (Me.tableUlazniRacuni) Is Nothing) Then
                Me.tableUlazniRacuni.InitVars
            End If
        End If
        Me.tablePregledPovrata = CType(MyBase.Tables("PregledPovrata"),PregledPovrataDataTable)
        If (initTable = true) Then
            If (Not (Me.tablePregledPovrata) Is Nothing) Then
                Me.tablePregledPovrata.InitVars
            End If
        End If
        Me.tablePregledOtpisa = CType(MyBase.Tables("PregledOtpisa"),PregledOtpisaDataTable)
        If (initTable = true) Then
            If (Not (Me.tablePregledOtpisa) Is Nothing) Then
                Me.tablePregledOtpisa.InitVars
            End If
        End If
        Me.tablePregledMS = CType(MyBase.Tables("PregledMS"),PregledMSDataTable)
        If (initTable = true) Then
            If (Not (Me.tablePregledMS) Is Nothing) Then
                Me.tablePregledMS.InitVars
            End If
        End If
        Me.tablePregledZalihaFin = CType(MyBase.Tables("PregledZalihaFin"),PregledZalihaFinDataTable)
        If (initTable = true) Then
            If (Not (Me.tablePregledZalihaFin) Is Nothing) Then
                Me.tablePregledZalihaFin.InitVars
            End If
        End If
        Me.tablePregledFinDokumenti = CType(MyBase.Tables("PregledFinDokumenti"),PregledFinDokumentiDataTable)
        If (initTable = true) Then
            If (Not (Me.tablePregledFinDokumenti) Is Nothing) Then
                Me.tablePregledFinDokumenti.InitVars
            End If
        End If
        Me.tablePregledFinMPRZakljuceno = CType(MyBase.Tables("PregledFinMPRZakljuceno"),PregledFinMPRZakljucenoDataTable)
        If (initTable = true) Then
            If (Not (Me.tablePregledFinMPRZakljuceno) Is Nothing) Then
                Me.tablePregledFinMPRZakljuceno.InitVars
            End If
        End If
        Me.tableInventuraUskladjenje = CType(MyBase.Tables("InventuraUskladjenje"),InventuraUskladjenjeDataTable)
        If (initTable = true) Then
            If (Not (Me.tableInventuraUskladjenje) Is Nothing) Then
                Me.tableInventuraUskladjenje.InitVars
            End If
        End If
        Me.tableInventuraPorez = CType(MyBase.Tables("InventuraPorez"),InventuraPorezDataTable)
        If (initTable = true) Then
            If (Not (Me.tableInventuraPorez) Is Nothing) Then
                Me.tableInventuraPorez.InitVars
            End If
        End If
        Me.tableArtikli = CType(MyBase.Tables("Artikli"),ArtikliDataTable)
        If (initTable = true) Then
            If (Not (Me.tableArtikli) Is Nothing) Then
                Me.tableArtikli.InitVars
            End If
        End If
        Me.tablePrimkeUGO = CType(MyBase.Tables("PrimkeUGO"),PrimkeUGODataTable)
        If (initTable = true) Then
            If (Not (Me.tablePrimkeUGO) Is Nothing) Then
                Me.tablePrimkeUGO.InitVars
            End If
        End If
        Me.tableGrupeOpcijaGastroArtikala = CType(MyBase.Tables("GrupeOpcijaGastroArtikala"),GrupeOpcijaGastroArtikalaDataTable)
        If (initTable = true) Then
            If (Not (Me.tableGrupeOpcijaGastroArtikala) Is Nothing) Then
                Me.tableGrupeOpcijaGastroArtikala.InitVars
            End If
        End If
        Me.tableOpcijeGastroArtikala = CType(MyBase.Tables("OpcijeGastroArtikala"),OpcijeGastroArtikalaDataTable)
        If (initTable = true) Then
            If (Not (Me.tableOpcijeGastroArtikala) Is Nothing) Then
                Me.tableOpcijeGastroArtikala.InitVars
            End If
        End If
        Me.tableGrupeIdentifikatora = CType(MyBase.Tables("GrupeIdentifikatora"),GrupeIdentifikatoraDataTable)
        If (initTable = true) Then
            If (Not (Me.tableGrupeIdentifikatora) Is Nothing) Then
                Me.tableGrupeIdentifikatora.InitVars
            End If
        End If
        Me.tableIdentifikatori = CType(MyBase.Tables("Identifikatori"),IdentifikatoriDataTable)
        If (initTable = true) Then
            If (Not (Me.tableIdentifikatori) Is Nothing) Then
                Me.tableIdentifikatori.InitVars
            End If
        End If
        Me.tableCjenik = CType(MyBase.Tables("Cjenik"),CjenikDataTable)
        If (initTable = true) Then
            If (Not (Me.tableCjenik) Is Nothing) Then
                Me.tableCjenik.InitVars
            End If
        End If
        Me.tableBrivovik = CType(MyBase.Tables("Brivovik"),BrivovikDataTable)
        If (initTable = true) Then
            If (Not (Me.tableBrivovik) Is Nothing) Then
                Me.tableBrivovik.InitVars
            End If
        End If
        Me.tablePorezPDV = CType(MyBase.Tables("PorezPDV"),PorezPDVDataTable)
        If (initTable = true) Then
            If (Not (Me.tablePorezPDV) Is Nothing) Then
                Me.tablePorezPDV.InitVars
            End If
        End If
        Me.tablePoreziPP = CType(MyBase.Tables("PoreziPP"),PoreziPPDataTable)
        If (initTable = true) Then
            If (Not (Me.tablePoreziPP) Is Nothing) Then
                Me.tablePoreziPP.InitVars
            End If
        End If
        Me.tableMTPP = CType(MyBase.Tables("MTPP"),MTPPDataTable)
        If (initTable = true) Then
            If (Not (Me.tableMTPP) Is Nothing) Then
                Me.tableMTPP.InitVars
            End If
        End If
        Me.tableMT = CType(MyBase.Tables("MT"),MTDataTable)
        If (initTable = true) Then
            If (Not (Me.tableMT) Is Nothing) Then
                Me.tableMT.InitVars
            End If
        End If
        Me.tableOperateri = CType(MyBase.Tables("Operateri"),OperateriDataTable)
        If (initTable = true) Then
            If (Not (Me.tableOperateri) Is Nothing) Then
                Me.tableOperateri.InitVars
            End If
        End If
        Me.tableVrstePlacanja = CType(MyBase.Tables("VrstePlacanja"),VrstePlacanjaDataTable)
        If (initTable = true) Then
            If (Not (Me.tableVrstePlacanja) Is Nothing) Then
                Me.tableVrstePlacanja.InitVars
            End If
        End If
        Me.tablePOSPrinteri = CType(MyBase.Tables("POSPrinteri"),POSPrinteriDataTable)
        If (initTable = true) Then
            If (Not (Me.tablePOSPrinteri) Is Nothing) Then
                Me.tablePOSPrinteri.InitVars
            End If
        End If
        Me.tableJMJ = CType(MyBase.Tables("JMJ"),JMJDataTable)
        If (initTable = true) Then
            If (Not (Me.tableJMJ) Is Nothing) Then
                Me.tableJMJ.InitVars
            End If
        End If
        Me.tablePregledRobno = CType(MyBase.Tables("PregledRobno"),PregledRobnoDataTable)
        If (initTable = true) Then
            If (Not (Me.tablePregledRobno) Is Nothing) Then
                Me.tablePregledRobno.InitVars
            End If
        End If
        Me.tableOdjeli = CType(MyBase.Tables("Odjeli"),OdjeliDataTable)
        If (initTable = true) Then
            If (Not (Me.tableOdjeli) Is Nothing) Then
                Me.tableOdjeli.InitVars
            End If
        End If
        Me.tableExportImport = CType(MyBase.Tables("ExportImport"),ExportImportDataTable)
        If (initTable = true) Then
            If (Not (Me.tableExportImport) Is Nothing) Then
                Me.tableExportImport.InitVars
            End If
        End If
        Me.tableDeklaracijeZapisnik = CType(MyBase.Tables("DeklaracijeZapisnik"),DeklaracijeZapisnikDataTable)
        If (initTable = true) Then
            If (Not (Me.tableDeklaracijeZapisnik) Is Nothing) Then
                Me.tableDeklaracijeZapisnik.InitVars
            End If
        End If
        Me.tablePovratUGO = CType(MyBase.Tables("PovratUGO"),PovratUGODataTable)
        If (initTable = true) Then
            If (Not (Me.tablePovratUGO) Is Nothing) Then
                Me.tablePovratUGO.InitVars
            End If
        End If
        Me.tableOtpisUGO = CType(MyBase.Tables("OtpisUGO"),OtpisUGODataTable)
        If (initTable = true) Then
            If (Not (Me.tableOtpisUGO) Is Nothing) Then
                Me.tableOtpisUGO.InitVars
            End If
        End If
        Me.tableOtpisUGOProdajniArtikli = CType(MyBase.Tables("OtpisUGOProdajniArtikli"),OtpisUGOProdajniArtikliDataTable)
        If (initTable = true) Then
            If (Not (Me.tableOtpisUGOProdajniArtikli) Is Nothing) Then
                Me.tableOtpisUGOProdajniArtikli.InitVars
            End If
        End If
        Me.tableNormativiProizvodnja = CType(MyBase.Tables("NormativiProizvodnja"),NormativiProizvodnjaDataTable)
        If (initTable = true) Then
            If (Not (Me.tableNormativiProizvodnja) Is Nothing) Then
                Me.tableNormativiProizvodnja.InitVars
            End If
        End If
        Me.tableDBPolja = CType(MyBase.Tables("DBPolja"),DBPoljaDataTable)
        If (initTable = true) Then
            If (Not (Me.tableDBPolja) Is Nothing) Then
                Me.tableDBPolja.InitVars
            End If
        End If
        Me.tableInventuraUGO = CType(MyBase.Tables("InventuraUGO"),InventuraUGODataTable)
        If (initTable = true) Then
            If (Not (Me.tableInventuraUGO) Is Nothing) Then
                Me.tableInventuraUGO.InitVars
            End If
        End If
        Me.tableMenuDesigner = CType(MyBase.Tables("MenuDesigner"),MenuDesignerDataTable)
        If (initTable = true) Then
            If (Not (Me.tableMenuDesigner) Is Nothing) Then
                Me.tableMenuDesigner.InitVars
            End If
        End If
        Me.tablePristigliCjenik = CType(MyBase.Tables("PristigliCjenik"),PristigliCjenikDataTable)
        If (initTable = true) Then
            If (Not (Me.tablePristigliCjenik) Is Nothing) Then
                Me.tablePristigliCjenik.InitVars
            End If
        End If
        Me.tablePregledPoNaplMjestu = CType(MyBase.Tables("PregledPoNaplMjestu"),PregledPoNaplMjestuDataTable)
        If (initTable = true) Then
            If (Not (Me.tablePregledPoNaplMjestu) Is Nothing) Then
                Me.tablePregledPoNaplMjestu.InitVars
            End If
        End If
        Me.tablePregledObracunaBlagajne = CType(MyBase.Tables("PregledObracunaBlagajne"),PregledObracunaBlagajneDataTable)
        If (initTable = true) Then
            If (Not (Me.tablePregledObracunaBlagajne) Is Nothing) Then
                Me.tablePregledObracunaBlagajne.InitVars
            End If
        End If
        Me.tableFinPregled2 = CType(MyBase.Tables("FinPregled2"),FinPregled2DataTable)
        If (initTable = true) Then
            If (Not (Me.tableFinPregled2) Is Nothing) Then
                Me.tableFinPregled2.InitVars
            End If
        End If
        Me.tablePregledKonzumacija = CType(MyBase.Tables("PregledKonzumacija"),PregledKonzumacijaDataTable)
        If (initTable = true) Then
            If (Not (Me.tablePregledKonzumacija) Is Nothing) Then
                Me.tablePregledKonzumacija.InitVars
            End If
        End If
        Me.tableAdresarE = CType(MyBase.Tables("AdresarE"),AdresarEDataTable)
        If (initTable = true) Then
            If (Not (Me.tableAdresarE) Is Nothing) Then
                Me.tableAdresarE.InitVars
            End If
        End If
        Me.tableDeklaIzKalk2 = CType(MyBase.Tables("DeklaIzKalk2"),DeklaIzKalk2DataTable)
        If (initTable = true) Then
            If (Not (Me.tableDeklaIzKalk2) Is Nothing) Then
                Me.tableDeklaIzKalk2.InitVars
            End If
        End If
        Me.tableEAN = CType(MyBase.Tables("EAN"),EANDataTable)
        If (initTable = true) Then
            If (Not (Me.tableEAN) Is Nothing) Then
                Me.tableEAN.InitVars
            End If
        End If
        Me.tablePregledPoSatima1 = CType(MyBase.Tables("PregledPoSatima1"),PregledPoSatima1DataTable)
        If (initTable = true) Then
            If (Not (Me.tablePregledPoSatima1) Is Nothing) Then
                Me.tablePregledPoSatima1.InitVars
            End If
        End If
        Me.tableFaktura_Porezi = CType(MyBase.Tables("Faktura_Porezi"),Faktura_PoreziDataTable)
        If (initTable = true) Then
            If (Not (Me.tableFaktura_Porezi) Is Nothing) Then
                Me.tableFaktura_Porezi.InitVars
            End If
        End If
        Me.tableKalkulacije = CType(MyBase.Tables("Kalkulacije"),KalkulacijeDataTable)
        If (initTable = true) Then
            If (Not (Me.tableKalkulacije) Is Nothing) Then
                Me.tableKalkulacije.InitVars
            End If
        End If
        Me.tablePregledUskladjenjaZaliha = CType(MyBase.Tables("PregledUskladjenjaZaliha"),PregledUskladjenjaZalihaDataTable)
        If (initTable = true) Then
            If (Not (Me.tablePregledUskladjenjaZaliha) Is Nothing) Then
                Me.tablePregledUskladjenjaZaliha.InitVars
            End If
        End If
        Me.tablePregledVirmana = CType(MyBase.Tables("PregledVirmana"),PregledVirmanaDataTable)
        If (initTable = true) Then
            If (Not (Me.tablePregledVirmana) Is Nothing) Then
                Me.tablePregledVirmana.InitVars
            End If
        End If
        Me.tableKalkulacijaNormativa = CType(MyBase.Tables("KalkulacijaNormativa"),KalkulacijaNormativaDataTable)
        If (initTable = true) Then
            If (Not (Me.tableKalkulacijaNormativa) Is Nothing) Then
                Me.tableKalkulacijaNormativa.InitVars
            End If
        End If
        Me.tableDnevnaPonuda = CType(MyBase.Tables("DnevnaPonuda"),DnevnaPonudaDataTable)
        If (initTable = true) Then
            If (Not (Me.tableDnevnaPonuda) Is Nothing) Then
                Me.tableDnevnaPonuda.InitVars
            End If
        End If
        Me.tableArtikliRazlike = CType(MyBase.Tables("ArtikliRazlike"),ArtikliRazlikeDataTable)
        If (initTable = true) Then
            If (Not (Me.tableArtikliRazlike) Is Nothing) Then
                Me.tableArtikliRazlike.InitVars
            End If
        End If
        Me.tableTMPNoviArtikli = CType(MyBase.Tables("TMPNoviArtikli"),TMPNoviArtikliDataTable)
        If (initTable = true) Then
            If (Not (Me.tableTMPNoviArtikli) Is Nothing) Then
                Me.tableTMPNoviArtikli.InitVars
            End If
        End If
        Me.tableKalkulacijeProizv = CType(MyBase.Tables("KalkulacijeProizv"),KalkulacijeProizvDataTable)
        If (initTable = true) Then
            If (Not (Me.tableKalkulacijeProizv) Is Nothing) Then
                Me.tableKalkulacijeProizv.InitVars
            End If
        End If
        Me.tableOtpremnica = CType(MyBase.Tables("Otpremnica"),OtpremnicaDataTable)
        If (initTable = true) Then
            If (Not (Me.tableOtpremnica) Is Nothing) Then
                Me.tableOtpremnica.InitVars
            End If
        End If
        Me.tableGraf = CType(MyBase.Tables("Graf"),GrafDataTable)
        If (initTable = true) Then
            If (Not (Me.tableGraf) Is Nothing) Then
                Me.tableGraf.InitVars
            End If
        End If
    End Sub
    
End Class
