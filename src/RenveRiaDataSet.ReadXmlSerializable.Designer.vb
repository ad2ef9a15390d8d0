Partial Public Class RenveRiaDataSet
    Inherits Global.System.Data.DataSet
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property EAN() As EANDataTable
        Get
            Return Me.tableEAN
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property PregledPoSatima1() As PregledPoSatima1DataTable
        Get
            Return Me.tablePregledPoSatima1
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property Faktura_Porezi() As Faktura_PoreziDataTable
        Get
            Return Me.tableFaktura_Porezi
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property Kalkulacije() As KalkulacijeDataTable
        Get
            Return Me.tableKalkulacije
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property PregledUskladjenjaZaliha() As PregledUskladjenjaZalihaDataTable
        Get
            Return Me.tablePregledUskladjenjaZaliha
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property PregledVirmana() As PregledVirmanaDataTable
        Get
            Return Me.tablePregledVirmana
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property KalkulacijaNormativa() As KalkulacijaNormativaDataTable
        Get
            Return Me.tableKalkulacijaNormativa
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property DnevnaPonuda() As DnevnaPonudaDataTable
        Get
            Return Me.tableDnevnaPonuda
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property ArtikliRazlike() As ArtikliRazlikeDataTable
        Get
            Return Me.tableArtikliRazlike
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property TMPNoviArtikli() As TMPNoviArtikliDataTable
        Get
            Return Me.tableTMPNoviArtikli
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property KalkulacijeProizv() As KalkulacijeProizvDataTable
        Get
            Return Me.tableKalkulacijeProizv
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property Otpremnica() As OtpremnicaDataTable
        Get
            Return Me.tableOtpremnica
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property Graf() As GrafDataTable
        Get
            Return Me.tableGraf
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.BrowsableAttribute(true),  _
     Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Visible)>  _
    Public Overrides Property SchemaSerializationMode() As Global.System.Data.SchemaSerializationMode
        Get
            Return Me._schemaSerializationMode
        End Get
        Set
            Me._schemaSerializationMode = value
        End Set
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public Shadows ReadOnly Property Tables() As Global.System.Data.DataTableCollection
        Get
            Return MyBase.Tables
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
     Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public Shadows ReadOnly Property Relations() As Global.System.Data.DataRelationCollection
        Get
            Return MyBase.Relations
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Protected Overrides Sub InitializeDerivedDataSet()
        Me.BeginInit
        Me.InitClass
        Me.EndInit
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Public Overrides Function Clone() As Global.System.Data.DataSet
        Dim cln As RenveRiaDataSet = CType(MyBase.Clone,RenveRiaDataSet)
        cln.InitVars
        cln.SchemaSerializationMode = Me.SchemaSerializationMode
        Return cln
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Protected Overrides Function ShouldSerializeTables() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Protected Overrides Function ShouldSerializeRelations() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Protected Overrides Sub ReadXmlSerializable(ByVal reader As Global.System.Xml.XmlReader)
        If (Me.DetermineSchemaSerializationMode(reader) = Global.System.Data.SchemaSerializationMode.IncludeSchema) Then
            Me.Reset
            Dim ds As Global.System.Data.DataSet = New Global.System.Data.DataSet()
            ds.ReadXml(reader)
            If (Not (ds.Tables("KalkulacijeGrid")) Is Nothing) Then
                MyBase.Tables.Add(New KalkulacijeGridDataTable(ds.Tables("KalkulacijeGrid")))
            End If
            If (Not (ds.Tables("PrimkeGrid")) Is Nothing) Then
                MyBase.Tables.Add(New PrimkeGridDataTable(ds.Tables("PrimkeGrid")))
            End If
            If (Not (ds.Tables("MedjuSkl")) Is Nothing) Then
                MyBase.Tables.Add(New MedjuSklDataTable(ds.Tables("MedjuSkl")))
            End If
            If (Not (ds.Tables("Povratnice")) Is Nothing) Then
                MyBase.Tables.Add(New PovratniceDataTable(ds.Tables("Povratnice")))
            End If
            If (Not (ds.Tables("Otpis")) Is Nothing) Then
                MyBase.Tables.Add(New OtpisDataTable(ds.Tables("Otpis")))
            End If
            If (Not (ds.Tables("Inventura")) Is Nothing) Then
                MyBase.Tables.Add(New InventuraDataTable(ds.Tables("Inventura")))
            End If
            If (Not (ds.Tables("DTSkladisnaKartica")) Is Nothing) Then
                MyBase.Tables.Add(New DTSkladisnaKarticaDataTable(ds.Tables("DTSkladisnaKartica")))
            End If
            If (Not (ds.Tables("FinPregled")) Is Nothing) Then
                MyBase.Tables.Add(New FinPregledDataTable(ds.Tables("FinPregled")))
            End If
            If (Not (ds.Tables("Normativi")) Is Nothing) Then
                MyBase.Tables.Add(New NormativiDataTable(ds.Tables("Normativi")))
            End If
            If (Not (ds.Tables("ProizvodnjaS")) Is Nothing) Then
                MyBase.Tables.Add(New ProizvodnjaSDataTable(ds.Tables("ProizvodnjaS")))
            End If
            If (Not (ds.Tables("PristigliPodaci")) Is Nothing) Then
                MyBase.Tables.Add(New PristigliPodaciDataTable(ds.Tables("PristigliPodaci")))
            End If
            If (Not (ds.Tables("ArtBezKalk")) Is Nothing) Then
                MyBase.Tables.Add(New ArtBezKalkDataTable(ds.Tables("ArtBezKalk")))
            End If
            If (Not (ds.Tables("KalkPoDobav")) Is Nothing) Then
                MyBase.Tables.Add(New KalkPoDobavDataTable(ds.Tables("KalkPoDobav")))
            End If
            If (Not (ds.Tables("InventuraSKasa")) Is Nothing) Then
                MyBase.Tables.Add(New InventuraSKasaDataTable(ds.Tables("InventuraSKasa")))
            End If
            If (Not (ds.Tables("Deklaracije")) Is Nothing) Then
                MyBase.Tables.Add(New DeklaracijeDataTable(ds.Tables("Deklaracije")))
            End If
            If (Not (ds.Tables("IspisCjenika")) Is Nothing) Then
                MyBase.Tables.Add(New IspisCjenikaDataTable(ds.Tables("IspisCjenika")))
            End If
            If (Not (ds.Tables("KalkulacijeArtikla")) Is Nothing) Then
                MyBase.Tables.Add(New KalkulacijeArtiklaDataTable(ds.Tables("KalkulacijeArtikla")))
            End If
            If (Not (ds.Tables("Zapisnik")) Is Nothing) Then
                MyBase.Tables.Add(New ZapisnikDataTable(ds.Tables("Zapisnik")))
            End If
            If (Not (ds.Tables("PrikazDokumenta")) Is Nothing) Then
                MyBase.Tables.Add(New PrikazDokumentaDataTable(ds.Tables("PrikazDokumenta")))
            End If
            If (Not (ds.Tables("ŠifreZaVage")) Is Nothing) Then
                MyBase.Tables.Add(New ŠifreZaVageDataTable(ds.Tables("ŠifreZaVage")))
            End If
            If (Not (ds.Tables("KnjigaPopisa")) Is Nothing) Then
                MyBase.Tables.Add(New KnjigaPopisaDataTable(ds.Tables("KnjigaPopisa")))
            End If
            If (Not (ds.Tables("PregledPrimki")) Is Nothing) Then
                MyBase.Tables.Add(New PregledPrimkiDataTable(ds.Tables("PregledPrimki")))
            End If
            If (Not (ds.Tables("SpajanjeRacunaDobavljacaP")) Is Nothing) Then
                MyBase.Tables.Add(New SpajanjeRacunaDobavljacaPDataTable(ds.Tables("SpajanjeRacunaDobavljacaP")))
            End If
            If (Not (ds.Tables("Fakture")) Is Nothing) Then
                MyBase.Tables.Add(New FaktureDataTable(ds.Tables("Fakture")))
            End If
            If (Not (ds.Tables("UlazniRacuni")) Is Nothing) Then
                MyBase.Tables.Add(New UlazniRacuniDataTable(ds.Tables("UlazniRacuni")))
            End If
            If (Not (ds.Tables("PregledPovrata")) Is Nothing) Then
                MyBase.Tables.Add(New PregledPovrataDataTable(ds.Tables("PregledPovrata")))
            End If
            If (Not (ds.Tables("PregledOtpisa")) Is Nothing) Then
                MyBase.Tables.Add(New PregledOtpisaDataTable(ds.Tables("PregledOtpisa")))
            End If
            If (Not (ds.Tables("PregledMS")) Is Nothing) Then
                MyBase.Tables.Add(New PregledMSDataTable(ds.Tables("PregledMS")))
            End If
            If (Not (ds.Tables("PregledZalihaFin")) Is Nothing) Then
                MyBase.Tables.Add(New PregledZalihaFinDataTable(ds.Tables("PregledZalihaFin")))
            End If
            If (Not (ds.Tables("PregledFinDokumenti")) Is Nothing) Then
                MyBase.Tables.Add(New PregledFinDokumentiDataTable(ds.Tables("PregledFinDokumenti")))
            End If
            If (Not (ds.Tables("PregledFinMPRZakljuceno")) Is Nothing) Then
                MyBase.Tables.Add(New PregledFinMPRZakljucenoDataTable(ds.Tables("PregledFinMPRZakljuceno")))
            End If
            If (Not (ds.Tables("InventuraUskladjenje")) Is Nothing) Then
                MyBase.Tables.Add(New InventuraUskladjenjeDataTable(ds.Tables("InventuraUskladjenje")))
            End If
            If (Not (ds.Tables("InventuraPorez")) Is Nothing) Then
                MyBase.Tables.Add(New InventuraPorezDataTable(ds.Tables("InventuraPorez")))
            End If
            If (Not (ds.Tables("Artikli")) Is Nothing) Then
                MyBase.Tables.Add(New ArtikliDataTable(ds.Tables("Artikli")))
            End If
            If (Not (ds.Tables("PrimkeUGO")) Is Nothing) Then
                MyBase.Tables.Add(New PrimkeUGODataTable(ds.Tables("PrimkeUGO")))
            End If
            If (Not (ds.Tables("GrupeOpcijaGastroArtikala")) Is Nothing) Then
                MyBase.Tables.Add(New GrupeOpcijaGastroArtikalaDataTable(ds.Tables("GrupeOpcijaGastroArtikala")))
            End If
            If (Not (ds.Tables("OpcijeGastroArtikala")) Is Nothing) Then
                MyBase.Tables.Add(New OpcijeGastroArtikalaDataTable(ds.Tables("OpcijeGastroArtikala")))
            End If
            If (Not (ds.Tables("GrupeIdentifikatora")) Is Nothing) Then
                MyBase.Tables.Add(New GrupeIdentifikatoraDataTable(ds.Tables("GrupeIdentifikatora")))
            End If
            If (Not (ds.Tables("Identifikatori")) Is Nothing) Then
                MyBase.Tables.Add(New IdentifikatoriDataTable(ds.Tables("Identifikatori")))
            End If
            If (Not (ds.Tables("Cjenik")) Is Nothing) Then
                MyBase.Tables.Add(New CjenikDataTable(ds.Tables("Cjenik")))
            End If
            If (Not (ds.Tables("Brivovik")) Is Nothing) Then
                MyBase.Tables.Add(New BrivovikDataTable(ds.Tables("Brivovik")))
            End If
            If (Not (ds.Tables("PorezPDV")) Is Nothing) Then
                MyBase.Tables.Add(New PorezPDVDataTable(ds.Tables("PorezPDV")))
            End If
            If (Not (ds.Tables("PoreziPP")) Is Nothing) Then
                MyBase.Tables.Add(New PoreziPPDataTable(ds.Tables("PoreziPP")))
            End If
            If (Not (ds.Tables("MTPP")) Is Nothing) Then
                MyBase.Tables.Add(New MTPPDataTable(ds.Tables("MTPP")))
            End If
            If (Not (ds.Tables("MT")) Is Nothing) Then
                MyBase.Tables.Add(New MTDataTable(ds.Tables("MT")))
            End If
            If (Not (ds.Tables("Operateri")) Is Nothing) Then
                MyBase.Tables.Add(New OperateriDataTable(ds.Tables("Operateri")))
            End If
            If (Not (ds.Tables("VrstePlacanja")) Is Nothing) Then
                MyBase.Tables.Add(New VrstePlacanjaDataTable(ds.Tables("VrstePlacanja")))
            End If
            If (Not (ds.Tables("POSPrinteri")) Is Nothing) Then
                MyBase.Tables.Add(New POSPrinteriDataTable(ds.Tables("POSPrinteri")))
            End If
            If (Not (ds.Tables("JMJ")) Is Nothing) Then
                MyBase.Tables.Add(New JMJDataTable(ds.Tables("JMJ")))
            End If
            If (Not (ds.Tables("PregledRobno")) Is Nothing) Then
                MyBase.Tables.Add(New PregledRobnoDataTable(ds.Tables("PregledRobno")))
            End If
            If (Not (ds.Tables("Odjeli")) Is Nothing) Then
                MyBase.Tables.Add(New OdjeliDataTable(ds.Tables("Odjeli")))
            End If
            If (Not (ds.Tables("ExportImport")) Is Nothing) Then
                MyBase.Tables.Add(New ExportImportDataTable(ds.Tables("ExportImport")))
            End If
            If (Not (ds.Tables("DeklaracijeZapisnik")) Is Nothing) Then
                MyBase.Tables.Add(New DeklaracijeZapisnikDataTable(ds.Tables("DeklaracijeZapisnik")))
            End If
            If (Not (ds.Tables("PovratUGO")) Is Nothing) Then
                MyBase.Tables.Add(New PovratUGODataTable(ds.Tables("PovratUGO")))
            End If
            If (Not (ds.Tables("OtpisUGO")) Is Nothing) Then
                MyBase.Tables.Add(New OtpisUGODataTable(ds.Tables("OtpisUGO")))
            End If
            If (Not (ds.Tables("OtpisUGOProdajniArtikli")) Is Nothing) Then
                MyBase.Tables.Add(New OtpisUGOProdajniArtikliDataTable(ds.Tables("OtpisUGOProdajniArtikli")))
            End If
            If (Not (ds.Tables("NormativiProizvodnja")) Is Nothing) Then
                MyBase.Tables.Add(New NormativiProizvodnjaDataTable(ds.Tables("NormativiProizvodnja")))
            End If
            If (Not (ds.Tables("DBPolja")) Is Nothing) Then
                MyBase.Tables.Add(New DBPoljaDataTable(ds.Tables("DBPolja")))
            End If
            If (Not (ds.Tables("InventuraUGO")) Is Nothing) Then
                MyBase.Tables.Add(New InventuraUGODataTable(ds.Tables("InventuraUGO")))
            End If
            If (Not (ds.Tables("MenuDesigner")) Is Nothing) Then
                MyBase.Tables.Add(New MenuDesignerDataTable(ds.Tables("MenuDesigner")))
            End If
            If (Not (ds.Tables("PristigliCjenik")) Is Nothing) Then
                MyBase.Tables.Add(New PristigliCjenikDataTable(ds.Tables("PristigliCjenik")))
            End If
            If (Not (ds.Tables("PregledPoNaplMjestu")) Is Nothing) Then
                MyBase.Tables.Add(New PregledPoNaplMjestuDataTable(ds.Tables("PregledPoNaplMjestu")))
            End If
            If (Not (ds.Tables("PregledObracunaBlagajne")) Is Nothing) Then
                MyBase.Tables.Add(New PregledObracunaBlagajneDataTable(ds.Tables("PregledObracunaBlagajne")))
            End If
            If (Not (ds.Tables("FinPregled2")) Is Nothing) Then
                MyBase.Tables.Add(New FinPregled2DataTable(ds.Tables("FinPregled2")))
            End If
            If (Not (ds.Tables("PregledKonzumacija")) Is Nothing) Then
                MyBase.Tables.Add(New PregledKonzumacijaDataTable(ds.Tables("PregledKonzumacija")))
            End If
            If (Not (ds.Tables("AdresarE")) Is Nothing) Then
                MyBase.Tables.Add(New AdresarEDataTable(ds.Tables("AdresarE")))
            End If
            If (Not (ds.Tables("DeklaIzKalk2")) Is Nothing) Then
                MyBase.Tables.Add(New DeklaIzKalk2DataTable(ds.Tables("DeklaIzKalk2")))
            End If
            If (Not (ds.Tables("EAN")) Is Nothing) Then
                MyBase.Tables.Add(New EANDataTable(ds.Tables("EAN")))
            End If
            If (Not (ds.Tables("PregledPoSatima1")) Is Nothing) Then
                MyBase.Tables.Add(New PregledPoSatima1DataTable(ds.Tables("PregledPoSatima1")))
            End If
            If (Not (ds.Tables("Faktura_Porezi")) Is Nothing) Then
                MyBase.Tables.Add(New Faktura_PoreziDataTable(ds.Tables("Faktura_Porezi")))
            End If
            If (Not (ds.Tables("Kalkulacije")) Is Nothing) Then
                MyBase.Tables.Add(New KalkulacijeDataTable(ds.Tables("Kalkulacije")))
            End If
            If (Not (ds.Tables("PregledUskladjenjaZaliha")) Is Nothing) Then
                MyBase.Tables.Add(New PregledUskladjenjaZalihaDataTable(ds.Tables("PregledUskladjenjaZaliha")))
            End If
            If (Not (ds.Tables("PregledVirmana")) Is Nothing) Then
                MyBase.Tables.Add(New PregledVirmanaDataTable(ds.Tables("PregledVirmana")))
            End If
            If (Not (ds.Tables("KalkulacijaNormativa")) Is Nothing) Then
                MyBase.Tables.Add(New KalkulacijaNormativaDataTable(ds.Tables("KalkulacijaNormativa")))
            End If
            If (Not (ds.Tables("DnevnaPonuda")) Is Nothing) Then
                MyBase.Tables.Add(New DnevnaPonudaDataTable(ds.Tables("DnevnaPonuda")))
            End If
            If (Not (ds.Tables("ArtikliRazlike")) Is Nothing) Then
                MyBase.Tables.Add(New ArtikliRazlikeDataTable(ds.Tables("ArtikliRazlike")))
            End If
            If (Not (ds.Tables("TMPNoviArtikli")) Is Nothing) Then
                MyBase.Tables.Add(New TMPNoviArtikliDataTable(ds.Tables("TMPNoviArtikli")))
            End If
            If (Not (ds.Tables("KalkulacijeProizv")) Is Nothing) Then
                MyBase.Tables.Add(New KalkulacijeProizvDataTable(ds.Tables("KalkulacijeProizv")))
            End If
            If (Not (ds.Tables("Otpremnica")) Is Nothing) Then
                MyBase.Tables.Add(New OtpremnicaDataTable(ds.Tables("Otpremnica")))
            End If
            If (Not (ds.Tables("Graf")) Is Nothing) Then
                MyBase.Tables.Add(New GrafDataTable(ds.Tables("Graf")))
            End If
            Me.DataSetName = ds.DataSetName
            Me.Prefix = ds.Prefix
            Me.Namespace = ds.Namespace
            Me.Locale = ds.Locale
            Me.CaseSensitive = ds.CaseSensitive
            Me.EnforceConstraints = ds.EnforceConstraints
            Me.Merge(ds, false, Global.System.Data.MissingSchemaAction.Add)
            Me.InitVars
        Else
            Me.ReadXml(reader)
            Me.InitVars
        End If
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Protected Overrides Function GetSchemaSerializable() As Global.System.Xml.Schema.XmlSchema
        Dim stream As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
        Me.WriteXmlSchema(New Global.System.Xml.XmlTextWriter(stream, Nothing))
        stream.Position = 0
        Return Global.System.Xml.Schema.XmlSchema.Read(New Global.System.Xml.XmlTextReader(stream), Nothing)
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
    Friend Overloads Sub InitVars()
        Me.InitVars(true)
    End Sub
    
End Class
