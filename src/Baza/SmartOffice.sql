-- SmartOffice: the base tables of a new database, and the first rows the start needs.
--
-- The program reads and writes these tables but never creates them; UpdateBaze (modUpdateBaze)
-- creates the others and adds the later columns when it runs on this database. SmartVerzije.DB
-- starts at 0, so the first start runs UpdateBaze and OpcijeSOSP.
--
-- Login: user name "admin", password "admin" (operator 1, administrator, all options),
-- working in MT 1.

CREATE TABLE [dbo].[SmartVerzije] (
    [SO] nvarchar(50) NOT NULL DEFAULT '',
    [SP] nvarchar(50) NOT NULL DEFAULT '',
    [SC] nvarchar(50) NOT NULL DEFAULT '',
    [SR] nvarchar(50) NOT NULL DEFAULT '',
    [DB] int NOT NULL DEFAULT 0
)
GO

CREATE TABLE [dbo].[Config] (
    [ID] int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [NazivKorisnika] nvarchar(100) NOT NULL DEFAULT '',
    [Adresa] nvarchar(100) NOT NULL DEFAULT '',
    [Tel1] nvarchar(50) NOT NULL DEFAULT '',
    [Tel2] nvarchar(50) NOT NULL DEFAULT '',
    [Fax] nvarchar(50) NOT NULL DEFAULT '',
    [Ziro] nvarchar(50) NOT NULL DEFAULT '',
    [MB] nvarchar(50) NOT NULL DEFAULT '',
    [PB] nvarchar(50) NOT NULL DEFAULT '0',
    [SusPDV] int NOT NULL DEFAULT 1,
    [R12] int NOT NULL DEFAULT 1,
    [Drzava] int NOT NULL DEFAULT 0,
    [Iban] nvarchar(100) NOT NULL DEFAULT '',
    [Swift] nvarchar(100) NOT NULL DEFAULT '',
    [Iban2] nvarchar(100) NOT NULL DEFAULT '',
    [Swift2] nvarchar(100) NOT NULL DEFAULT '',
    [Iban3] nvarchar(100) NOT NULL DEFAULT '',
    [Swift3] nvarchar(100) NOT NULL DEFAULT '',
    [VrstaNC] int NOT NULL DEFAULT 1,
    [StanjeArtikala] int NOT NULL DEFAULT 1,
    [PovezivanjePoduzeca] bit NOT NULL DEFAULT 0,
    [AzurirajMaticneDrugeDrzave] bit NOT NULL DEFAULT 0,
    [RAWPOSIspis] bit NOT NULL DEFAULT 0,
    [POSPrinterID] int NOT NULL DEFAULT 0,
    [WINNazivPrintera] nvarchar(100) NOT NULL DEFAULT '',
    [DevizniRacDevize] bit NOT NULL DEFAULT 0,
    [EORI] nvarchar(200) NOT NULL DEFAULT '',
    [EmailAdresa] nvarchar(50) NOT NULL DEFAULT '',
    [SMTPServerPORT] int NOT NULL DEFAULT 587,
    [NadleznaPU] nvarchar(100) NOT NULL DEFAULT '',
    [Mjesto] nvarchar(50) NOT NULL DEFAULT '',
    [KucniBroj] nvarchar(10) NOT NULL DEFAULT '',
    [UdioJMJTRGPrimka] bit NOT NULL DEFAULT 0,
    [SmartLoySRV] bit NOT NULL DEFAULT 0,
    [SmartCommSRV] bit NOT NULL DEFAULT 0,
    [EndPComm] nvarchar(100) NOT NULL DEFAULT '',
    [CommSRVUser] nvarchar(100) NOT NULL DEFAULT '',
    [CommSRVPwd] nvarchar(100) NOT NULL DEFAULT '',
    [upozori_na_promjenu_nc] int NOT NULL DEFAULT 0,
    [msg_helpdesk] nvarchar(255) NOT NULL DEFAULT 'HELPDESK: 01/555-0100',
    [IDDB] nvarchar(100) NOT NULL DEFAULT ''
)
GO

CREATE TABLE [dbo].[MT] (
    [MT] bigint NOT NULL DEFAULT 0,
    [NazivMT] nvarchar(255) NOT NULL DEFAULT '',
    [IDMTVanjski] bigint NOT NULL DEFAULT 0,
    [UserOrg] nvarchar(255) NOT NULL DEFAULT '',
    [DatumOrg] datetime NULL,
    [UserLast] nvarchar(255) NOT NULL DEFAULT '',
    [Adresa] nvarchar(255) NOT NULL DEFAULT '',
    [PTT] int NOT NULL DEFAULT 0,
    [Grad] nvarchar(255) NOT NULL DEFAULT '',
    [Drzava] nvarchar(255) NOT NULL DEFAULT '',
    [Tel1] nvarchar(255) NOT NULL DEFAULT '',
    [Tel2] nvarchar(255) NOT NULL DEFAULT '',
    [Fax] nvarchar(255) NOT NULL DEFAULT '',
    [Vrsta] int NOT NULL DEFAULT 0,
    [Centrala] bit NOT NULL DEFAULT 0,
    [KreiranjeDok] bit NOT NULL DEFAULT 0,
    [MSUlazZaliha] bit NOT NULL DEFAULT 0,
    [Aktivan] bit NOT NULL DEFAULT 1,
    [LorrarenStatus] int NOT NULL DEFAULT 0,
    [VanjskiID] nvarchar(255) NOT NULL DEFAULT '',
    [FooterCjenik1] nvarchar(255) NOT NULL DEFAULT '',
    [FooterCjenik2] nvarchar(255) NOT NULL DEFAULT '',
    [FooterCjenik3] nvarchar(255) NOT NULL DEFAULT '',
    [FooterCjenik4] nvarchar(255) NOT NULL DEFAULT '',
    [FooterCjenik5] nvarchar(255) NOT NULL DEFAULT '',
    [FooterCjenik6] nvarchar(255) NOT NULL DEFAULT '',
    [PorukaRacun] nvarchar(200) NOT NULL DEFAULT '',
    [Server] nvarchar(100) NOT NULL DEFAULT '',
    [Baza] nvarchar(100) NOT NULL DEFAULT '',
    [KorisnickoIme] nvarchar(100) NOT NULL DEFAULT '',
    [Lozinka] nvarchar(100) NOT NULL DEFAULT '',
    [Port] int NOT NULL DEFAULT 0,
    [DatumLast] datetime NULL
)
GO

CREATE TABLE [dbo].[Operateri] (
    [ID] int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [UserName] nvarchar(255) NOT NULL DEFAULT '',
    [AD] bit NOT NULL DEFAULT 0,
    [ImeOperatera] nvarchar(255) NOT NULL DEFAULT '',
    [LorrarenStatus] int NOT NULL DEFAULT 0,
    [Aktivno] bit NOT NULL DEFAULT 1,
    [Sifra] nvarchar(255) NOT NULL DEFAULT '',
    [Pwd] nvarchar(255) NOT NULL DEFAULT '',
    [UserOrg] nvarchar(255) NOT NULL DEFAULT '',
    [DatumOrg] datetime NULL,
    [KratkaSifra] int NOT NULL DEFAULT 0,
    [SamoKasa] bit NOT NULL DEFAULT 0,
    [PrebaciMTKasa] bit NOT NULL DEFAULT 0,
    [MT] bigint NOT NULL DEFAULT 0,
    [BrBrivovik] int NOT NULL DEFAULT 0,
    [UserLast] nvarchar(255) NOT NULL DEFAULT '',
    [DatumLast] datetime NULL,
    [IDGrupeOpcijaOper] int NOT NULL DEFAULT 0,
    [VanjskiID] nvarchar(255) NOT NULL DEFAULT '',
    [ImeOper] nvarchar(50) NOT NULL DEFAULT '',
    [PrezimeOper] nvarchar(50) NOT NULL DEFAULT '',
    [EmailAdresa] nvarchar(50) NOT NULL DEFAULT '',
    [OIB] nvarchar(50) NOT NULL DEFAULT ''
)
GO

CREATE TABLE [dbo].[MTOper] (
    [MT] bigint NOT NULL DEFAULT 0,
    [IDOper] bigint NOT NULL DEFAULT 0
)
GO

CREATE TABLE [dbo].[PoreziPDV] (
    [ID] int NOT NULL DEFAULT 0,
    [Kategorija] nvarchar(255) NOT NULL DEFAULT '',
    [Stopa] decimal(18,2) NOT NULL DEFAULT 0,
    [PrerStopa] decimal(18,4) NOT NULL DEFAULT 0,
    [Naziv] nvarchar(255) NOT NULL DEFAULT '',
    [UserOrg] nvarchar(255) NOT NULL DEFAULT '',
    [DatumOrg] datetime NULL,
    [VanjskiID] nvarchar(255) NOT NULL DEFAULT '',
    [UserLast] nvarchar(255) NOT NULL DEFAULT '',
    [DatumLast] datetime NULL
)
GO

CREATE TABLE [dbo].[PoreziPP] (
    [ID] int NOT NULL DEFAULT 0,
    [Naziv] nvarchar(255) NOT NULL DEFAULT '',
    [Kategorija] nvarchar(255) NOT NULL DEFAULT ''
)
GO

CREATE TABLE [dbo].[VrstePlacanja] (
    [ID] int NOT NULL DEFAULT 0,
    [Vrsta] int NOT NULL DEFAULT 0,
    [Naziv] nvarchar(255) NOT NULL DEFAULT '',
    [LorrarenStatus] int NOT NULL DEFAULT 0,
    [VanjskiID] nvarchar(255) NOT NULL DEFAULT '',
    [IDPlacanjaVanjski] int NOT NULL DEFAULT 0,
    [Popust] decimal(18,4) NOT NULL DEFAULT 0,
    [Aktivno] bit NOT NULL DEFAULT 0,
    [ObaveznaIdentifikacija] bit NOT NULL DEFAULT 0,
    [NazivEFT] nvarchar(20) NOT NULL DEFAULT '',
    [Grupa] nvarchar(50) NOT NULL DEFAULT '',
    [Slika] bit NOT NULL DEFAULT 0
)
GO

CREATE TABLE [dbo].[JMJ] (
    [IDJMJ] int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [NazivJMJ] nvarchar(255) NOT NULL DEFAULT '',
    [LorrarenStatus] int NOT NULL DEFAULT 0,
    [Aktivan] bit NOT NULL DEFAULT 1
)
GO

CREATE TABLE [dbo].[Odjeli] (
    [ID] int NOT NULL DEFAULT 0,
    [Naziv] nvarchar(255) NOT NULL DEFAULT '',
    [LorrarenStatus] int NOT NULL DEFAULT 0,
    [Aktivan] bit NOT NULL DEFAULT 1,
    [StraniNaziv] nvarchar(50) NOT NULL DEFAULT '',
    [Sort] int NOT NULL DEFAULT 0,
    [UserORG] nvarchar(255) NOT NULL DEFAULT '',
    [DatumOrg] datetime NULL,
    [VanjskiID] nvarchar(255) NOT NULL DEFAULT '',
    [UserLast] nvarchar(255) NOT NULL DEFAULT '',
    [DatumLast] datetime NULL
)
GO

CREATE TABLE [dbo].[Artikli] (
    [ID] bigint IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [Naziv] nvarchar(255) NOT NULL DEFAULT '',
    [Hrana] bit NOT NULL DEFAULT 0,
    [PP] int NOT NULL DEFAULT 0,
    [Odjel] int NOT NULL DEFAULT 0,
    [Sifra] nvarchar(255) NOT NULL DEFAULT '',
    [Iden1] int NOT NULL DEFAULT 0,
    [Iden2] int NOT NULL DEFAULT 0,
    [Iden3] int NOT NULL DEFAULT 0,
    [Iden4] int NOT NULL DEFAULT 0,
    [Iden5] int NOT NULL DEFAULT 0,
    [JMJ] int NOT NULL DEFAULT 0,
    [LorrarenStatus] int NOT NULL DEFAULT 0,
    [Aktivan] bit NOT NULL DEFAULT 0,
    [Vrsta] bigint NOT NULL DEFAULT 0,
    [Orderman] bit NOT NULL DEFAULT 0,
    [NazivKasa] nvarchar(255) NOT NULL DEFAULT '',
    [VanjskiID] nvarchar(255) NOT NULL DEFAULT '',
    [Porez] int NOT NULL DEFAULT 0,
    [PPDa] bit NOT NULL DEFAULT 0,
    [UserOrg] nvarchar(255) NOT NULL DEFAULT '',
    [DatumOrg] datetime NULL,
    [Opcija1] int NOT NULL DEFAULT 0,
    [Opcija2] int NOT NULL DEFAULT 0,
    [Opcija3] int NOT NULL DEFAULT 0,
    [Opcija4] int NOT NULL DEFAULT 0,
    [Opcija5] int NOT NULL DEFAULT 0,
    [IDArtiklaVanjski] bigint NOT NULL DEFAULT 0,
    [StraniNaziv] nvarchar(255) NOT NULL DEFAULT '',
    [Slika] bit NOT NULL DEFAULT 0,
    [Promjena] bit NOT NULL DEFAULT 0,
    [Opis] nvarchar(255) NOT NULL DEFAULT '',
    [Printer] int NOT NULL DEFAULT 0,
    [Ambalaza] decimal(18,4) NOT NULL DEFAULT 0,
    [Oman_ID] int NOT NULL DEFAULT 0,
    [Kalo] decimal(18,4) NOT NULL DEFAULT 0,
    [OpisJela] nvarchar(255) NOT NULL DEFAULT '',
    [Uskladjenje] bit NOT NULL DEFAULT 0,
    [RokUpotrebe] int NOT NULL DEFAULT 0,
    [IDOdjelVanjski] int NOT NULL DEFAULT 0,
    [Picture] varbinary(max) NOT NULL DEFAULT '',
    [UserLast] nvarchar(255) NOT NULL DEFAULT '',
    [Skladistenje] int NOT NULL DEFAULT 0,
    [ObvezneOpcije] bit NOT NULL DEFAULT 1,
    [JMJDodatno] int NOT NULL DEFAULT 1,
    [KoefJMJDodatno] decimal(18,6) NOT NULL DEFAULT 1,
    [PredefPoruka] bit NOT NULL DEFAULT 0,
    [DatumLast] datetime NOT NULL DEFAULT 0
)
GO

CREATE TABLE [dbo].[Adresar] (
    [ID] bigint IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [Odgoda] int NOT NULL DEFAULT 0,
    [Kupac] bit NOT NULL DEFAULT 0,
    [NazivTvrtke] nvarchar(255) NOT NULL DEFAULT '',
    [Adresa] nvarchar(255) NOT NULL DEFAULT '',
    [PTT] int NOT NULL DEFAULT 0,
    [Grad] nvarchar(50) NOT NULL DEFAULT '',
    [MB] nvarchar(50) NOT NULL DEFAULT '',
    [PB] nvarchar(50) NOT NULL DEFAULT '',
    [LorrarenStatus] int NOT NULL DEFAULT 0,
    [Dobavljac] bit NOT NULL DEFAULT 0,
    [Drzava] nvarchar(50) NOT NULL DEFAULT '',
    [BrojUgovora] nvarchar(100) NOT NULL DEFAULT '',
    [Tel1] nvarchar(50) NOT NULL DEFAULT '',
    [Fax] nvarchar(50) NOT NULL DEFAULT '',
    [Email] nvarchar(50) NOT NULL DEFAULT '',
    [Ziro1] nvarchar(255) NOT NULL DEFAULT '',
    [Ziro2] nvarchar(255) NOT NULL DEFAULT '',
    [Aktivan] bit NOT NULL DEFAULT 0,
    [IDPartneraVanjski] int NOT NULL DEFAULT 0,
    [KontaktOsoba] nvarchar(200) NOT NULL DEFAULT '',
    [Tel2] nvarchar(50) NOT NULL DEFAULT '',
    [Tel3] nvarchar(50) NOT NULL DEFAULT '',
    [URL] nvarchar(50) NOT NULL DEFAULT '',
    [Rabat] decimal(18,2) NOT NULL DEFAULT 0,
    [VrstaObveznika] int NOT NULL DEFAULT 0,
    [UserOrg] nvarchar(255) NOT NULL DEFAULT '',
    [DatumOrg] datetime NULL,
    [RazlogNeaktivnosti] nvarchar(255) NOT NULL DEFAULT '',
    [IDPartneraVanjski2] nvarchar(50) NOT NULL DEFAULT '',
    [UserLast] nvarchar(255) NOT NULL DEFAULT '',
    [DatumLast] datetime NULL,
    [VanjskiID] nvarchar(255) NOT NULL DEFAULT ''
)
GO

CREATE TABLE [dbo].[AdresarEvidencijski] (
    [ID] bigint IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [Naziv] nvarchar(255) NOT NULL DEFAULT '',
    [Adresa] nvarchar(255) NOT NULL DEFAULT '',
    [PTT] int NOT NULL DEFAULT 0,
    [Grad] nvarchar(50) NOT NULL DEFAULT '',
    [MB] nvarchar(50) NOT NULL DEFAULT '',
    [PB] nvarchar(50) NOT NULL DEFAULT '',
    [Kupac] bit NOT NULL DEFAULT 0,
    [MT] bigint NOT NULL DEFAULT 0,
    [UserOrg] nvarchar(255) NOT NULL DEFAULT '',
    [DatumOrg] datetime NULL,
    [NazivStola] nvarchar(40) NOT NULL DEFAULT ''
)
GO

CREATE TABLE [dbo].[Artikli_Akcija] (
    [MT] bigint NOT NULL DEFAULT 0,
    [LorrarenStatus] int NOT NULL DEFAULT 0,
    [IDArtikla] bigint NOT NULL DEFAULT 0,
    [MPC1] decimal(18,2) NOT NULL DEFAULT 0,
    [Naziv] nvarchar(200) NOT NULL DEFAULT '',
    [DatumOd] datetime NOT NULL DEFAULT 0,
    [DatumDo] datetime NOT NULL DEFAULT 0,
    [MPC2] decimal(18,2) NOT NULL DEFAULT 0,
    [MPC3] decimal(18,2) NOT NULL DEFAULT 0,
    [MPC4] decimal(18,2) NOT NULL DEFAULT 0,
    [MPC5] decimal(18,2) NOT NULL DEFAULT 0,
    [PopustP] decimal(18,2) NOT NULL DEFAULT 0
)
GO

CREATE TABLE [dbo].[Artikli_Dobavljaci] (
    [IDArtikla] bigint NOT NULL DEFAULT 0,
    [IDDobavljaca] bigint NOT NULL DEFAULT 0
)
GO

CREATE TABLE [dbo].[Artikli_Dodatno] (
    [IDArtikla] bigint NOT NULL DEFAULT 0,
    [SifraNaVagi] int NOT NULL DEFAULT 0,
    [IdeNaVagu] bit NOT NULL DEFAULT 0,
    [Keub] bit NOT NULL DEFAULT 0,
    [GrupaKeub] int NOT NULL DEFAULT 0,
    [PodgrupaKeub] int NOT NULL DEFAULT 0,
    [DirTipkaVaga] int NOT NULL DEFAULT 0,
    [Hotel] bit NOT NULL DEFAULT 0,
    [DozvoljenPopustHAK] bit NOT NULL DEFAULT 0,
    [DozvoljenUnosCijeneUsluga] bit NOT NULL DEFAULT 0,
    [ZemljaPorijekla] nvarchar(100) NOT NULL DEFAULT '',
    [Uvoznik] nvarchar(100) NOT NULL DEFAULT '',
    [DnevnaPonuda] bit NOT NULL DEFAULT 0,
    [UnosMase] bit NOT NULL DEFAULT 0,
    [DozvoljenPopust] bit NOT NULL DEFAULT 1,
    [PolaPola] int NOT NULL DEFAULT 0
)
GO

CREATE TABLE [dbo].[Artikli_Pretvorba] (
    [IDArtikla] bigint NOT NULL DEFAULT 0,
    [MT] bigint NOT NULL DEFAULT 0,
    [IDArtiklaUlaz] bigint NOT NULL DEFAULT 0
)
GO

CREATE TABLE [dbo].[Brivovik] (
    [BrBrivovik] int NOT NULL DEFAULT 0,
    [NazivBrivovik] nvarchar(255) NOT NULL DEFAULT '',
    [MT] bigint NOT NULL DEFAULT 0,
    [LorrarenStatus] int NOT NULL DEFAULT 0,
    [VanjskiID] nvarchar(255) NOT NULL DEFAULT '',
    [Aktivno] bit NOT NULL DEFAULT 0,
    [Kasa] int NOT NULL DEFAULT 0,
    [UserOrg] nvarchar(255) NOT NULL DEFAULT '',
    [DatumOrg] datetime NULL,
    [POSPrinterID] int NOT NULL DEFAULT 0,
    [Hea1] nvarchar(255) NOT NULL DEFAULT '',
    [Hea2] nvarchar(255) NOT NULL DEFAULT '',
    [Hea3] nvarchar(255) NOT NULL DEFAULT '',
    [Hea4] nvarchar(255) NOT NULL DEFAULT '',
    [Hea5] nvarchar(255) NOT NULL DEFAULT '',
    [Tra1] nvarchar(255) NOT NULL DEFAULT '',
    [Tra2] nvarchar(255) NOT NULL DEFAULT '',
    [Tra3] nvarchar(255) NOT NULL DEFAULT '',
    [Tra4] nvarchar(255) NOT NULL DEFAULT '',
    [Tra5] nvarchar(255) NOT NULL DEFAULT '',
    [BoldHea1] bit NOT NULL DEFAULT 0,
    [BoldHea2] bit NOT NULL DEFAULT 0,
    [BoldHea3] bit NOT NULL DEFAULT 0,
    [BoldHea4] bit NOT NULL DEFAULT 0,
    [BoldHea5] bit NOT NULL DEFAULT 0,
    [BoldTra1] bit NOT NULL DEFAULT 0,
    [BoldTra2] bit NOT NULL DEFAULT 0,
    [BoldTra3] bit NOT NULL DEFAULT 0,
    [BoldTra4] bit NOT NULL DEFAULT 0,
    [BoldTra5] bit NOT NULL DEFAULT 0,
    [Hotel] bit NOT NULL DEFAULT 0,
    [POSPrinterID2] int NOT NULL DEFAULT 0
)
GO

CREATE TABLE [dbo].[Cjenik] (
    [MT] bigint NOT NULL DEFAULT 0,
    [IDArtikla] bigint NOT NULL DEFAULT 0,
    [Kasa] int NOT NULL DEFAULT 0,
    [MPC1] decimal(18,4) NOT NULL DEFAULT 0,
    [MPC2] decimal(18,4) NOT NULL DEFAULT 0,
    [MPC3] decimal(18,4) NOT NULL DEFAULT 0,
    [MPC4] decimal(18,4) NOT NULL DEFAULT 0,
    [MPC5] decimal(18,4) NOT NULL DEFAULT 0,
    [NC] decimal(18,4) NOT NULL DEFAULT 0,
    [Rabat] decimal(18,4) NOT NULL DEFAULT 0,
    [UserKreiranja] nvarchar(255) NOT NULL DEFAULT '',
    [DatumKreiranja] datetime NULL,
    [UserAktiviranja] nvarchar(255) NOT NULL DEFAULT '',
    [DatumAktiviranja] datetime NULL,
    [BrBrivovik] int NOT NULL DEFAULT 0,
    [Aktivan] bit NOT NULL DEFAULT 1
)
GO

CREATE TABLE [dbo].[CjenikArhiva] (
    [MT] bigint NOT NULL DEFAULT 0,
    [Kasa] int NOT NULL DEFAULT 0,
    [IDArtikla] bigint NOT NULL DEFAULT 0,
    [MPC1] decimal(18,4) NOT NULL DEFAULT 0,
    [MPC2] decimal(18,4) NOT NULL DEFAULT 0,
    [MPC3] decimal(18,4) NOT NULL DEFAULT 0,
    [MPC4] decimal(18,4) NOT NULL DEFAULT 0,
    [MPC5] decimal(18,4) NOT NULL DEFAULT 0,
    [NC] decimal(18,4) NOT NULL DEFAULT 0,
    [Rabat] decimal(18,2) NOT NULL DEFAULT 0,
    [UserKreiranja] nvarchar(100) NOT NULL DEFAULT '',
    [DatumKreiranja] datetime NULL,
    [UserAktiviranja] nvarchar(255) NOT NULL DEFAULT '',
    [DatumAktiviranja] datetime NULL,
    [UserDeaktiviranja] nvarchar(255) NOT NULL DEFAULT '',
    [DatumDeaktiviranja] datetime NULL
)
GO

CREATE TABLE [dbo].[CjenikLoyality] (
    [IDArtikla] bigint NOT NULL DEFAULT 0,
    [Odjel] bit NOT NULL DEFAULT 0,
    [MT] bigint NOT NULL DEFAULT 0,
    [LoyalityKartica] nvarchar(100) NOT NULL DEFAULT '',
    [Popust] bit NOT NULL DEFAULT 0,
    [IznosPopusta] decimal(18,2) NOT NULL DEFAULT 0,
    [Cjenik] bit NOT NULL DEFAULT 0,
    [BrojCjenika] int NOT NULL DEFAULT 0
)
GO

CREATE TABLE [dbo].[CjenikPriprema] (
    [MT] bigint NOT NULL DEFAULT 0,
    [LorrarenStatus] int NOT NULL DEFAULT 0,
    [Kasa] int NOT NULL DEFAULT 0,
    [IDArtikla] bigint NOT NULL DEFAULT 0,
    [MPC1] decimal(18,4) NOT NULL DEFAULT 0,
    [MPC2] decimal(18,4) NOT NULL DEFAULT 0,
    [MPC3] decimal(18,4) NOT NULL DEFAULT 0,
    [MPC4] decimal(18,4) NOT NULL DEFAULT 0,
    [MPC5] decimal(18,4) NOT NULL DEFAULT 0,
    [NC] decimal(18,4) NOT NULL DEFAULT 0,
    [Rabat] decimal(18,2) NOT NULL DEFAULT 0,
    [DatumOd] datetime NULL,
    [UserKreiranja] nvarchar(100) NOT NULL DEFAULT '',
    [DatumKreiranja] datetime NULL,
    [Poslano] bit NOT NULL DEFAULT 0,
    [BrBrivovik] int NOT NULL DEFAULT 0
)
GO

CREATE TABLE [dbo].[DnevnaPonuda] (
    [IDArtikla] bigint NOT NULL DEFAULT 0,
    [MT] bigint NOT NULL DEFAULT 0,
    [Datum] datetime NULL
)
GO

CREATE TABLE [dbo].[Dostavljaci] (
    [ID] int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [Ime] nvarchar(100) NOT NULL DEFAULT '',
    [Adresa] nvarchar(100) NOT NULL DEFAULT '',
    [PTT] int NOT NULL DEFAULT 0,
    [Grad] nvarchar(50) NOT NULL DEFAULT '',
    [Drzava] nvarchar(50) NOT NULL DEFAULT '',
    [Tel1] nvarchar(50) NOT NULL DEFAULT '',
    [Tel2] nvarchar(50) NOT NULL DEFAULT '',
    [Email] nvarchar(50) NOT NULL DEFAULT '',
    [DatumRodjenja] datetime NOT NULL DEFAULT 0,
    [OIB] nvarchar(50) NOT NULL DEFAULT '',
    [JMBG] nvarchar(50) NOT NULL DEFAULT '',
    [NacinDostave] int NOT NULL DEFAULT 0,
    [NacinIsplate] int NOT NULL DEFAULT 0,
    [Isplata] decimal(18,2) NOT NULL DEFAULT 0,
    [UserOrg] nvarchar(255) NOT NULL DEFAULT '',
    [DatumOrg] datetime NOT NULL DEFAULT 0,
    [UserLast] nvarchar(255) NOT NULL DEFAULT '',
    [DatumLast] datetime NOT NULL DEFAULT 0,
    [Aktivan] bit NOT NULL DEFAULT 1
)
GO

CREATE TABLE [dbo].[Drzave] (
    [ID] int NOT NULL DEFAULT 0,
    [Drzava] nvarchar(100) NOT NULL DEFAULT '',
    [Moneta] nvarchar(10) NOT NULL DEFAULT ''
)
GO

CREATE TABLE [dbo].[EAN] (
    [EAN] nvarchar(80) NOT NULL DEFAULT '',
    [IDArtikla] bigint NOT NULL DEFAULT 0,
    [GlavniEAN] bit NOT NULL DEFAULT 0
)
GO

CREATE TABLE [dbo].[EANZbirni] (
    [ZbirniEAN] nvarchar(80) NOT NULL DEFAULT '',
    [EAN] nvarchar(80) NOT NULL DEFAULT '',
    [Kolicina] decimal(18,3) NOT NULL DEFAULT 0
)
GO

CREATE TABLE [dbo].[Favoriti] (
    [MT] bigint NOT NULL DEFAULT 0,
    [Kasa] int NOT NULL DEFAULT 0,
    [Mali] int NOT NULL DEFAULT 0,
    [Layer] int NOT NULL DEFAULT 0,
    [Pozicija] int NOT NULL DEFAULT 0,
    [IDArtikla] bigint NOT NULL DEFAULT 0,
    [Boja] int NOT NULL DEFAULT 0,
    [SlikaDA] bit NOT NULL DEFAULT 0,
    [Slika] varbinary(max) NOT NULL DEFAULT '',
    [Tekst] nvarchar(220) NOT NULL DEFAULT ''
)
GO

CREATE TABLE [dbo].[GrupeGastroArtikala] (
    [IDGrupe] int NOT NULL DEFAULT 0,
    [NazivGrupe] nvarchar(50) NOT NULL DEFAULT '',
    [VrstaArtikala] int NOT NULL DEFAULT 0,
    [VrstaOpcije] int NOT NULL DEFAULT 0,
    [UserOrg] nvarchar(255) NOT NULL DEFAULT '',
    [DatumOrg] datetime NULL,
    [UserLast] nvarchar(255) NOT NULL DEFAULT '',
    [DatumLast] datetime NULL
)
GO

CREATE TABLE [dbo].[GrupeOpcija] (
    [IDGrupe] int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [NazivGrupe] nvarchar(50) NOT NULL DEFAULT ''
)
GO

CREATE TABLE [dbo].[H_Glava] (
    [ID] bigint NOT NULL DEFAULT 0,
    [MT] bigint NOT NULL DEFAULT 0,
    [Kasa] int NOT NULL DEFAULT 0,
    [Datum] datetime NULL,
    [IDRezervacije] bigint NOT NULL DEFAULT 0,
    [Popust] decimal(18,2) NOT NULL DEFAULT 0,
    [NazivSobe] nvarchar(255) NOT NULL DEFAULT '',
    [BrRacunaRecepcije] int NOT NULL DEFAULT 0,
    [IDSobe] int NOT NULL DEFAULT 0,
    [Godina] int NOT NULL DEFAULT 0,
    [BrRacuna] nvarchar(50) NOT NULL DEFAULT '',
    [DatumRacuna] datetime NULL,
    [IDOrg] bigint NOT NULL DEFAULT 0,
    [Z] int NOT NULL DEFAULT 0
)
GO

CREATE TABLE [dbo].[H_Menu] (
    [ID] bigint NOT NULL DEFAULT 0,
    [Kolicina] decimal(18,3) NOT NULL DEFAULT 0,
    [IDArtikla] bigint NOT NULL DEFAULT 0,
    [BrStavke] bigint NOT NULL DEFAULT 0,
    [RBMenu] int NOT NULL DEFAULT 0,
    [MenuGrupa] int NOT NULL DEFAULT 0,
    [IDMenu] bigint NOT NULL DEFAULT 0,
    [PDVID] int NOT NULL DEFAULT 0,
    [PPID] int NOT NULL DEFAULT 0
)
GO

CREATE TABLE [dbo].[H_Norm] (
    [ID] bigint NOT NULL DEFAULT 0,
    [BrStavke] int NOT NULL DEFAULT 0,
    [Kolicina] decimal(18,3) NOT NULL DEFAULT 0,
    [IDArtikla] bigint NOT NULL DEFAULT 0,
    [IDSastojka] bigint NOT NULL DEFAULT 0,
    [Normativ] decimal(18,4) NOT NULL DEFAULT 0,
    [NC] decimal(18,4) NOT NULL DEFAULT 0
)
GO

CREATE TABLE [dbo].[H_Placanja] (
    [ID] bigint NOT NULL DEFAULT 0,
    [IDPlacanja] int NOT NULL DEFAULT 0,
    [Iznos] decimal(18,4) NOT NULL DEFAULT 0
)
GO

CREATE TABLE [dbo].[H_Porezi] (
    [ID] bigint NOT NULL DEFAULT 0,
    [Stopa] decimal(18,2) NOT NULL DEFAULT 0,
    [Osnovica] decimal(18,4) NOT NULL DEFAULT 0,
    [IznosPoreza] decimal(18,4) NOT NULL DEFAULT 0
)
GO

CREATE TABLE [dbo].[H_Stavke] (
    [ID] bigint NOT NULL DEFAULT 0,
    [BrStavke] int NOT NULL DEFAULT 0,
    [IDArtikla] bigint NOT NULL DEFAULT 0,
    [Kolicina] decimal(18,3) NOT NULL DEFAULT 0,
    [Ambalaza] decimal(18,2) NOT NULL DEFAULT 0,
    [NazivArtikla] nvarchar(50) NOT NULL DEFAULT '',
    [MPC] decimal(18,2) NOT NULL DEFAULT 0,
    [Popust] decimal(18,2) NOT NULL DEFAULT 0,
    [ImeGosta] nvarchar(100) NOT NULL DEFAULT '',
    [Iznos] decimal(18,4) NOT NULL DEFAULT 0,
    [NC] decimal(18,4) NOT NULL DEFAULT 0
)
GO

CREATE TABLE [dbo].[HH] (
    [ID] bigint NOT NULL DEFAULT 0,
    [MT] bigint NOT NULL DEFAULT 0,
    [Kasa] int NOT NULL DEFAULT 0,
    [Automatski] bit NOT NULL DEFAULT 0,
    [Aktivan] bit NOT NULL DEFAULT 0,
    [DatumOd] datetime NOT NULL DEFAULT 0,
    [DatumDo] datetime NOT NULL DEFAULT 0,
    [DaniUTjednu] int NOT NULL DEFAULT 0,
    [PonSatOd] datetime NOT NULL DEFAULT 0,
    [UtoSatOd] datetime NOT NULL DEFAULT 0,
    [SriSatOd] datetime NOT NULL DEFAULT 0,
    [CetSatOd] datetime NOT NULL DEFAULT 0,
    [PetSatOd] datetime NOT NULL DEFAULT 0,
    [SubSatOd] datetime NOT NULL DEFAULT 0,
    [NedSatOd] datetime NOT NULL DEFAULT 0,
    [PonSatDo] datetime NOT NULL DEFAULT 0,
    [UtoSatDo] datetime NOT NULL DEFAULT 0,
    [SriSatDo] datetime NOT NULL DEFAULT 0,
    [CetSatDo] datetime NOT NULL DEFAULT 0,
    [PetSatDo] datetime NOT NULL DEFAULT 0,
    [SubSatDo] datetime NOT NULL DEFAULT 0,
    [NedSatDo] datetime NOT NULL DEFAULT 0,
    [PrikaziOstaleArtikle] bit NOT NULL DEFAULT 1,
    [UserOrg] nvarchar(255) NOT NULL DEFAULT '',
    [DatumOrg] datetime NOT NULL DEFAULT 0,
    [UserLast] nvarchar(255) NOT NULL DEFAULT '',
    [DatumLast] datetime NOT NULL DEFAULT 0,
    [SatOd] datetime NOT NULL DEFAULT 0,
    [SatDo] datetime NOT NULL DEFAULT 0
)
GO

CREATE TABLE [dbo].[HHGlava] (
    [ID] bigint IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [Naziv] nvarchar(100) NOT NULL DEFAULT '',
    [Vrsta] int NOT NULL DEFAULT 0,
    [Postotak] decimal(18,2) NOT NULL DEFAULT 0,
    [VrstaCijene] int NOT NULL DEFAULT 3,
    [UserOrg] nvarchar(255) NOT NULL DEFAULT '',
    [DatumOrg] datetime NOT NULL DEFAULT 0,
    [UserLast] nvarchar(255) NOT NULL DEFAULT '',
    [DatumLast] datetime NOT NULL DEFAULT 0
)
GO

CREATE TABLE [dbo].[HHStavke] (
    [ID] bigint NOT NULL DEFAULT 0,
    [IDArtikla] bigint NOT NULL DEFAULT 0,
    [Brstavke] int NOT NULL DEFAULT 0
)
GO

CREATE TABLE [dbo].[Identifikatori] (
    [NazivIdent] nvarchar(255) NOT NULL DEFAULT '',
    [IDGrupe] int NOT NULL DEFAULT 0,
    [IdentID] int NOT NULL DEFAULT 0
)
GO

CREATE TABLE [dbo].[IdentifikatoriGrupe] (
    [NazivGrupe] nvarchar(50) NOT NULL DEFAULT '',
    [IDGrupe] int NOT NULL DEFAULT 0
)
GO

CREATE TABLE [dbo].[InventuraG] (
    [ID] bigint IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [UserLast] nvarchar(255) NOT NULL DEFAULT '',
    [UserStorno] nvarchar(255) NOT NULL DEFAULT '',
    [Godina] int NOT NULL DEFAULT 0,
    [MT] bigint NOT NULL DEFAULT 0,
    [BrInventure] int NOT NULL DEFAULT 0,
    [VrstaInventure] int NOT NULL DEFAULT 0,
    [Datum] datetime NULL,
    [Napomena] nvarchar(255) NOT NULL DEFAULT '',
    [IznosPrije] decimal(18,4) NOT NULL DEFAULT 0,
    [IznosPoslije] decimal(18,4) NOT NULL DEFAULT 0,
    [Zakljuceno] bit NOT NULL DEFAULT 0,
    [Storno] bit NOT NULL DEFAULT 0,
    [VrstaSkladista] nvarchar(10) NOT NULL DEFAULT '',
    [UserOrg] nvarchar(255) NOT NULL DEFAULT '',
    [DatumOrg] datetime NULL,
    [DatumLast] datetime NULL,
    [UserZaklj] nvarchar(255) NOT NULL DEFAULT '',
    [DatumZaklj] datetime NOT NULL DEFAULT 0,
    [DatumStorno] datetime NOT NULL DEFAULT 0,
    [ExportZaklj] bit NOT NULL DEFAULT 0,
    [ExportStorno] bit NOT NULL DEFAULT 0,
    [Z] int NOT NULL DEFAULT 0,
    [RealDatumZaklj] datetime NOT NULL DEFAULT 0,
    [RealDatumStorno] datetime NOT NULL DEFAULT 0,
    [LorrarenStatus] int NOT NULL DEFAULT 0,
    [DatumOtklj] datetime NOT NULL DEFAULT 0,
    [UserOtklj] nvarchar(255) NOT NULL DEFAULT ''
)
GO

CREATE TABLE [dbo].[InventuraS] (
    [ID] bigint NOT NULL DEFAULT 0,
    [BrStavke] int NOT NULL DEFAULT 0,
    [IDArtikla] bigint NOT NULL DEFAULT 0,
    [KolicinaPrije] decimal(18,4) NOT NULL DEFAULT 0,
    [KolicinaPoslije] decimal(18,4) NOT NULL DEFAULT 0,
    [NC] decimal(18,4) NOT NULL DEFAULT 0,
    [Marza] decimal(18,5) NOT NULL DEFAULT 0,
    [MarzaIznos] decimal(18,5) NOT NULL DEFAULT 0,
    [PDVID] int NOT NULL DEFAULT 0,
    [PDVStopa] decimal(18,2) NOT NULL DEFAULT 0,
    [PDVIznos] decimal(18,4) NOT NULL DEFAULT 0,
    [Ambalaza] decimal(18,2) NOT NULL DEFAULT 0,
    [MPC] decimal(18,2) NOT NULL DEFAULT 0,
    [UnesenaKolicina] decimal(18,2) NOT NULL DEFAULT 0,
    [UnesenaCijena] decimal(18,2) NOT NULL DEFAULT 0,
    [UdioJMJ] decimal(18,3) NOT NULL DEFAULT 0,
    [EAN] nvarchar(80) NOT NULL DEFAULT ''
)
GO

CREATE TABLE [dbo].[InventuraSkladista] (
    [MT] bigint NOT NULL DEFAULT 0,
    [DatumZaklj] datetime NOT NULL DEFAULT 0
)
GO

CREATE TABLE [dbo].[Jezici] (
    [ID] int NOT NULL DEFAULT 0,
    [Jezik] nvarchar(100) NOT NULL DEFAULT ''
)
GO

CREATE TABLE [dbo].[KalkulacijeG] (
    [ID] bigint IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [UserLast] nvarchar(255) NOT NULL DEFAULT '',
    [UserStorno] nvarchar(255) NOT NULL DEFAULT '',
    [MT] bigint NOT NULL DEFAULT 0,
    [Godina] int NOT NULL DEFAULT 0,
    [Broj] bigint NOT NULL DEFAULT 0,
    [Datum] datetime NULL,
    [Dobavljac] bigint NOT NULL DEFAULT 0,
    [VrijediOd] datetime NULL,
    [Napomena] nvarchar(255) NOT NULL DEFAULT '',
    [Zakljuceno] bit NOT NULL DEFAULT 0,
    [Storno] bit NOT NULL DEFAULT 0,
    [UserOrg] nvarchar(255) NOT NULL DEFAULT '',
    [DatumOrg] datetime NULL,
    [DatumLast] datetime NULL,
    [UserZaklj] nvarchar(255) NOT NULL DEFAULT '',
    [DatumZaklj] datetime NOT NULL DEFAULT 0,
    [DatumStorno] datetime NOT NULL DEFAULT 0,
    [ExportZaklj] bit NOT NULL DEFAULT 0,
    [ExportStorno] bit NOT NULL DEFAULT 0,
    [Aktivna] bit NOT NULL DEFAULT 0,
    [UserAktiviranja] nvarchar(255) NOT NULL DEFAULT '',
    [DatumAktiviranja] datetime NULL,
    [VrijediDo] datetime NOT NULL DEFAULT 0,
    [RealDatumZaklj] datetime NOT NULL DEFAULT 0,
    [RealDatumStorno] datetime NOT NULL DEFAULT 0,
    [Valuta] nvarchar(3) NOT NULL DEFAULT '',
    [Tecaj] decimal(18,5) NOT NULL DEFAULT 1,
    [IznosRn] decimal(18,5) NOT NULL DEFAULT 0,
    [IDPrimke] bigint NOT NULL DEFAULT 0,
    [DeviznaKalk] bit NOT NULL DEFAULT 0,
    [VanjskiID] nvarchar(255) NOT NULL DEFAULT '',
    [LorrarenStatus] int NOT NULL DEFAULT 0
)
GO

CREATE TABLE [dbo].[KalkulacijeProizvG] (
    [ID] bigint IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [Datum] datetime NULL,
    [MT] bigint NOT NULL DEFAULT 0,
    [Broj] bigint NOT NULL DEFAULT 0,
    [Godina] int NOT NULL DEFAULT 0,
    [Zakljuceno] bit NOT NULL DEFAULT 0,
    [Storno] bit NOT NULL DEFAULT 0,
    [VrstaSkladista] nvarchar(10) NOT NULL DEFAULT '',
    [DatumZaklj] datetime NOT NULL DEFAULT 0,
    [UserZaklj] nvarchar(100) NOT NULL DEFAULT '',
    [RealDatumZaklj] datetime NOT NULL DEFAULT 0,
    [DatumStorno] datetime NOT NULL DEFAULT 0,
    [UserStorno] nvarchar(100) NOT NULL DEFAULT '',
    [RealDatumStorno] datetime NOT NULL DEFAULT 0,
    [Napomena] nvarchar(255) NOT NULL DEFAULT '',
    [UserOrg] nvarchar(100) NOT NULL DEFAULT '',
    [DatumOrg] datetime NULL,
    [UserLast] nvarchar(100) NOT NULL DEFAULT '',
    [DatumLast] datetime NULL,
    [Z] int NOT NULL DEFAULT 0,
    [ExportZaklj] bit NOT NULL DEFAULT 0,
    [ExportStorno] bit NOT NULL DEFAULT 0
)
GO

CREATE TABLE [dbo].[KalkulacijeProizvS] (
    [ID] bigint NOT NULL DEFAULT 0,
    [NC] decimal(18,5) NOT NULL DEFAULT 0,
    [MarzaP] decimal(18,5) NOT NULL DEFAULT 0,
    [MarzaKn] decimal(18,5) NOT NULL DEFAULT 0,
    [VPCInterna] decimal(18,2) NOT NULL DEFAULT 0,
    [VPC] decimal(18,2) NOT NULL DEFAULT 0,
    [PDVID] int NOT NULL DEFAULT 0,
    [PDVStopa] decimal(18,2) NOT NULL DEFAULT 0,
    [PDVKn] decimal(18,5) NOT NULL DEFAULT 0,
    [Ambalaza] decimal(18,2) NOT NULL DEFAULT 0,
    [Trosak] decimal(18,2) NOT NULL DEFAULT 0,
    [IDArtikla] bigint NOT NULL DEFAULT 0,
    [EAN] nvarchar(80) NOT NULL DEFAULT '',
    [BrStavke] int NOT NULL DEFAULT 0,
    [MPC] decimal(18,2) NOT NULL DEFAULT 0
)
GO

CREATE TABLE [dbo].[KalkulacijeS] (
    [ID] bigint NOT NULL DEFAULT 0,
    [IDArtikla] bigint NOT NULL DEFAULT 0,
    [MPC] decimal(18,2) NOT NULL DEFAULT 0,
    [RB] int NOT NULL DEFAULT 0,
    [FakturnaCijena] decimal(18,5) NOT NULL DEFAULT 0,
    [RbtOsnovni_P] decimal(18,4) NOT NULL DEFAULT 0,
    [RbtOsnovni_KN] decimal(18,4) NOT NULL DEFAULT 0,
    [UkupniRabat_P] decimal(18,4) NOT NULL DEFAULT 0,
    [UkupniRabat_KN] decimal(18,4) NOT NULL DEFAULT 0,
    [RbtZbroj] bit NOT NULL DEFAULT 0,
    [NC] decimal(18,4) NOT NULL DEFAULT 0,
    [Marza_P] decimal(18,4) NOT NULL DEFAULT 0,
    [Marza_KN] decimal(18,4) NOT NULL DEFAULT 0,
    [PDV_ID] int NOT NULL DEFAULT 0,
    [PDV_P] decimal(18,4) NOT NULL DEFAULT 0,
    [PDV_KN] decimal(18,4) NOT NULL DEFAULT 0,
    [Ambalaza] decimal(18,2) NOT NULL DEFAULT 0,
    [FakturnaCijena_Valuta] decimal(18,2) NOT NULL DEFAULT 0,
    [RbtOsnovni_Valuta] decimal(18,5) NOT NULL DEFAULT 0,
    [Carina_P] decimal(18,5) NOT NULL DEFAULT 0,
    [Carina_KN] decimal(18,5) NOT NULL DEFAULT 0,
    [Trosarina_P] decimal(18,5) NOT NULL DEFAULT 0,
    [Trosarina_KN] decimal(18,5) NOT NULL DEFAULT 0,
    [ZavisniTrosak] decimal(18,5) NOT NULL DEFAULT 0,
    [NC_Valuta] decimal(18,5) NOT NULL DEFAULT 0,
    [ZadnjaCijena] decimal(18,4) NOT NULL DEFAULT 0,
    [RbtDodatni1_P] decimal(18,4) NOT NULL DEFAULT 0,
    [RbtDodatni1_KN] decimal(18,4) NOT NULL DEFAULT 0,
    [RbtDodatni2_P] decimal(18,4) NOT NULL DEFAULT 0,
    [RbtDodatni2_KN] decimal(18,4) NOT NULL DEFAULT 0,
    [RbtDodatni3_P] decimal(18,4) NOT NULL DEFAULT 0,
    [RbtDodatni3_KN] decimal(18,4) NOT NULL DEFAULT 0,
    [RbtDodatni4_P] decimal(18,4) NOT NULL DEFAULT 0,
    [RbtDodatni4_KN] decimal(18,4) NOT NULL DEFAULT 0,
    [RbtDodatni5_P] decimal(18,4) NOT NULL DEFAULT 0,
    [RbtDodatni5_KN] decimal(18,4) NOT NULL DEFAULT 0,
    [EAN] nvarchar(80) NOT NULL DEFAULT ''
)
GO

CREATE TABLE [dbo].[KalkulacijeT] (
    [ID] bigint NOT NULL DEFAULT 0,
    [RB] int NOT NULL DEFAULT 0,
    [NazivTroska] nvarchar(100) NOT NULL DEFAULT '',
    [IznosKn] decimal(18,5) NOT NULL DEFAULT 0,
    [IznosValuta] decimal(18,5) NOT NULL DEFAULT 0,
    [PDVID] int NOT NULL DEFAULT 0,
    [StopaPDV] decimal(18,2) NOT NULL DEFAULT 0,
    [IznosPDV] decimal(18,2) NOT NULL DEFAULT 0
)
GO

CREATE TABLE [dbo].[KnjigaPopisa] (
    [MT] bigint NOT NULL DEFAULT 0,
    [Godina] int NOT NULL DEFAULT 0,
    [RB] int NOT NULL DEFAULT 0,
    [Datum] datetime NULL,
    [NazivDokumenta] nvarchar(255) NOT NULL DEFAULT '',
    [BrojDokumenta] int NOT NULL DEFAULT 0,
    [Zaduzenje] decimal(18,4) NOT NULL DEFAULT 0,
    [Razduzenje] decimal(18,4) NOT NULL DEFAULT 0,
    [Saldo] decimal(18,4) NOT NULL DEFAULT 0,
    [VrstaDok] nvarchar(50) NOT NULL DEFAULT '',
    [IDDok] bigint NOT NULL DEFAULT 0
)
GO

CREATE TABLE [dbo].[Lock] (
    [RB] bigint IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [LockDatum] datetime NULL,
    [MT] bigint NOT NULL DEFAULT 0,
    [DatumZakljucivanja] datetime NULL,
    [UserZakljucivanja] nvarchar(100) NOT NULL DEFAULT ''
)
GO

CREATE TABLE [dbo].[LockPodaci] (
    [RB] int NOT NULL DEFAULT 0,
    [IDArtikla] bigint NOT NULL DEFAULT 0,
    [NC] decimal(18,5) NOT NULL DEFAULT 0,
    [Zaliha] decimal(18,5) NOT NULL DEFAULT 0,
    [MPC] decimal(18,2) NOT NULL DEFAULT 0
)
GO

CREATE TABLE [dbo].[LoyalityCard] (
    [NazivKorisnika] nvarchar(100) NOT NULL DEFAULT '',
    [AdresaKorisnika] nvarchar(100) NOT NULL DEFAULT '',
    [PTT] int NOT NULL DEFAULT 0,
    [Grad] nvarchar(50) NOT NULL DEFAULT '',
    [OIBKorisnika] nvarchar(100) NOT NULL DEFAULT '',
    [VrijediDo] datetime NULL,
    [Napomena] nvarchar(255) NOT NULL DEFAULT '',
    [Kartica] nvarchar(100) NOT NULL DEFAULT '',
    [Aktivan] bit NOT NULL DEFAULT 0,
    [EmailKorisnika] nvarchar(100) NOT NULL DEFAULT '',
    [KorisnikOd] datetime NULL,
    [UserOrg] nvarchar(255) NOT NULL DEFAULT '',
    [DatumOrg] datetime NULL,
    [DopustenaPlacanja] nvarchar(200) NOT NULL DEFAULT '0',
    [RazlogNeaktivnosti] nvarchar(255) NOT NULL DEFAULT '',
    [Popust] bit NOT NULL DEFAULT 0,
    [IznosPopusta] decimal(18,2) NOT NULL DEFAULT 0,
    [Cjenik] bit NOT NULL DEFAULT 0,
    [BrojCjenika] int NOT NULL DEFAULT 2,
    [SviArtikli] bit NOT NULL DEFAULT 0,
    [UserLast] nvarchar(255) NOT NULL DEFAULT '',
    [DatumLast] datetime NULL
)
GO

CREATE TABLE [dbo].[MedjusklG] (
    [ID] bigint IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [Otpremno] bigint NOT NULL DEFAULT 0,
    [Dopremno] bigint NOT NULL DEFAULT 0,
    [Godina] int NOT NULL DEFAULT 0,
    [RBMedjuskl] int NOT NULL DEFAULT 0,
    [Datum] datetime NULL,
    [Ulaz] decimal(18,3) NOT NULL DEFAULT 0,
    [Napomena] nvarchar(255) NOT NULL DEFAULT '',
    [Zakljuceno] bit NOT NULL DEFAULT 0,
    [Storno] bit NOT NULL DEFAULT 0,
    [VrstaSkladista] nvarchar(10) NOT NULL DEFAULT '',
    [UserOrg] nvarchar(255) NOT NULL DEFAULT '',
    [DatumOrg] datetime NULL,
    [Z] int NOT NULL DEFAULT 0,
    [ExportZaklj] bit NOT NULL DEFAULT 0,
    [ExportStorno] bit NOT NULL DEFAULT 0,
    [UserLast] nvarchar(255) NOT NULL DEFAULT '',
    [UserStorno] nvarchar(255) NOT NULL DEFAULT '',
    [DatumLast] datetime NULL,
    [UserZaklj] nvarchar(255) NOT NULL DEFAULT '',
    [DatumZaklj] datetime NOT NULL DEFAULT 0,
    [DatumStorno] datetime NOT NULL DEFAULT 0,
    [IDOrg] bigint NOT NULL DEFAULT 0,
    [RealDatumZaklj] datetime NOT NULL DEFAULT 0,
    [RealDatumStorno] datetime NOT NULL DEFAULT 0
)
GO

CREATE TABLE [dbo].[MedjusklS] (
    [IDGlave] bigint NOT NULL DEFAULT 0,
    [BrStavke] int NOT NULL DEFAULT 0,
    [IDArtikla] bigint NOT NULL DEFAULT 0,
    [Kolicina] decimal(18,3) NOT NULL DEFAULT 0,
    [NC] decimal(18,4) NOT NULL DEFAULT 0,
    [Marza] decimal(18,5) NOT NULL DEFAULT 0,
    [MarzaIznos] decimal(18,5) NOT NULL DEFAULT 0,
    [PDVID] int NOT NULL DEFAULT 0,
    [PDVStopa] decimal(18,2) NOT NULL DEFAULT 0,
    [PDVIznos] decimal(18,4) NOT NULL DEFAULT 0,
    [Ambalaza] decimal(18,2) NOT NULL DEFAULT 0,
    [MPC] decimal(18,2) NOT NULL DEFAULT 0,
    [EAN] nvarchar(80) NOT NULL DEFAULT '',
    [IDArtiklaUlaz] bigint NOT NULL DEFAULT 0,
    [VPCInterna] decimal(18,2) NOT NULL DEFAULT 0,
    [UnesenaKolicina] decimal(18,2) NOT NULL DEFAULT 0,
    [UnesenaCijena] decimal(18,2) NOT NULL DEFAULT 0,
    [UdioJMJ] decimal(18,3) NOT NULL DEFAULT 0,
    [FakturnaCijena] decimal(18,5) NOT NULL DEFAULT 0,
    [Rabat] decimal(18,2) NOT NULL DEFAULT 0,
    [RabatIznos] decimal(18,5) NOT NULL DEFAULT 0
)
GO

CREATE TABLE [dbo].[MenuDesigner] (
    [IDArtikla] bigint NOT NULL DEFAULT 0,
    [IDMenu] bigint NOT NULL DEFAULT 0,
    [Grupa] int NOT NULL DEFAULT 0,
    [NazivGrupe] nvarchar(50) NOT NULL DEFAULT '',
    [Kolicina] decimal(18,4) NOT NULL DEFAULT 0
)
GO

CREATE TABLE [dbo].[MPRFaktura_Tekst] (
    [Godina] int NOT NULL DEFAULT 0,
    [BrojFakture] bigint NOT NULL DEFAULT 0,
    [MT] bigint NOT NULL DEFAULT 0,
    [Tekst] nvarchar(255) NOT NULL DEFAULT ''
)
GO

CREATE TABLE [dbo].[MPRGlava] (
    [ID] bigint IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [Datum] datetime NULL,
    [Popust] decimal(18,2) NOT NULL DEFAULT 0,
    [MT] bigint NOT NULL DEFAULT 0,
    [Kasa] int NOT NULL DEFAULT 0,
    [Z] int NOT NULL DEFAULT 0,
    [Godina] int NOT NULL DEFAULT 0,
    [BezPoreza] bit NOT NULL DEFAULT 0,
    [BrojR1] bigint NOT NULL DEFAULT 0,
    [Kupac] bigint NOT NULL DEFAULT 0,
    [BrRacuna] nvarchar(50) NOT NULL DEFAULT '',
    [DatumRacuna] datetime NULL,
    [StornoVezaID] bigint NOT NULL DEFAULT 0,
    [Operater] int NOT NULL DEFAULT 0,
    [Sat] datetime NULL,
    [Stol] int NOT NULL DEFAULT 0,
    [Loyalty] nvarchar(255) NOT NULL DEFAULT '',
    [Dostavljac] int NOT NULL DEFAULT 0,
    [LorrarenStatus] int NOT NULL DEFAULT 0,
    [Napomena] nvarchar(255) NOT NULL DEFAULT '',
    [BrojFakture] bigint NOT NULL DEFAULT 0,
    [GodinaFakture] int NOT NULL DEFAULT 0,
    [DatumFakture] datetime NULL,
    [VrstaReprez] int NOT NULL DEFAULT 0,
    [Konobar] int NOT NULL DEFAULT 0,
    [vrstacijene] int NOT NULL DEFAULT 0,
    [ZBO] int NOT NULL DEFAULT 0,
    [exportzaklj] bit NOT NULL DEFAULT 0,
    [Fakturirano] bit NOT NULL DEFAULT 0,
    [UserFakture] nvarchar(255) NOT NULL DEFAULT '',
    [export] bit NOT NULL DEFAULT 0,
    [Tekst] nvarchar(220) NOT NULL DEFAULT '',
    [Dostava] bit NOT NULL DEFAULT 0,
    [Tecaj] decimal(18,6) NOT NULL DEFAULT 1,
    [Smjena] int NOT NULL DEFAULT 0,
    [KonobarZakljucen] bit NOT NULL DEFAULT 0,
    [Storno] decimal(18,2) NOT NULL DEFAULT 0,
    [TipGosta] nvarchar(50) NOT NULL DEFAULT '1',
    [Sank] int NOT NULL DEFAULT 0,
    [DrugaValuta] nvarchar(25) NOT NULL DEFAULT ''
)
GO

CREATE TABLE [dbo].[MPRMenu] (
    [ID] bigint NOT NULL DEFAULT 0,
    [Kolicina] decimal(18,3) NOT NULL DEFAULT 0,
    [IDArtikla] bigint NOT NULL DEFAULT 0,
    [BrStavke] bigint NOT NULL DEFAULT 0,
    [RBMenu] int NOT NULL DEFAULT 0,
    [MenuGrupa] int NOT NULL DEFAULT 0,
    [IDMenu] bigint NOT NULL DEFAULT 0,
    [PDVID] int NOT NULL DEFAULT 0,
    [PPID] int NOT NULL DEFAULT 0
)
GO

CREATE TABLE [dbo].[MPRNorm] (
    [ID] bigint NOT NULL DEFAULT 0,
    [IDSastojka] bigint NOT NULL DEFAULT 0,
    [Kolicina] decimal(18,3) NOT NULL DEFAULT 0,
    [Normativ] decimal(18,4) NOT NULL DEFAULT 0,
    [NC] decimal(18,4) NOT NULL DEFAULT 0,
    [BrStavke] int NOT NULL DEFAULT 0,
    [IDArtikla] bigint NOT NULL DEFAULT 0,
    [NormativNeto] decimal(18,4) NOT NULL DEFAULT 0
)
GO

CREATE TABLE [dbo].[MPRPlacanja] (
    [ID] bigint NOT NULL DEFAULT 0,
    [IDPlacanja] int NOT NULL DEFAULT 0,
    [Iznos] decimal(18,4) NOT NULL DEFAULT 0,
    [Datum] datetime NULL,
    [BrojRata] nvarchar(100) NOT NULL DEFAULT '',
    [Sifra] nvarchar(100) NOT NULL DEFAULT ''
)
GO

CREATE TABLE [dbo].[MprPorezi] (
    [ID] bigint NOT NULL DEFAULT 0,
    [IznosPoreza] decimal(18,4) NOT NULL DEFAULT 0,
    [BrStavke] int NOT NULL DEFAULT 0,
    [VrstaPoreza] int NOT NULL DEFAULT 0,
    [Stopa] decimal(18,2) NOT NULL DEFAULT 0,
    [PorezID] int NOT NULL DEFAULT 0,
    [Osnovica] decimal(18,4) NOT NULL DEFAULT 0
)
GO

CREATE TABLE [dbo].[MPRStavke] (
    [ID] bigint NOT NULL DEFAULT 0,
    [Kolicina] decimal(18,3) NOT NULL DEFAULT 0,
    [MPC] decimal(18,2) NOT NULL DEFAULT 0,
    [Popust] decimal(18,2) NOT NULL DEFAULT 0,
    [Iznos] decimal(18,4) NOT NULL DEFAULT 0,
    [BrStavke] int NOT NULL DEFAULT 0,
    [Ambalaza] decimal(18,2) NOT NULL DEFAULT 0,
    [IDArtikla] bigint NOT NULL DEFAULT 0,
    [NazivArtikla] nvarchar(50) NOT NULL DEFAULT '',
    [VrstaCijene] int NOT NULL DEFAULT 1,
    [NazivAkcije] nvarchar(200) NOT NULL DEFAULT '',
    [NC] decimal(18,4) NOT NULL DEFAULT 0,
    [Napomena] nvarchar(255) NOT NULL DEFAULT '',
    [Vrsta] int NOT NULL DEFAULT 0,
    [ID_HH] int NOT NULL DEFAULT 0
)
GO

CREATE TABLE [dbo].[MTPP] (
    [PPID] int NOT NULL DEFAULT 0,
    [MT] bigint NOT NULL DEFAULT 0,
    [Stopa] decimal(18,2) NOT NULL DEFAULT 0,
    [PrerStopa] decimal(18,4) NOT NULL DEFAULT 0,
    [UserOrg] nvarchar(255) NOT NULL DEFAULT '',
    [DatumOrg] datetime NULL,
    [Aktivno] bit NOT NULL DEFAULT 0
)
GO

CREATE TABLE [dbo].[NarucivanjeG] (
    [ID] bigint IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [LorrarenStatus] int NOT NULL DEFAULT 0,
    [Zakljuceno] bit NOT NULL DEFAULT 0,
    [Napomena] nvarchar(255) NOT NULL DEFAULT '',
    [Datum] datetime NULL,
    [Broj] bigint NOT NULL DEFAULT 0,
    [MT] bigint NOT NULL DEFAULT 0,
    [LorrarenBroj] nvarchar(50) NOT NULL DEFAULT '',
    [Godina] int NOT NULL DEFAULT 0,
    [PartnerID] bigint NOT NULL DEFAULT 0,
    [RealDatumZaklj] datetime NOT NULL DEFAULT 0,
    [RealDatumStorno] datetime NOT NULL DEFAULT 0,
    [Storno] bit NOT NULL DEFAULT 0,
    [UserOrg] nvarchar(255) NOT NULL DEFAULT '',
    [DatumOrg] datetime NULL,
    [UserLast] nvarchar(255) NOT NULL DEFAULT '',
    [DatumLast] datetime NULL,
    [UserZaklj] nvarchar(255) NOT NULL DEFAULT '',
    [DatumZaklj] datetime NOT NULL DEFAULT 0,
    [UserStorno] nvarchar(255) NOT NULL DEFAULT '',
    [DatumStorno] datetime NOT NULL DEFAULT 0,
    [ExportZaklj] bit NOT NULL DEFAULT 0,
    [ExportStorno] bit NOT NULL DEFAULT 0,
    [Z] bigint NOT NULL DEFAULT 0
)
GO

CREATE TABLE [dbo].[NarucivanjeS] (
    [Kolicina] decimal(18,3) NOT NULL DEFAULT 0,
    [IDArtikla] bigint NOT NULL DEFAULT 0,
    [IDGlave] bigint NOT NULL DEFAULT 0,
    [BrStavke] int NOT NULL DEFAULT 0,
    [EAN] nvarchar(80) NOT NULL DEFAULT '',
    [MPC] decimal(18,2) NOT NULL DEFAULT 0,
    [Iznos] decimal(18,2) NOT NULL DEFAULT 0
)
GO

CREATE TABLE [dbo].[Narudzbe] (
    [ID] bigint IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [Stol] int NOT NULL DEFAULT 0,
    [Operater] int NOT NULL DEFAULT 0,
    [MT] bigint NOT NULL DEFAULT 0,
    [Kasa] int NOT NULL DEFAULT 0,
    [IDArtikla] bigint NOT NULL DEFAULT 0,
    [Dostava] bit NOT NULL DEFAULT 0,
    [Predracun] int NOT NULL DEFAULT 0,
    [BrojNarudzbe] int NOT NULL DEFAULT 0,
    [BrStavke] int NOT NULL DEFAULT 0,
    [Vrijeme] datetime NULL,
    [Tanjur] int NOT NULL DEFAULT 0,
    [Naziv] nvarchar(50) NOT NULL DEFAULT '',
    [Kolicina] decimal(18,2) NOT NULL DEFAULT 0,
    [Cijena] decimal(18,2) NOT NULL DEFAULT 0,
    [Vrsta] int NOT NULL DEFAULT 0,
    [Printer] int NOT NULL DEFAULT 0,
    [PDV] int NOT NULL DEFAULT 0,
    [PP] int NOT NULL DEFAULT 0,
    [Ispisano] bit NOT NULL DEFAULT 0,
    [OmanFax] nvarchar(max) NOT NULL DEFAULT '',
    [Fax_J] int NOT NULL DEFAULT 0,
    [OpcijaIDGrupe1] int NOT NULL DEFAULT 0,
    [OpcijaID1] int NOT NULL DEFAULT 0,
    [OpcijaIDGrupe2] int NOT NULL DEFAULT 0,
    [OpcijaID2] int NOT NULL DEFAULT 0,
    [OpcijaIDGrupe3] int NOT NULL DEFAULT 0,
    [OpcijaID3] int NOT NULL DEFAULT 0,
    [OpcijaIDGrupe4] int NOT NULL DEFAULT 0,
    [OpcijaID4] int NOT NULL DEFAULT 0,
    [OpcijaIDGrupe5] int NOT NULL DEFAULT 0,
    [OpcijaID5] int NOT NULL DEFAULT 0,
    [IDRacuna] int NOT NULL DEFAULT 0,
    [UpdateID] bit NOT NULL DEFAULT 0,
    [Stolica] int NOT NULL DEFAULT 0,
    [Ambalaza] decimal(18,2) NOT NULL DEFAULT 0,
    [Status] int NOT NULL DEFAULT 0,
    [Fax] varbinary(max) NULL,
    [VrijemeKucanja] datetime NOT NULL DEFAULT 0,
    [IDVeza] bigint NOT NULL DEFAULT 0,
    [ID_HH] int NOT NULL DEFAULT 0,
    [Popust] decimal(18,2) NOT NULL DEFAULT 0,
    [VrstaCijene] int NOT NULL DEFAULT 1,
    [NazivAkcije] nvarchar(200) NOT NULL DEFAULT ''
)
GO

CREATE TABLE [dbo].[NarudzbeCook] (
    [ID] bigint NOT NULL DEFAULT 0,
    [VrijemePripreme] datetime NOT NULL DEFAULT 0,
    [VrijemeBrisanja] datetime NOT NULL DEFAULT 0,
    [VrijemeKucanja] datetime NOT NULL DEFAULT 0,
    [IDVeza] bigint NOT NULL DEFAULT 0,
    [MT] bigint NOT NULL DEFAULT 0,
    [Kasa] int NOT NULL DEFAULT 0,
    [Stol] int NOT NULL DEFAULT 0,
    [BrojNarudzbe] int NOT NULL DEFAULT 0,
    [BrStavke] int NOT NULL DEFAULT 0,
    [Vrijeme] datetime NOT NULL DEFAULT 0,
    [Operater] int NOT NULL DEFAULT 0,
    [Tanjur] int NOT NULL DEFAULT 0,
    [IDArtikla] bigint NOT NULL DEFAULT 0,
    [Naziv] nvarchar(50) NOT NULL DEFAULT '',
    [Kolicina] decimal(18,3) NOT NULL DEFAULT 0,
    [Cijena] decimal(18,2) NOT NULL DEFAULT 0,
    [Vrsta] int NOT NULL DEFAULT 0,
    [Printer] int NOT NULL DEFAULT 0,
    [PDV] int NOT NULL DEFAULT 0,
    [PP] int NOT NULL DEFAULT 0,
    [Ispisano] bit NOT NULL DEFAULT 0,
    [OmanFax] nvarchar(max) NOT NULL DEFAULT '',
    [Fax_J] int NOT NULL DEFAULT 0,
    [OpcijaIDGrupe1] int NOT NULL DEFAULT 0,
    [OpcijaID1] int NOT NULL DEFAULT 0,
    [OpcijaIDGrupe2] int NOT NULL DEFAULT 0,
    [OpcijaID2] int NOT NULL DEFAULT 0,
    [OpcijaIDGrupe3] int NOT NULL DEFAULT 0,
    [OpcijaID3] int NOT NULL DEFAULT 0,
    [OpcijaIDGrupe4] int NOT NULL DEFAULT 0,
    [OpcijaID4] int NOT NULL DEFAULT 0,
    [OpcijaIDGrupe5] int NOT NULL DEFAULT 0,
    [OpcijaID5] int NOT NULL DEFAULT 0,
    [IDRacuna] int NOT NULL DEFAULT 0,
    [UpdateID] bit NOT NULL DEFAULT 0,
    [Stolica] int NOT NULL DEFAULT 0,
    [Ambalaza] decimal(18,2) NOT NULL DEFAULT 0,
    [Status] int NOT NULL DEFAULT 0,
    [Fax] varbinary(max) NULL,
    [Dostava] bit NOT NULL DEFAULT 0
)
GO

CREATE TABLE [dbo].[Normativi] (
    [NormativNeto] decimal(18,4) NOT NULL DEFAULT 0,
    [NormativBruto] decimal(18,4) NOT NULL DEFAULT 0,
    [IDSastojka] bigint NOT NULL DEFAULT 0,
    [IDartikla] bigint NOT NULL DEFAULT 0,
    [UserORG] nvarchar(255) NOT NULL DEFAULT '',
    [DatumOrg] datetime NULL
)
GO

CREATE TABLE [dbo].[OpcijeArtiklaGastro] (
    [IDGrupe] int NOT NULL DEFAULT 0,
    [IDOpcije] int NOT NULL DEFAULT 0,
    [NazivOpcije] nvarchar(255) NOT NULL DEFAULT '',
    [Aktivno] bit NOT NULL DEFAULT 0,
    [UserOrg] nvarchar(255) NOT NULL DEFAULT '',
    [DatumOrg] datetime NULL,
    [UserLast] nvarchar(255) NOT NULL DEFAULT '',
    [DatumLast] datetime NULL
)
GO

CREATE TABLE [dbo].[OPCIJESOSP] (
    [IDOpcije] int NOT NULL DEFAULT 0,
    [IDGrupeOpcija] int NOT NULL DEFAULT 0,
    [NazivOpcijeOper] nvarchar(255) NOT NULL DEFAULT ''
)
GO

CREATE TABLE [dbo].[operateri_layout] (
    [layout_xml] nvarchar(max) NOT NULL DEFAULT ''
)
GO

CREATE TABLE [dbo].[OperateriOpcije] (
    [IDOper] bigint NOT NULL DEFAULT 0,
    [IDOpcijeOper] int NOT NULL DEFAULT 0
)
GO

CREATE TABLE [dbo].[Orderman] (
    [ID] int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [SerijskiBroj] bigint NULL,
    [MT] bigint NOT NULL DEFAULT 0,
    [BrBrivovik] int NULL,
    [PodBrBrivovik] int NOT NULL DEFAULT 0,
    [HardInit] bit NOT NULL DEFAULT 1,
    [PotrebanInit] int NOT NULL DEFAULT 0,
    [POSRAW] bit NOT NULL DEFAULT 1
)
GO

CREATE TABLE [dbo].[OrdermanScanCode] (
    [OrdermanSerNo] nvarchar(255) NOT NULL DEFAULT '',
    [ScanCode] nvarchar(255) NOT NULL DEFAULT '',
    [IDStavke] bigint NOT NULL DEFAULT 0,
    [Vrsta] int NOT NULL DEFAULT 0
)
GO

CREATE TABLE [dbo].[OtpisG] (
    [ID] bigint IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [UserLast] nvarchar(255) NOT NULL DEFAULT '',
    [UserStorno] nvarchar(255) NOT NULL DEFAULT '',
    [Godina] int NOT NULL DEFAULT 0,
    [MT] bigint NOT NULL DEFAULT 0,
    [BrojOtpisa] int NOT NULL DEFAULT 0,
    [Datum] datetime NULL,
    [Napomena] nvarchar(255) NOT NULL DEFAULT '',
    [Zakljuceno] bit NOT NULL DEFAULT 0,
    [Storno] bit NOT NULL DEFAULT 0,
    [VrstaSkladista] nvarchar(10) NOT NULL DEFAULT '',
    [UserOrg] nvarchar(255) NOT NULL DEFAULT '',
    [DatumOrg] datetime NULL,
    [DatumLast] datetime NULL,
    [UserZaklj] nvarchar(255) NOT NULL DEFAULT '',
    [DatumZaklj] datetime NOT NULL DEFAULT 0,
    [DatumStorno] datetime NOT NULL DEFAULT 0,
    [ExportZaklj] bit NOT NULL DEFAULT 0,
    [ExportStorno] bit NOT NULL DEFAULT 0,
    [Z] int NOT NULL DEFAULT 0,
    [RealDatumZaklj] datetime NOT NULL DEFAULT 0,
    [RealDatumStorno] datetime NOT NULL DEFAULT 0,
    [Popust] decimal(18,2) NOT NULL DEFAULT 0
)
GO

CREATE TABLE [dbo].[OtpisS] (
    [ID] bigint IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [IDGlave] bigint NOT NULL DEFAULT 0,
    [PDVID] int NOT NULL DEFAULT 0,
    [IDArtikla] bigint NOT NULL DEFAULT 0,
    [IDProdArtikla] bigint NOT NULL DEFAULT 0,
    [Kolicina] decimal(18,3) NOT NULL DEFAULT 0,
    [Ambalaza] decimal(18,2) NOT NULL DEFAULT 0,
    [PDVIznos] decimal(18,4) NOT NULL DEFAULT 0,
    [MPC] decimal(18,2) NOT NULL DEFAULT 0,
    [BrStavke] int NOT NULL DEFAULT 0,
    [UnesenaKolicina] decimal(18,2) NOT NULL DEFAULT 0,
    [UnesenaCijena] decimal(18,2) NOT NULL DEFAULT 0,
    [UdioJMJ] decimal(18,3) NOT NULL DEFAULT 0,
    [NC] decimal(18,4) NOT NULL DEFAULT 0,
    [PDVStopa] decimal(18,2) NOT NULL DEFAULT 0,
    [EAN] nvarchar(80) NOT NULL DEFAULT '',
    [NazivProdArt] nvarchar(255) NOT NULL DEFAULT '',
    [KolProdArtikla] decimal(18,4) NOT NULL DEFAULT 0,
    [Marza] decimal(18,5) NOT NULL DEFAULT 0,
    [MarzaIznos] decimal(18,5) NOT NULL DEFAULT 0,
    [Popust] decimal(18,2) NOT NULL DEFAULT 0
)
GO

CREATE TABLE [dbo].[OtpremnicaG] (
    [ID] bigint IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [UserLast] nvarchar(255) NOT NULL DEFAULT '',
    [UserStorno] nvarchar(255) NOT NULL DEFAULT '',
    [MT] bigint NOT NULL DEFAULT 0,
    [Godina] int NOT NULL DEFAULT 0,
    [Broj] bigint NOT NULL DEFAULT 0,
    [Datum] datetime NULL,
    [PartnerID] bigint NOT NULL DEFAULT 0,
    [Napomena] nvarchar(255) NOT NULL DEFAULT '',
    [Zakljuceno] bit NOT NULL DEFAULT 0,
    [Storno] bit NOT NULL DEFAULT 0,
    [VrstaSkladista] nvarchar(10) NOT NULL DEFAULT '',
    [UserOrg] nvarchar(255) NOT NULL DEFAULT '',
    [DatumOrg] datetime NULL,
    [DatumLast] datetime NULL,
    [UserZaklj] nvarchar(255) NOT NULL DEFAULT '',
    [DatumZaklj] datetime NOT NULL DEFAULT 0,
    [DatumStorno] datetime NOT NULL DEFAULT 0,
    [ExportZaklj] bit NOT NULL DEFAULT 0,
    [ExportStorno] bit NOT NULL DEFAULT 0,
    [Z] bigint NOT NULL DEFAULT 0,
    [RealDatumZaklj] datetime NOT NULL DEFAULT 0,
    [RealDatumStorno] datetime NOT NULL DEFAULT 0,
    [VPRID] bigint NOT NULL DEFAULT 0,
    [BrojFakture] bigint NOT NULL DEFAULT 0,
    [Auto] bit NOT NULL DEFAULT 0,
    [Napomena2] nvarchar(255) NOT NULL DEFAULT ''
)
GO

CREATE TABLE [dbo].[OtpremnicaS] (
    [ID] bigint NOT NULL DEFAULT 0,
    [IDArtikla] bigint NOT NULL DEFAULT 0,
    [Kolicina] decimal(18,3) NOT NULL DEFAULT 0,
    [Rabat] decimal(18,5) NOT NULL DEFAULT 0,
    [RabatIznos] decimal(18,5) NOT NULL DEFAULT 0,
    [Ambalaza] decimal(18,2) NOT NULL DEFAULT 0,
    [VPC] decimal(18,5) NOT NULL DEFAULT 0,
    [EAN] nvarchar(80) NOT NULL DEFAULT '',
    [JMJ] nvarchar(50) NOT NULL DEFAULT '',
    [PDVID] int NOT NULL DEFAULT 0,
    [PDVStopa] decimal(18,2) NOT NULL DEFAULT 0,
    [FakturnaCijena] decimal(18,5) NOT NULL DEFAULT 0,
    [BrStavke] int NOT NULL DEFAULT 0,
    [NC] decimal(18,5) NOT NULL DEFAULT 0,
    [Marza] decimal(18,5) NOT NULL DEFAULT 0,
    [MarzaIznos] decimal(18,5) NOT NULL DEFAULT 0,
    [PDVIznos] decimal(18,5) NOT NULL DEFAULT 0,
    [MPC] decimal(18,2) NOT NULL DEFAULT 0,
    [NazivArtikla] nvarchar(50) NOT NULL DEFAULT '',
    [Napomena] nvarchar(255) NOT NULL DEFAULT '',
    [UnesenaKolicina] decimal(18,2) NOT NULL DEFAULT 0,
    [UnesenaCijena] decimal(18,2) NOT NULL DEFAULT 0,
    [UdioJMJ] decimal(18,3) NOT NULL DEFAULT 0
)
GO

CREATE TABLE [dbo].[Placanja] (
    [Broj] int NOT NULL DEFAULT 0,
    [Iznos] decimal(18,2) NOT NULL DEFAULT 0,
    [MT] bigint NOT NULL DEFAULT 0,
    [Godina] int NOT NULL DEFAULT 0,
    [Ura] bit NOT NULL DEFAULT 0,
    [Datum] datetime NULL,
    [Napomena] nvarchar(255) NOT NULL DEFAULT '',
    [RB] int NOT NULL DEFAULT 0
)
GO

CREATE TABLE [dbo].[PonudaG] (
    [ID] bigint IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [UserLast] nvarchar(255) NOT NULL DEFAULT '',
    [UserStorno] nvarchar(255) NOT NULL DEFAULT '',
    [MT] bigint NOT NULL DEFAULT 0,
    [Godina] int NOT NULL DEFAULT 0,
    [Broj] bigint NOT NULL DEFAULT 0,
    [Datum] datetime NULL,
    [VrijediDo] datetime NULL,
    [PartnerID] bigint NOT NULL DEFAULT 0,
    [Zakljuceno] bit NOT NULL DEFAULT 0,
    [Storno] bit NOT NULL DEFAULT 0,
    [VrstaSkladista] nvarchar(10) NOT NULL DEFAULT '',
    [UserOrg] nvarchar(255) NOT NULL DEFAULT '',
    [DatumOrg] datetime NULL,
    [DatumLast] datetime NULL,
    [UserZaklj] nvarchar(255) NOT NULL DEFAULT '',
    [DatumZaklj] datetime NOT NULL DEFAULT 0,
    [DatumStorno] datetime NOT NULL DEFAULT 0,
    [ExportZaklj] bit NOT NULL DEFAULT 0,
    [ExportStorno] bit NOT NULL DEFAULT 0,
    [Z] bigint NOT NULL DEFAULT 0,
    [RealDatumZaklj] datetime NOT NULL DEFAULT 0,
    [RealDatumStorno] datetime NOT NULL DEFAULT 0,
    [Napomena] nvarchar(255) NOT NULL DEFAULT '',
    [Valuta] int NOT NULL DEFAULT 0,
    [Tecaj] decimal(18,6) NOT NULL DEFAULT 0,
    [BrojFakture] bigint NOT NULL DEFAULT 0,
    [DatumFakture] datetime NULL,
    [GodinaFakture] int NOT NULL DEFAULT 0,
    [UserFakture] nvarchar(255) NOT NULL DEFAULT '',
    [UserZakljFakture] nvarchar(255) NOT NULL DEFAULT '',
    [DatumZakljFakture] datetime NOT NULL DEFAULT 0,
    [UserStornoFakture] nvarchar(255) NOT NULL DEFAULT '',
    [DatumStornoFakture] datetime NOT NULL DEFAULT 0,
    [Napomena2] nvarchar(255) NOT NULL DEFAULT ''
)
GO

CREATE TABLE [dbo].[PonudaS] (
    [ID] bigint NOT NULL DEFAULT 0,
    [BrStavke] int NOT NULL DEFAULT 0,
    [IDArtikla] bigint NOT NULL DEFAULT 0,
    [Kolicina] decimal(18,3) NOT NULL DEFAULT 0,
    [NC] decimal(18,5) NOT NULL DEFAULT 0,
    [FakturnaCijena] decimal(18,5) NOT NULL DEFAULT 0,
    [Rabat] decimal(18,2) NOT NULL DEFAULT 0,
    [RabatIznos] decimal(18,5) NOT NULL DEFAULT 0,
    [Marza] decimal(18,5) NOT NULL DEFAULT 0,
    [MarzaIznos] decimal(18,5) NOT NULL DEFAULT 0,
    [PDVID] int NOT NULL DEFAULT 0,
    [PDVStopa] decimal(18,2) NOT NULL DEFAULT 0,
    [PDVIznos] decimal(18,5) NOT NULL DEFAULT 0,
    [Ambalaza] decimal(18,2) NOT NULL DEFAULT 0,
    [MPC] decimal(18,2) NOT NULL DEFAULT 0,
    [VPC] decimal(18,5) NOT NULL DEFAULT 0,
    [EAN] nvarchar(80) NOT NULL DEFAULT '',
    [NazivArtikla] nvarchar(50) NOT NULL DEFAULT '',
    [Napomena] nvarchar(255) NOT NULL DEFAULT '',
    [JMJ] nvarchar(50) NOT NULL DEFAULT '',
    [UnesenaKolicina] decimal(18,2) NOT NULL DEFAULT 0,
    [UnesenaCijena] decimal(18,2) NOT NULL DEFAULT 0,
    [UdioJMJ] decimal(18,3) NOT NULL DEFAULT 0
)
GO

CREATE TABLE [dbo].[PonudaValuta] (
    [ID] bigint NOT NULL DEFAULT 0,
    [BrStavke] int NOT NULL DEFAULT 0,
    [IDArtikla] bigint NOT NULL DEFAULT 0,
    [Kolicina] decimal(18,3) NOT NULL DEFAULT 0,
    [NC] decimal(18,5) NOT NULL DEFAULT 0,
    [FakturnaCijena] decimal(18,5) NOT NULL DEFAULT 0,
    [Rabat] decimal(18,2) NOT NULL DEFAULT 0,
    [RabatIznos] decimal(18,5) NOT NULL DEFAULT 0,
    [Marza] decimal(18,5) NOT NULL DEFAULT 0,
    [MarzaIznos] decimal(18,5) NOT NULL DEFAULT 0,
    [PDVID] int NOT NULL DEFAULT 0,
    [PDVStopa] decimal(18,2) NOT NULL DEFAULT 0,
    [PDVIznos] decimal(18,5) NOT NULL DEFAULT 0,
    [Ambalaza] decimal(18,2) NOT NULL DEFAULT 0,
    [MPC] decimal(18,2) NOT NULL DEFAULT 0,
    [VPC] decimal(18,5) NOT NULL DEFAULT 0,
    [EAN] nvarchar(80) NOT NULL DEFAULT '',
    [NazivArtikla] nvarchar(50) NOT NULL DEFAULT '',
    [Napomena] nvarchar(255) NOT NULL DEFAULT '',
    [JMJ] nvarchar(50) NOT NULL DEFAULT '',
    [UnesenaKolicina] decimal(18,2) NOT NULL DEFAULT 0,
    [UnesenaCijena] decimal(18,2) NOT NULL DEFAULT 0,
    [UdioJMJ] decimal(18,3) NOT NULL DEFAULT 0
)
GO

CREATE TABLE [dbo].[POSPrinteri] (
    [IDPrintera] int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [NazivPrintera] nvarchar(255) NOT NULL DEFAULT '',
    [ZnakovaURedu] int NOT NULL DEFAULT 0,
    [ESCBold] nvarchar(255) NOT NULL DEFAULT '',
    [ESCUnBold] nvarchar(255) NOT NULL DEFAULT '',
    [ESCNoz] nvarchar(255) NOT NULL DEFAULT '',
    [ESCLadica] nvarchar(255) NOT NULL DEFAULT '',
    [Feed] int NOT NULL DEFAULT 0,
    [Init] nvarchar(255) NOT NULL DEFAULT '',
    [ESCSlika] nvarchar(255) NOT NULL DEFAULT '',
    [ESCslip] nvarchar(50) NOT NULL DEFAULT '',
    [ESCkontrolna] nvarchar(50) NOT NULL DEFAULT '',
    [printajheader] bit NOT NULL DEFAULT 1,
    [PrintajFooter] bit NOT NULL DEFAULT 1,
    [FeedSlipHeader] int NOT NULL DEFAULT 0,
    [ESCSlipKrajPapira] nvarchar(50) NOT NULL DEFAULT '',
    [SlipBrojRedova] int NOT NULL DEFAULT 0
)
GO

CREATE TABLE [dbo].[PovratG] (
    [ID] bigint IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [UserLast] nvarchar(255) NOT NULL DEFAULT '',
    [UserStorno] nvarchar(255) NOT NULL DEFAULT '',
    [MT] bigint NOT NULL DEFAULT 0,
    [Godina] int NOT NULL DEFAULT 0,
    [BrojPovrata] int NOT NULL DEFAULT 0,
    [Datum] datetime NULL,
    [PartnerID] bigint NOT NULL DEFAULT 0,
    [Napomena] nvarchar(255) NOT NULL DEFAULT '',
    [Zakljuceno] bit NOT NULL DEFAULT 0,
    [Storno] bit NOT NULL DEFAULT 0,
    [VrstaSkladista] nvarchar(10) NOT NULL DEFAULT '',
    [UserOrg] nvarchar(255) NOT NULL DEFAULT '',
    [DatumOrg] datetime NULL,
    [DatumLast] datetime NULL,
    [UserZaklj] nvarchar(255) NOT NULL DEFAULT '',
    [DatumZaklj] datetime NOT NULL DEFAULT 0,
    [DatumStorno] datetime NOT NULL DEFAULT 0,
    [ExportZaklj] bit NOT NULL DEFAULT 0,
    [ExportStorno] bit NOT NULL DEFAULT 0,
    [Z] int NOT NULL DEFAULT 0,
    [RealDatumZaklj] datetime NOT NULL DEFAULT 0,
    [RealDatumStorno] datetime NOT NULL DEFAULT 0,
    [LorrarenStatus] int NOT NULL DEFAULT 0,
    [DatumOtklj] datetime NOT NULL DEFAULT 0,
    [UserOtklj] nvarchar(255) NOT NULL DEFAULT '',
    [VanjskiID] nvarchar(255) NOT NULL DEFAULT ''
)
GO

CREATE TABLE [dbo].[PovratS] (
    [IDGlave] bigint NOT NULL DEFAULT 0,
    [BrStavke] int NOT NULL DEFAULT 0,
    [IDArtikla] bigint NOT NULL DEFAULT 0,
    [UnesenaKolicina] decimal(18,2) NOT NULL DEFAULT 0,
    [UnesenaCijena] decimal(18,2) NOT NULL DEFAULT 0,
    [UdioJMJ] decimal(18,3) NOT NULL DEFAULT 0,
    [Kolicina] decimal(18,3) NOT NULL DEFAULT 0,
    [NC] decimal(18,4) NOT NULL DEFAULT 0,
    [PDVID] int NOT NULL DEFAULT 0,
    [PDVStopa] decimal(18,2) NOT NULL DEFAULT 0,
    [PDVIznos] decimal(18,4) NOT NULL DEFAULT 0,
    [EAN] nvarchar(80) NOT NULL DEFAULT '',
    [Marza] decimal(18,5) NOT NULL DEFAULT 0,
    [MarzaIznos] decimal(18,5) NOT NULL DEFAULT 0,
    [Ambalaza] decimal(18,2) NOT NULL DEFAULT 0,
    [MPC] decimal(18,2) NOT NULL DEFAULT 0,
    [KolicinaNesukladno] decimal(18,3) NOT NULL DEFAULT 0,
    [IDULRacuna] int NOT NULL DEFAULT 0,
    [FakturnaCijena] decimal(18,5) NOT NULL DEFAULT 0,
    [Rabat] decimal(18,2) NOT NULL DEFAULT 0,
    [RabatIznos] decimal(18,5) NOT NULL DEFAULT 0
)
GO

CREATE TABLE [dbo].[PredefPoruke] (
    [ID] int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [Poruka] nvarchar(50) NOT NULL DEFAULT '',
    [Hrana] bit NOT NULL DEFAULT 0,
    [Pice] bit NOT NULL DEFAULT 0,
    [Ostalo] bit NOT NULL DEFAULT 0
)
GO

CREATE TABLE [dbo].[PrimkeG] (
    [ID] bigint IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [UserLast] nvarchar(255) NOT NULL DEFAULT '',
    [UserStorno] nvarchar(255) NOT NULL DEFAULT '',
    [MT] bigint NOT NULL DEFAULT 0,
    [Godina] int NOT NULL DEFAULT 0,
    [BrojPrimke] int NOT NULL DEFAULT 0,
    [Datum] datetime NULL,
    [PartnerID] bigint NOT NULL DEFAULT 0,
    [Otpremnica] nvarchar(255) NOT NULL DEFAULT '',
    [Racun] nvarchar(255) NOT NULL DEFAULT '',
    [Zakljuceno] bit NOT NULL DEFAULT 0,
    [Storno] bit NOT NULL DEFAULT 0,
    [VrstaSkladista] nvarchar(10) NOT NULL DEFAULT '',
    [UserOrg] nvarchar(255) NOT NULL DEFAULT '',
    [DatumOrg] datetime NULL,
    [DatumLast] datetime NULL,
    [UserZaklj] nvarchar(255) NOT NULL DEFAULT '',
    [DatumZaklj] datetime NOT NULL DEFAULT 0,
    [DatumStorno] datetime NOT NULL DEFAULT 0,
    [ExportZaklj] bit NOT NULL DEFAULT 0,
    [ExportStorno] bit NOT NULL DEFAULT 0,
    [Z] int NOT NULL DEFAULT 0,
    [RealDatumZaklj] datetime NOT NULL DEFAULT 0,
    [RealDatumStorno] datetime NOT NULL DEFAULT 0,
    [DatumOtklj] datetime NOT NULL DEFAULT 0,
    [UserOtklj] nvarchar(255) NOT NULL DEFAULT '',
    [VanjskiID] nvarchar(255) NOT NULL DEFAULT '',
    [LorrarenStatus] int NOT NULL DEFAULT 0
)
GO

CREATE TABLE [dbo].[PrimkeS] (
    [IDGlave] bigint NOT NULL DEFAULT 0,
    [Kolicina] decimal(18,3) NOT NULL DEFAULT 0,
    [IDArtikla] bigint NOT NULL DEFAULT 0,
    [BrStavke] int NOT NULL DEFAULT 0,
    [MPC] decimal(18,2) NOT NULL DEFAULT 0,
    [NC] decimal(18,4) NOT NULL DEFAULT 0,
    [FakturnaCijena] decimal(18,5) NOT NULL DEFAULT 0,
    [Rabat] decimal(18,2) NOT NULL DEFAULT 0,
    [RabatIznos] decimal(18,5) NOT NULL DEFAULT 0,
    [Marza] decimal(18,5) NOT NULL DEFAULT 0,
    [MarzaIznos] decimal(18,5) NOT NULL DEFAULT 0,
    [PDVID] int NOT NULL DEFAULT 0,
    [PDVStopa] decimal(18,2) NOT NULL DEFAULT 0,
    [PDVIznos] decimal(18,4) NOT NULL DEFAULT 0,
    [Ambalaza] decimal(18,2) NOT NULL DEFAULT 0,
    [EAN] nvarchar(80) NOT NULL DEFAULT '',
    [IDULRacuna] int NOT NULL DEFAULT 0,
    [UnesenaKolicina] decimal(18,2) NOT NULL DEFAULT 0,
    [UdioJMJ] decimal(18,3) NOT NULL DEFAULT 0,
    [UnesenaCijena] decimal(18,2) NOT NULL DEFAULT 0
)
GO

CREATE TABLE [dbo].[PrimkeT] (
    [ID] bigint NOT NULL DEFAULT 0,
    [RB] int NOT NULL DEFAULT 0,
    [NazivTroska] nvarchar(100) NOT NULL DEFAULT '',
    [IznosKn] decimal(18,5) NOT NULL DEFAULT 0,
    [PDVID] int NOT NULL DEFAULT 0,
    [StopaPDV] decimal(18,2) NOT NULL DEFAULT 0,
    [IznosPDV] decimal(18,2) NOT NULL DEFAULT 0
)
GO

CREATE TABLE [dbo].[ProizvodnjaG] (
    [ID] bigint IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [Datum] datetime NULL,
    [MT] bigint NOT NULL DEFAULT 0,
    [Zakljuceno] bit NOT NULL DEFAULT 0,
    [DatumZaklj] datetime NOT NULL DEFAULT 0,
    [BrojProizvodnje] int NOT NULL DEFAULT 0,
    [VrstaSkladista] nvarchar(10) NOT NULL DEFAULT '',
    [Godina] int NOT NULL DEFAULT 0,
    [Storno] bit NOT NULL DEFAULT 0,
    [Napomena] nvarchar(255) NOT NULL DEFAULT '',
    [DatumStorno] datetime NOT NULL DEFAULT 0,
    [UserOrg] nvarchar(255) NOT NULL DEFAULT '',
    [DatumOrg] datetime NULL,
    [Z] int NOT NULL DEFAULT 0,
    [UserZaklj] nvarchar(255) NOT NULL DEFAULT '',
    [RealDatumZaklj] datetime NOT NULL DEFAULT 0,
    [UserStorno] nvarchar(255) NOT NULL DEFAULT '',
    [RealDatumStorno] datetime NOT NULL DEFAULT 0
)
GO

CREATE TABLE [dbo].[ProizvodnjaN] (
    [ID] bigint NOT NULL DEFAULT 0,
    [BrStavke] int NOT NULL DEFAULT 0,
    [Kolicina] decimal(18,3) NOT NULL DEFAULT 0,
    [IDArtikla] bigint NOT NULL DEFAULT 0,
    [IDSastojka] bigint NOT NULL DEFAULT 0,
    [NormativNetto] decimal(18,5) NOT NULL DEFAULT 0,
    [NormativBrutto] decimal(18,5) NOT NULL DEFAULT 0,
    [NC] decimal(18,4) NOT NULL DEFAULT 0,
    [MarzaIznos] decimal(18,5) NOT NULL DEFAULT 0,
    [PDVID] int NOT NULL DEFAULT 0,
    [PDVIznos] decimal(18,4) NOT NULL DEFAULT 0,
    [PDVStopa] decimal(18,2) NOT NULL DEFAULT 0,
    [MPC] decimal(18,2) NOT NULL DEFAULT 0,
    [Ambalaza] decimal(18,2) NOT NULL DEFAULT 0,
    [NazivSastojka] nvarchar(100) NOT NULL DEFAULT '',
    [Keub] bit NOT NULL DEFAULT 0,
    [GrupaKeub] int NOT NULL DEFAULT 0,
    [PodgrupaKeub] int NOT NULL DEFAULT 0
)
GO

CREATE TABLE [dbo].[ProizvodnjaS] (
    [IDGlave] bigint NOT NULL DEFAULT 0,
    [IDArtiklaUlaz] bigint NOT NULL DEFAULT 0,
    [BrStavke] int NOT NULL DEFAULT 0,
    [IDArtikla] bigint NOT NULL DEFAULT 0,
    [NazivArtikla] nvarchar(50) NOT NULL DEFAULT '',
    [Kolicina] decimal(18,3) NOT NULL DEFAULT 0,
    [Ambalaza] decimal(18,2) NOT NULL DEFAULT 0,
    [PDVIznos] decimal(18,4) NOT NULL DEFAULT 0,
    [MPC] decimal(18,2) NOT NULL DEFAULT 0,
    [NC] decimal(18,4) NOT NULL DEFAULT 0,
    [VPCInterna] decimal(18,2) NOT NULL DEFAULT 0,
    [MarzaIznos] decimal(18,5) NOT NULL DEFAULT 0,
    [PDVID] int NOT NULL DEFAULT 0,
    [PDVStopa] decimal(18,2) NOT NULL DEFAULT 0,
    [EAN] nvarchar(80) NOT NULL DEFAULT '',
    [Marza] decimal(18,5) NOT NULL DEFAULT 0,
    [VPC] decimal(18,2) NOT NULL DEFAULT 0,
    [Trosak] decimal(18,2) NOT NULL DEFAULT 0,
    [Keub] bit NOT NULL DEFAULT 0,
    [GrupaKeub] int NOT NULL DEFAULT 0,
    [PodgrupaKeub] int NOT NULL DEFAULT 0
)
GO

CREATE TABLE [dbo].[RacuniG] (
    [ID] bigint IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [Popust] decimal(18,2) NOT NULL DEFAULT 0,
    [BrRacuna] nvarchar(50) NOT NULL DEFAULT '',
    [MT] bigint NOT NULL DEFAULT 0,
    [Kasa] int NOT NULL DEFAULT 0,
    [Datum] datetime NULL,
    [DatumRacuna] datetime NULL,
    [IDOrg] bigint NOT NULL DEFAULT 0,
    [StornoVezaID] bigint NOT NULL DEFAULT 0,
    [Operater] int NOT NULL DEFAULT 0,
    [Sat] datetime NULL,
    [Stol] int NOT NULL DEFAULT 0,
    [Sank] int NOT NULL DEFAULT 0,
    [Loyalty] nvarchar(255) NOT NULL DEFAULT '',
    [Dostavljac] int NOT NULL DEFAULT 0,
    [Kupac] bigint NOT NULL DEFAULT 0,
    [BrojR1] bigint NOT NULL DEFAULT 0,
    [BrojFakture] bigint NOT NULL DEFAULT 0,
    [BezPoreza] bit NOT NULL DEFAULT 0,
    [Z] int NOT NULL DEFAULT 0,
    [Godina] int NOT NULL DEFAULT 0,
    [VrstaReprez] int NOT NULL DEFAULT 0,
    [ZBO] int NOT NULL DEFAULT 0,
    [Dostava] bit NOT NULL DEFAULT 0,
    [Napomena] nvarchar(255) NOT NULL DEFAULT '',
    [Fakturirano] bit NOT NULL DEFAULT 0
)
GO

CREATE TABLE [dbo].[RacuniMenu] (
    [ID] bigint NOT NULL DEFAULT 0,
    [Kolicina] decimal(18,3) NOT NULL DEFAULT 0,
    [IDArtikla] bigint NOT NULL DEFAULT 0,
    [BrStavke] bigint NOT NULL DEFAULT 0,
    [RBMenu] int NOT NULL DEFAULT 0,
    [MenuGrupa] int NOT NULL DEFAULT 0,
    [IDMenu] bigint NOT NULL DEFAULT 0,
    [PDVID] int NOT NULL DEFAULT 0,
    [PPID] int NOT NULL DEFAULT 0
)
GO

CREATE TABLE [dbo].[RacuniN] (
    [ID] bigint NOT NULL DEFAULT 0,
    [BrStavke] int NOT NULL DEFAULT 0,
    [Kolicina] decimal(18,3) NOT NULL DEFAULT 0,
    [IDArtikla] bigint NOT NULL DEFAULT 0,
    [IDSastojka] bigint NOT NULL DEFAULT 0,
    [Normativ] decimal(18,4) NOT NULL DEFAULT 0,
    [NC] decimal(18,4) NOT NULL DEFAULT 0
)
GO

CREATE TABLE [dbo].[RacuniP] (
    [ID] bigint NOT NULL DEFAULT 0,
    [Sifra] nvarchar(100) NOT NULL DEFAULT '',
    [IDPlacanja] int NOT NULL DEFAULT 0,
    [Iznos] decimal(18,4) NOT NULL DEFAULT 0,
    [Datum] datetime NULL,
    [BrojRata] nvarchar(100) NOT NULL DEFAULT ''
)
GO

CREATE TABLE [dbo].[RacuniPorezi] (
    [ID] bigint NOT NULL DEFAULT 0,
    [BrStavke] int NOT NULL DEFAULT 0,
    [VrstaPoreza] int NOT NULL DEFAULT 0,
    [PorezID] int NOT NULL DEFAULT 0,
    [Stopa] decimal(18,2) NOT NULL DEFAULT 0,
    [Osnovica] decimal(18,4) NOT NULL DEFAULT 0,
    [IznosPoreza] decimal(18,4) NOT NULL DEFAULT 0
)
GO

CREATE TABLE [dbo].[RacuniS] (
    [ID] bigint NOT NULL DEFAULT 0,
    [Ambalaza] decimal(18,2) NOT NULL DEFAULT 0,
    [BrStavke] int NOT NULL DEFAULT 0,
    [IDArtikla] bigint NOT NULL DEFAULT 0,
    [Kolicina] decimal(18,3) NOT NULL DEFAULT 0,
    [Iznos] decimal(18,4) NOT NULL DEFAULT 0,
    [NazivArtikla] nvarchar(50) NOT NULL DEFAULT '',
    [MPC] decimal(18,2) NOT NULL DEFAULT 0,
    [Popust] decimal(18,2) NOT NULL DEFAULT 0,
    [VrstaCijene] int NOT NULL DEFAULT 1,
    [NazivAkcije] nvarchar(200) NOT NULL DEFAULT '',
    [Napomena] nvarchar(255) NOT NULL DEFAULT '',
    [Vrsta] int NOT NULL DEFAULT 0,
    [NC] decimal(18,4) NOT NULL DEFAULT 0
)
GO

CREATE TABLE [dbo].[RepkaKartice] (
    [Ime] nvarchar(100) NOT NULL DEFAULT '',
    [VrijediDo] datetime NOT NULL DEFAULT 0,
    [Sifra] nvarchar(100) NOT NULL DEFAULT '0',
    [VrijediOd] datetime NOT NULL DEFAULT 0,
    [VrstaLimita] int NOT NULL DEFAULT 0,
    [Limit] decimal(18,2) NOT NULL DEFAULT 0,
    [NazivRepke] nvarchar(100) NOT NULL DEFAULT '',
    [UserLast] nvarchar(255) NOT NULL DEFAULT '',
    [DatumLast] datetime NOT NULL DEFAULT 0,
    [UserOrg] nvarchar(255) NOT NULL DEFAULT '',
    [DatumOrg] datetime NOT NULL DEFAULT 0
)
GO

-- Reservations as Alati > Rezervacije (frmRezervacije) lists and writes them; the upgrade's
-- RezervacijeFrizeri creates another shape only where no such table exists.
CREATE TABLE [dbo].[Rezervacije] (
    [MT] bigint NOT NULL DEFAULT 0,
    [Kasa] int NOT NULL DEFAULT 0,
    [RB] int NOT NULL DEFAULT 0,
    [Ime] nvarchar(100) NOT NULL DEFAULT '',
    [Email] nvarchar(100) NOT NULL DEFAULT '',
    [Telefon] nvarchar(50) NOT NULL DEFAULT '',
    [Datum] datetime NOT NULL DEFAULT 0,
    [BrojOsoba] nvarchar(50) NOT NULL DEFAULT '',
    [Stol] int NOT NULL DEFAULT 0,
    [Napomena] nvarchar(255) NOT NULL DEFAULT '',
    [Aktivna] bit NOT NULL DEFAULT 1,
    [WebRezervacija] bit NOT NULL DEFAULT 0
)
GO

CREATE TABLE [dbo].[SmartComm] (
    [RB] bigint IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [Naredba] nvarchar(50) NOT NULL DEFAULT '',
    [MTKreiranja] bigint NOT NULL DEFAULT 0,
    [MTPrimanja] bigint NOT NULL DEFAULT 0,
    [IDDokumenta] bigint NOT NULL DEFAULT 0,
    [DatumKreiranja] datetime NULL,
    [UserKreiranja] nvarchar(100) NOT NULL DEFAULT '',
    [Status] int NOT NULL DEFAULT 0
)
GO

CREATE TABLE [dbo].[Sortiranje] (
    [MT] bigint NOT NULL DEFAULT 0,
    [BrBrivovik] int NOT NULL DEFAULT 0,
    [PodBrBrivovik] int NOT NULL DEFAULT 0,
    [Vrsta] int NOT NULL DEFAULT 0,
    [IDOdjela] int NOT NULL DEFAULT 0,
    [IDArtikla] bigint NOT NULL DEFAULT 0,
    [RB] int NOT NULL DEFAULT 0
)
GO

CREATE TABLE [dbo].[Tecaj] (
    [NazivValute] nvarchar(50) NOT NULL DEFAULT '',
    [Tecaj] decimal(18,6) NOT NULL DEFAULT 1,
    [DatumOrg] datetime NOT NULL DEFAULT 0,
    [UserOrg] nvarchar(255) NOT NULL DEFAULT ''
)
GO

CREATE TABLE [dbo].[TMP_InventuraSBrivovik] (
    [LorrarenStatus] int NOT NULL DEFAULT 0,
    [RB] int NOT NULL DEFAULT 0,
    [KASA] int NOT NULL DEFAULT 0,
    [MT] bigint NOT NULL DEFAULT 0,
    [IDArtikla] bigint NOT NULL DEFAULT 0,
    [Naziv] nvarchar(255) NOT NULL DEFAULT '',
    [KolicinaZbirno] decimal(18,4) NOT NULL DEFAULT 0,
    [Kolicina] decimal(18,3) NOT NULL DEFAULT 0,
    [MPC] decimal(18,2) NOT NULL DEFAULT 0,
    [KalkulacijaOK] bit NOT NULL DEFAULT 0,
    [EAN] nvarchar(80) NOT NULL DEFAULT '',
    [BrListe] int NOT NULL DEFAULT 0,
    [Trg] int NOT NULL DEFAULT 1
)
GO

CREATE TABLE [dbo].[UlazniRacuni] (
    [ID] bigint IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [Datum] datetime NULL,
    [DatumKnjizenja] datetime NOT NULL DEFAULT 0,
    [BrojDok] nvarchar(50) NOT NULL DEFAULT '',
    [BrojUlRacuna] int NOT NULL DEFAULT 0,
    [IznosUlRacuna] decimal(18,4) NOT NULL DEFAULT 0,
    [Porez] decimal(18,2) NOT NULL DEFAULT 0,
    [MT] bigint NOT NULL DEFAULT 0,
    [Godina] int NOT NULL DEFAULT 0,
    [OdDatuma] datetime NULL,
    [DoDatuma] datetime NULL,
    [PartnerID] bigint NOT NULL DEFAULT 0,
    [IznosPrimka] decimal(18,4) NOT NULL DEFAULT 0,
    [IznosPovrat] decimal(18,4) NOT NULL DEFAULT 0,
    [UkupniIznosPrimkaPovrat] decimal(18,4) NOT NULL DEFAULT 0,
    [IznosOdobrenja] decimal(18,4) NOT NULL DEFAULT 0,
    [RazlikaZaTemelj] decimal(18,4) NOT NULL DEFAULT 0,
    [Odobrenje] bit NOT NULL DEFAULT 0,
    [Napomena] nvarchar(255) NOT NULL DEFAULT '',
    [Zakljuceno] bit NOT NULL DEFAULT 0,
    [Storno] bit NOT NULL DEFAULT 0,
    [VrstaSkladista] nvarchar(10) NOT NULL DEFAULT '',
    [UserOrg] nvarchar(255) NOT NULL DEFAULT '',
    [DatumOrg] datetime NULL,
    [UserLast] nvarchar(255) NOT NULL DEFAULT '',
    [DatumLast] datetime NULL,
    [UserZaklj] nvarchar(255) NOT NULL DEFAULT '',
    [DatumZaklj] datetime NOT NULL DEFAULT 0,
    [UserStorno] nvarchar(255) NOT NULL DEFAULT '',
    [DatumStorno] datetime NOT NULL DEFAULT 0,
    [ExportZaklj] bit NOT NULL DEFAULT 0,
    [ExportStorno] bit NOT NULL DEFAULT 0,
    [BrojPrimke] int NOT NULL DEFAULT 0
)
GO

CREATE TABLE [dbo].[UreIre] (
    [MT] bigint NOT NULL DEFAULT 0,
    [Godina] int NOT NULL DEFAULT 0,
    [VrstaDokumenta] int NOT NULL DEFAULT 4,
    [Ura] bit NOT NULL DEFAULT 0,
    [Broj] bigint NOT NULL DEFAULT 0,
    [Partner] bigint NOT NULL DEFAULT 0,
    [Datum] datetime NULL,
    [Dospijece] datetime NULL,
    [Opis] nvarchar(255) NOT NULL DEFAULT '',
    [PDV] decimal(18,2) NOT NULL DEFAULT 0,
    [Iznos] decimal(18,2) NOT NULL DEFAULT 0,
    [Placeno] decimal(18,2) NOT NULL DEFAULT 0,
    [PNB1] nvarchar(2) NOT NULL DEFAULT '',
    [BrRacuna] nvarchar(50) NOT NULL DEFAULT '',
    [ZiroRn] nvarchar(50) NOT NULL DEFAULT '',
    [PNB2] nvarchar(50) NOT NULL DEFAULT '',
    [IDVanjski] nvarchar(100) NOT NULL DEFAULT '',
    [DatumKnjizenja] datetime NOT NULL DEFAULT 0,
    [Poslano] bit NOT NULL DEFAULT 0
)
GO

CREATE TABLE [dbo].[user_config] (
    [id_operatera] int NOT NULL DEFAULT 0,
    [opt_name] nvarchar(255) NOT NULL DEFAULT '',
    [opt_value] nvarchar(max) NOT NULL DEFAULT '',
    [timestamp] datetime NULL,
    [deleted] bit NOT NULL DEFAULT 0
)
GO

CREATE TABLE [dbo].[Vaga] (
    [Flag] int NOT NULL DEFAULT 0,
    [ZnamSifre] int NOT NULL DEFAULT 0
)
GO

CREATE TABLE [dbo].[VagaPostavke] (
    [ID] bigint IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [Naziv] nvarchar(100) NOT NULL DEFAULT '',
    [MT] bigint NOT NULL DEFAULT 0,
    [Aktivno] bit NOT NULL DEFAULT 1,
    [BrojTipki] int NOT NULL DEFAULT 0,
    [IPAdresa] nvarchar(15) NOT NULL DEFAULT '',
    [ModelVage] int NOT NULL DEFAULT 0,
    [VrstaKomunikacije] int NOT NULL DEFAULT 1
)
GO

CREATE TABLE [dbo].[VagaTipke] (
    [ID] bigint NOT NULL DEFAULT 0,
    [MT] bigint NOT NULL DEFAULT 0,
    [Funkcija] int NOT NULL DEFAULT 0,
    [Tipka] int NOT NULL DEFAULT 0,
    [IDArtikla] bigint NOT NULL DEFAULT 0
)
GO

CREATE TABLE [dbo].[VPRGlava] (
    [ID] bigint IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [UserLast] nvarchar(255) NOT NULL DEFAULT '',
    [UserStorno] nvarchar(255) NOT NULL DEFAULT '',
    [MT] bigint NOT NULL DEFAULT 0,
    [Godina] int NOT NULL DEFAULT 0,
    [Broj] bigint NOT NULL DEFAULT 0,
    [Datum] datetime NULL,
    [PartnerID] bigint NOT NULL DEFAULT 0,
    [Otpremnica] nvarchar(255) NOT NULL DEFAULT '',
    [Racun] nvarchar(255) NOT NULL DEFAULT '',
    [Zakljuceno] bit NOT NULL DEFAULT 0,
    [Storno] bit NOT NULL DEFAULT 0,
    [VrstaSkladista] nvarchar(10) NOT NULL DEFAULT '',
    [UserOrg] nvarchar(255) NOT NULL DEFAULT '',
    [DatumOrg] datetime NULL,
    [DatumLast] datetime NULL,
    [UserZaklj] nvarchar(255) NOT NULL DEFAULT '',
    [DatumZaklj] datetime NOT NULL DEFAULT 0,
    [DatumStorno] datetime NOT NULL DEFAULT 0,
    [ExportZaklj] bit NOT NULL DEFAULT 0,
    [ExportStorno] bit NOT NULL DEFAULT 0,
    [Z] bigint NOT NULL DEFAULT 0,
    [RealDatumZaklj] datetime NOT NULL DEFAULT 0,
    [RealDatumStorno] datetime NOT NULL DEFAULT 0,
    [Napomena] nvarchar(255) NOT NULL DEFAULT '',
    [Dospijece] datetime NOT NULL DEFAULT 0,
    [BrojFakture] bigint NOT NULL DEFAULT 0,
    [DatumFakture] datetime NOT NULL DEFAULT 0,
    [GodinaFakture] int NOT NULL DEFAULT 0,
    [UserFakture] nvarchar(255) NOT NULL DEFAULT '',
    [UserZakljFakture] nvarchar(255) NOT NULL DEFAULT '',
    [DatumZakljFakture] datetime NOT NULL DEFAULT 0,
    [UserStornoFakture] nvarchar(255) NOT NULL DEFAULT '',
    [DatumStornoFakture] datetime NOT NULL DEFAULT 0,
    [Valuta] int NOT NULL DEFAULT 0,
    [Tecaj] decimal(18,6) NOT NULL DEFAULT 0,
    [Napomena2] nvarchar(255) NOT NULL DEFAULT ''
)
GO

CREATE TABLE [dbo].[VPRStavke] (
    [ID] bigint NOT NULL DEFAULT 0,
    [PDVID] int NOT NULL DEFAULT 0,
    [BrStavke] int NOT NULL DEFAULT 0,
    [Kolicina] decimal(18,3) NOT NULL DEFAULT 0,
    [PDVIznos] decimal(18,5) NOT NULL DEFAULT 0,
    [FakturnaCijena] decimal(18,5) NOT NULL DEFAULT 0,
    [IDArtikla] bigint NOT NULL DEFAULT 0,
    [NC] decimal(18,5) NOT NULL DEFAULT 0,
    [MPC] decimal(18,2) NOT NULL DEFAULT 0,
    [MarzaIznos] decimal(18,5) NOT NULL DEFAULT 0,
    [RabatIznos] decimal(18,5) NOT NULL DEFAULT 0,
    [Marza] decimal(18,5) NOT NULL DEFAULT 0,
    [PDVStopa] decimal(18,2) NOT NULL DEFAULT 0,
    [Ambalaza] decimal(18,2) NOT NULL DEFAULT 0,
    [VPC] decimal(18,5) NOT NULL DEFAULT 0,
    [Rabat] decimal(18,2) NOT NULL DEFAULT 0,
    [EAN] nvarchar(80) NOT NULL DEFAULT '',
    [NazivArtikla] nvarchar(50) NOT NULL DEFAULT '',
    [Napomena] nvarchar(255) NOT NULL DEFAULT '',
    [JMJ] nvarchar(50) NOT NULL DEFAULT '',
    [UnesenaKolicina] decimal(18,2) NOT NULL DEFAULT 0,
    [UnesenaCijena] decimal(18,2) NOT NULL DEFAULT 0,
    [UdioJMJ] decimal(18,3) NOT NULL DEFAULT 0
)
GO

CREATE TABLE [dbo].[VPRStavkeValuta] (
    [ID] bigint NOT NULL DEFAULT 0,
    [BrStavke] int NOT NULL DEFAULT 0,
    [IDArtikla] bigint NOT NULL DEFAULT 0,
    [Kolicina] decimal(18,3) NOT NULL DEFAULT 0,
    [NC] decimal(18,5) NOT NULL DEFAULT 0,
    [RabatIznos] decimal(18,5) NOT NULL DEFAULT 0,
    [Marza] decimal(18,5) NOT NULL DEFAULT 0,
    [MarzaIznos] decimal(18,5) NOT NULL DEFAULT 0,
    [PDVID] int NOT NULL DEFAULT 0,
    [PDVStopa] decimal(18,2) NOT NULL DEFAULT 0,
    [PDVIznos] decimal(18,5) NOT NULL DEFAULT 0,
    [Ambalaza] decimal(18,2) NOT NULL DEFAULT 0,
    [MPC] decimal(18,2) NOT NULL DEFAULT 0,
    [VPC] decimal(18,5) NOT NULL DEFAULT 0,
    [Rabat] decimal(18,2) NOT NULL DEFAULT 0,
    [FakturnaCijena] decimal(18,5) NOT NULL DEFAULT 0,
    [EAN] nvarchar(80) NOT NULL DEFAULT '',
    [Napomena] nvarchar(255) NOT NULL DEFAULT '',
    [JMJ] nvarchar(50) NOT NULL DEFAULT '',
    [NazivArtikla] nvarchar(50) NOT NULL DEFAULT '',
    [UnesenaKolicina] decimal(18,2) NOT NULL DEFAULT 0,
    [UnesenaCijena] decimal(18,2) NOT NULL DEFAULT 0,
    [UdioJMJ] decimal(18,3) NOT NULL DEFAULT 0
)
GO

CREATE TABLE [dbo].[Z] (
    [Z] int NOT NULL DEFAULT 0,
    [MT] bigint NOT NULL DEFAULT 0,
    [Datum] datetime NULL,
    [DatumOtvaranja] datetime NULL,
    [DatumZatvaranja] datetime NULL,
    [Otvoreno] bit NOT NULL DEFAULT 0,
    [UserOtvaranja] nvarchar(255) NOT NULL DEFAULT '',
    [UserZatvaranja] nvarchar(255) NOT NULL DEFAULT '',
    [Godina] int NOT NULL DEFAULT 0
)
GO

CREATE TABLE [dbo].[Zaliha] (
    [IDArtikla] bigint NOT NULL DEFAULT 0,
    [MT] bigint NOT NULL DEFAULT 0,
    [Zaliha] decimal(18,3) NOT NULL DEFAULT 0,
    [NC] decimal(18,4) NOT NULL DEFAULT 0,
    [Marza] decimal(18,5) NOT NULL DEFAULT 0,
    [PDVID] int NOT NULL DEFAULT 0,
    [PDVStopa] decimal(18,2) NOT NULL DEFAULT 0,
    [PDV] decimal(18,4) NOT NULL DEFAULT 0,
    [Ambalaza] decimal(18,2) NOT NULL DEFAULT 0,
    [MPC] decimal(18,2) NOT NULL DEFAULT 0
)
GO

CREATE TABLE [dbo].[ZalihaArhiva] (
    [IDArtikla] bigint NOT NULL DEFAULT 0,
    [Godina] int NOT NULL DEFAULT 0,
    [Datum] datetime NULL
)
GO

CREATE TABLE [dbo].[ZalihaPopis] (
    [IDArtikla] bigint NOT NULL DEFAULT 0,
    [MT] bigint NOT NULL DEFAULT 0,
    [PodSank] int NOT NULL DEFAULT 0,
    [Donos] decimal(18,5) NOT NULL DEFAULT 0,
    [Popis] decimal(18,5) NOT NULL DEFAULT 0,
    [ZBO] int NOT NULL DEFAULT 0,
    [RucniUlaz] decimal(18,5) NOT NULL DEFAULT 0,
    [RucniIzlaz] decimal(18,5) NOT NULL DEFAULT 0
)
GO

CREATE TABLE [dbo].[ZapisnikG] (
    [ID] bigint IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [UserLast] nvarchar(255) NOT NULL DEFAULT '',
    [UserStorno] nvarchar(255) NOT NULL DEFAULT '',
    [MT] bigint NOT NULL DEFAULT 0,
    [Godina] int NOT NULL DEFAULT 0,
    [BrojZapisnika] int NOT NULL DEFAULT 0,
    [Datum] datetime NULL,
    [DokumentUzrokVrsta] nvarchar(255) NOT NULL DEFAULT '',
    [DokumentUzrokID] int NOT NULL DEFAULT 0,
    [Zakljuceno] bit NOT NULL DEFAULT 0,
    [Storno] bit NOT NULL DEFAULT 0,
    [VrstaSkladista] nvarchar(10) NOT NULL DEFAULT '',
    [UserOrg] nvarchar(255) NOT NULL DEFAULT '',
    [DatumOrg] datetime NULL,
    [DatumLast] datetime NULL,
    [UserZaklj] nvarchar(255) NOT NULL DEFAULT '',
    [DatumZaklj] datetime NOT NULL DEFAULT 0,
    [DatumStorno] datetime NOT NULL DEFAULT 0,
    [ExportZaklj] bit NOT NULL DEFAULT 0,
    [ExportStorno] bit NOT NULL DEFAULT 0,
    [Z] int NOT NULL DEFAULT 0,
    [RealDatumZaklj] datetime NOT NULL DEFAULT 0,
    [RealDatumStorno] datetime NOT NULL DEFAULT 0
)
GO

CREATE TABLE [dbo].[ZapisnikS] (
    [IDZapisnika] int NOT NULL DEFAULT 0,
    [BrStavke] int NOT NULL DEFAULT 0,
    [IDArtikla] bigint NOT NULL DEFAULT 0,
    [Zaliha] decimal(18,5) NOT NULL DEFAULT 0,
    [NC] decimal(18,4) NOT NULL DEFAULT 0,
    [FakturnaCijena] decimal(18,5) NOT NULL DEFAULT 0,
    [Rabat] decimal(18,2) NOT NULL DEFAULT 0,
    [RabatIznos] decimal(18,5) NOT NULL DEFAULT 0,
    [PDVID] int NOT NULL DEFAULT 0,
    [PDVStopa] decimal(18,2) NOT NULL DEFAULT 0,
    [PDVIznos] decimal(18,4) NOT NULL DEFAULT 0,
    [Ambalaza] decimal(18,2) NOT NULL DEFAULT 0,
    [StaraMPC] decimal(18,4) NOT NULL DEFAULT 0,
    [NovaMPC] decimal(18,4) NOT NULL DEFAULT 0,
    [EAN] nvarchar(80) NOT NULL DEFAULT '',
    [StaraNC] decimal(18,5) NOT NULL DEFAULT 0
)
GO

-- First rows

INSERT INTO SmartVerzije (SO, SP, SC, SR, DB) VALUES ('0.0.0', '0.0.0', '', '', 0)
GO

INSERT INTO Config (NazivKorisnika, SusPDV, R12, Drzava) VALUES ('SmartOffice', 1, 1, 0)
GO

INSERT INTO MT (MT, NazivMT, PTT, Grad, Vrsta, Centrala, Aktivan, UserOrg, DatumOrg) VALUES (1, 'MT 1', 10000, 'Zagreb', 3, 1, 1, 'admin', GETDATE())
GO

INSERT INTO Operateri (Sifra, ImeOperatera, ImeOper, PrezimeOper, UserName, Pwd, AD, KratkaSifra, EmailAdresa, MT, OIB, Aktivno, UserOrg, DatumOrg)
VALUES ('1', 'Admin', 'Admin', '', 'admin', 'admin', 1, 1, '', 1, '', 1, 'admin', GETDATE())
GO

INSERT INTO MTOper (MT, IDOper) VALUES (1, 1)
GO

-- Options 1 to 523 are the ones OpcijeSOSP writes; the setup wizard grants them all to the first operator.
DECLARE @IDOpcije int
SET @IDOpcije = 1
WHILE @IDOpcije <= 523
BEGIN
    INSERT INTO OperateriOpcije (IDOper, IDOpcijeOper) VALUES (1, @IDOpcije)
    SET @IDOpcije = @IDOpcije + 1
END
GO

INSERT INTO PoreziPDV (ID, Naziv, Stopa, PrerStopa, UserOrg, DatumOrg) VALUES (1, 'PDV 25%', 25, 20, 'admin', GETDATE())
INSERT INTO PoreziPDV (ID, Naziv, Stopa, PrerStopa, UserOrg, DatumOrg) VALUES (2, 'PDV 13%', 13, 11.5044, 'admin', GETDATE())
INSERT INTO PoreziPDV (ID, Naziv, Stopa, PrerStopa, UserOrg, DatumOrg) VALUES (3, 'PDV 5%', 5, 4.7619, 'admin', GETDATE())
INSERT INTO PoreziPDV (ID, Naziv, Stopa, PrerStopa, UserOrg, DatumOrg) VALUES (4, 'PDV 0%', 0, 0, 'admin', GETDATE())
GO

INSERT INTO VrstePlacanja (ID, Naziv, Vrsta, Aktivno) VALUES (1, 'Gotovina', 0, 1)
INSERT INTO VrstePlacanja (ID, Naziv, Vrsta, Aktivno) VALUES (2, 'Kartice', 1, 1)
GO

INSERT INTO JMJ (NazivJMJ, Aktivan) VALUES ('kom', 1)
GO

INSERT INTO Odjeli (ID, Naziv, Aktivan, UserORG, DatumOrg) VALUES (1, 'Odjel 1', 1, 'admin', GETDATE())
GO

-- Stand-ins for the data of outside systems that no table of this program holds.
-- SC_Racuni stands in for the student-card system's meal records, which daj_realizaciju_xica
-- reads (Uvoz studentske prehrane) and the import marks imported: one row per article of a meal,
-- idMenu the outside article number of the menu a component row belongs to (0 for an item).
-- DokumentiGla and DokumentiDet stand in for the proxy database of the outside system that sends
-- documents (VI, @proxy_baza), which get_VI_glave, get_VI_stavke, kreiraj_VI_dok and odbaci_VI_dok
-- read: Preuzeto 0 new, 1 taken over, -1 rejected; Skladiste the store kind 'U', 'T' or 'UT'.
CREATE TABLE [dbo].[SC_Racuni] (
    [ID] bigint IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [matBrUstanove] bigint NOT NULL DEFAULT 0,
    [brRacunala] int NOT NULL DEFAULT 0,
    [datumDnevnika] datetime NULL,
    [vrijeme] datetime NULL,
    [brArtikla] bigint NOT NULL DEFAULT 0,
    [nazivArtikla] nvarchar(100) NOT NULL DEFAULT '',
    [idMenu] bigint NOT NULL DEFAULT 0,
    [kolicina] decimal(18,3) NOT NULL DEFAULT 0,
    [cijena] decimal(18,2) NOT NULL DEFAULT 0,
    [iznos] decimal(18,2) NOT NULL DEFAULT 0,
    [iznosSubvencije] decimal(18,2) NOT NULL DEFAULT 0,
    [imported] int NOT NULL DEFAULT 0
)
GO

CREATE TABLE [dbo].[DokumentiGla] (
    [DokumentiGlaId] int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [VrstaDok] nvarchar(10) NOT NULL DEFAULT '02',
    [BrojDok] nvarchar(50) NOT NULL DEFAULT '',
    [DatumDok] datetime NULL,
    [OIB] nvarchar(50) NOT NULL DEFAULT '',
    [TargetMT] bigint NOT NULL DEFAULT 0,
    [Skladiste] nvarchar(10) NOT NULL DEFAULT 'U',
    [Preuzeto] int NOT NULL DEFAULT 0
)
GO

CREATE TABLE [dbo].[DokumentiDet] (
    [DokumentiDetId] int IDENTITY(1,1) NOT NULL PRIMARY KEY,
    [DokumentiGlaId] int NOT NULL DEFAULT 0,
    [Robaid] nvarchar(50) NOT NULL DEFAULT '',
    [SifraRobe] nvarchar(50) NOT NULL DEFAULT '',
    [NazArtikla] nvarchar(255) NOT NULL DEFAULT '',
    [JMJArtikla] nvarchar(10) NOT NULL DEFAULT '',
    [faktorArtikla] decimal(18,5) NOT NULL DEFAULT 1,
    [Kolicina] decimal(18,3) NOT NULL DEFAULT 0,
    [FakCijena] decimal(18,5) NOT NULL DEFAULT 0,
    [Rabat] decimal(18,2) NOT NULL DEFAULT 0,
    [NabCijena] decimal(18,5) NOT NULL DEFAULT 0
)
GO

-- Hotel_Smjestaj stands for the hotel system's rooms, which Korištenje konzumacije
-- (frmPregledKonzumacija) lists to filter the consumption by room (H_Glava.IDSobe).
CREATE TABLE [dbo].[Hotel_Smjestaj] (
    [ID] int NOT NULL PRIMARY KEY,
    [Oznaka] nvarchar(50) NOT NULL DEFAULT ''
)
GO
