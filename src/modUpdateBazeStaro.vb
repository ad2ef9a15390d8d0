' Adds missing columns, tables, default constraints and indexes to a SQL Server database by
' running DDL through one reused SqlCommand on a shared connection. UpdateBazeStaro first runs its
' own inline steps. Most of them check INFORMATION_SCHEMA before changing anything, so a repeated
' run leaves existing objects alone. It then calls a fixed sequence of further routines with the
' same connection, ending with Inventura_index and InventuraSkladista. Each inline statement sits
' in its own Try with an empty Catch, so a failing step is skipped and the next one still runs.
Imports System.Data.SqlClient
Imports CrystalDecisions.CrystalReports.Engine

Partial Module modUpdateBazeStaro
    ''' <summary>
    ''' A caller may pass its own connection, which then replaces myConnection for this run and for
    ''' every routine called below. Passing nothing reuses whatever myConnection already holds. The
    ''' connection must be open, because every step executes on it directly.
    ''' </summary>
    Public Sub UpdateBazeStaro(Optional ByVal mConnection As SqlConnection = Nothing)

        If Not IsNothing(mConnection) Then
            myConnection = mConnection
        End If

        Dim SQLcmd As String = ""
        ' One command object is reused for every step. CommandText is overwritten before each
        ' ExecuteNonQuery, so the empty text given to the constructor is never executed.
        Dim myCommand As New SqlCommand(SQLcmd, myConnection)
        ' A timeout of 0 lets each statement run without limit instead of the 30-second SqlCommand
        ' default, which matters for column changes and index builds on large tables.
        myCommand.CommandTimeout = 0

        ' The empty Catch swallows any error, such as a closed connection or a missing table, so
        ' the caller gets no sign that this step failed. The same holds for every inline step
        ' below.
        Try
            ' Adding a NOT NULL column with a DEFAULT fills every existing row with that default,
            ' here 0, so old rows stay valid. numeric(18,2) allows 16 digits before the point and
            ' 2 after, for example 1234.56. This default's constraint name is generated by the
            ' server.
            SQLcmd = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'NarudzbeArhiva' AND COLUMN_NAME = 'Ambalaza') ALTER TABLE NarudzbeArhiva ADD Ambalaza numeric(18,2) NOT NULL DEFAULT 0"
            myCommand.CommandText = SQLcmd
            myCommand.ExecuteNonQuery()
        Catch ex As Exception

        End Try

        Try
            ' Once Centrala is present the existence check is false and the step does nothing, so
            ' running the upgrade again changes nothing here.
            SQLcmd = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'MT' AND COLUMN_NAME = 'Centrala') ALTER TABLE MT ADD Centrala bit NOT NULL DEFAULT 0"
            myCommand.CommandText = SQLcmd
            myCommand.ExecuteNonQuery()
        Catch ex As Exception

        End Try

        Try
            SQLcmd = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'MT' AND COLUMN_NAME = 'KreiranjeDok') ALTER TABLE MT ADD KreiranjeDok bit NOT NULL DEFAULT 0"
            myCommand.CommandText = SQLcmd
            myCommand.ExecuteNonQuery()
        Catch ex As Exception

        End Try

        Try
            ' The IF covers the whole CREATE TABLE, so an existing InfoPoruke is left as it is
            ' even if its columns differ from this definition. The clustered primary key spans ID,
            ' MT and IDOper, with ID as an identity starting at 1 and stepping by 1. A datetime
            ' default of 0 converts to the datetime base date, so rows inserted without DatumOrg
            ' or DatumSlanja carry that value rather than NULL.
            SQLcmd = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.TABLES WHERE TABLE_NAME = 'InfoPoruke' ) " & _
                     " CREATE TABLE InfoPoruke ( " & _
                     " ID bigint IDENTITY(1,1) NOT NULL, " & _
                     " MT bigint NOT NULL, " & _
                     " IDOper bigint NOT NULL, " & _
                     " Operater nvarchar(100) NULL CONSTRAINT DF_IN_Operater  DEFAULT (''), " & _
                     " Poruka ntext NULL CONSTRAINT DF_IN_Poruka  DEFAULT (''), " & _
                     " DatumOrg datetime NULL CONSTRAINT DF_IN_DatumOrg  DEFAULT ((0)), " & _
                     " Poslano bit NULL CONSTRAINT DF_IN_Poslano  DEFAULT ((0)), " & _
                     " DatumSlanja datetime NULL CONSTRAINT DF_IN_DatumSlanja  DEFAULT ((0)), " & _
                     " CONSTRAINT [PK_IN] PRIMARY KEY CLUSTERED ( " & _
                     " ID ASC, " & _
                     " MT ASC, " & _
                     " IDOper Asc " & _
                     " ) WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY] " & _
                     " ) ON [PRIMARY] TEXTIMAGE_ON [PRIMARY] "
            myCommand.CommandText = SQLcmd
            myCommand.ExecuteNonQuery()
        Catch ex As Exception

        End Try

        Try
            ' Unlike the plain ADD steps, this default gets the fixed name DF_EAN_GlavniEAN, so
            ' later DDL can refer to it by name, as the Adresar steps below do for their defaults.
            SQLcmd = " IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'EAN' AND COLUMN_NAME = 'GlavniEAN') " & _
                     " ALTER TABLE EAN ADD GlavniEAN bit NOT NULL CONSTRAINT [DF_EAN_GlavniEAN]  DEFAULT 0 "

            myCommand.CommandText = SQLcmd
            myCommand.ExecuteNonQuery()
        Catch ex As Exception

        End Try

        Try
            ' NarucivanjeG gets an identity ID as its only key. Its nullable columns still have
            ' defaults of 0 or an empty string, so an INSERT that omits them stores those values
            ' rather than NULL.
            SQLcmd = " IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.TABLES WHERE TABLE_NAME = 'NarucivanjeG' ) " & _
                     " CREATE TABLE [dbo].[NarucivanjeG]( " & _
                     " [ID] [bigint] IDENTITY(1,1) NOT NULL, " & _
                     " [MT] [bigint] NULL CONSTRAINT [DF_NarucivanjeG_MT]  DEFAULT ((0)), " & _
                     " [Godina] [int] NULL CONSTRAINT [DF_NarucivanjeG_Godina]  DEFAULT ((0)), " & _
                     " [Broj] [bigint] NULL CONSTRAINT [DF_Table_1_BrojPrimke_1]  DEFAULT ((0)), " & _
                     " [Datum] [datetime] NULL CONSTRAINT [DF_NarucivanjeG_Datum]  DEFAULT ((0)), " & _
                     " [Napomena] [nvarchar](255) NULL CONSTRAINT [DF_Table_1_Otpremnica]  DEFAULT (''), " & _
                     " [Zakljuceno] [bit] NULL CONSTRAINT [DF_NarucivanjeG_Zakljuceno]  DEFAULT ((0)), " & _
                     " [Storno] [bit] NULL CONSTRAINT [DF_NarucivanjeG_Storno]  DEFAULT ((0)), " & _
                     " [UserOrg] [nvarchar](255) NULL CONSTRAINT [DF_NarucivanjeG_UserOrg]  DEFAULT (''), " & _
                     " [DatumOrg] [datetime] NULL CONSTRAINT [DF_NarucivanjeG_DatumOrg]  DEFAULT ((0)), " & _
                     " [UserLast] [nvarchar](255) NULL CONSTRAINT [DF_NarucivanjeG_UserLast]  DEFAULT (''), " & _
                     " [DatumLast] [datetime] NULL CONSTRAINT [DF_NarucivanjeG_DatumLast]  DEFAULT ((0)), " & _
                     " [UserZaklj] [nvarchar](255) NULL CONSTRAINT [DF_NarucivanjeG_UserZaklj]  DEFAULT (''), " & _
                     " [DatumZaklj] [datetime] NULL CONSTRAINT [DF_NarucivanjeG_DatumZaklj]  DEFAULT ((0)), " & _
                     " [UserStorno] [nvarchar](255) NULL CONSTRAINT [DF_NarucivanjeG_UserStorno]  DEFAULT (''), " & _
                     " [DatumStorno] [datetime] NULL CONSTRAINT [DF_NarucivanjeG_DatumStorno]  DEFAULT ((0)), " & _
                     " [ExportZaklj] [bit] NULL CONSTRAINT [DF_NarucivanjeG_ExportZaklj]  DEFAULT ((0)), " & _
                     " [ExportStorno] [bit] NULL CONSTRAINT [DF_NarucivanjeG_ExportStorno]  DEFAULT ((0)), " & _
                     " [Z] [bigint] NULL CONSTRAINT [DF_NarucivanjeG_Z]  DEFAULT ((0)), " & _
                     " CONSTRAINT [PK_NarucivanjeG] PRIMARY KEY CLUSTERED " & _
                     " ( " & _
                     " [ID] Asc  )WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY] " & _
                     " ) ON [PRIMARY]"

            myCommand.CommandText = SQLcmd
            myCommand.ExecuteNonQuery()
        Catch ex As Exception

        End Try

        Try
            ' NarucivanjeS is keyed on IDGlave plus IDArtikla, so a given IDArtikla can appear
            ' once per IDGlave value, and inserting the same pair again fails with a primary key
            ' violation. No foreign key is declared. Kolicina as numeric(18,3) keeps three
            ' decimals, for example 2.125.
            SQLcmd = " IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.TABLES WHERE TABLE_NAME = 'NarucivanjeS' ) " & _
                     " CREATE TABLE [dbo].[NarucivanjeS]( " & _
                     " [IDGlave] [bigint] NOT NULL CONSTRAINT [DF_NarucivanjeS_IDGlave]  DEFAULT ((0)), " & _
                     " [IDArtikla] [bigint] NOT NULL CONSTRAINT [DF_NarucivanjeS_IDArtikla]  DEFAULT ((0)), " & _
                     " [Kolicina] [numeric](18, 3) NOT NULL CONSTRAINT [DF_NarucivanjeS_Kolicina]  DEFAULT ((0)), " & _
                     " CONSTRAINT [PK_NarucivanjeS_1] PRIMARY KEY CLUSTERED " & _
                     " ( " & _
                     " [IDGlave] ASC, " & _
                     " [IDArtikla] Asc  )WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY] " & _
                     " ) ON [PRIMARY] "

            myCommand.CommandText = SQLcmd
            myCommand.ExecuteNonQuery()
        Catch ex As Exception

        End Try

        Try
            ' This must run after the CREATE above. On a new database that CREATE makes the table
            ' without MPC and Iznos, and this step and the next add them. Where NarucivanjeS
            ' already existed, they add whichever of the two is missing.
            SQLcmd = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'NarucivanjeS' AND COLUMN_NAME = 'MPC') ALTER TABLE NarucivanjeS ADD MPC numeric(18,2) NOT NULL DEFAULT 0"
            myCommand.CommandText = SQLcmd
            myCommand.ExecuteNonQuery()
        Catch ex As Exception

        End Try

        Try
            SQLcmd = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'NarucivanjeS' AND COLUMN_NAME = 'Iznos') ALTER TABLE NarucivanjeS ADD Iznos numeric(18,2) NOT NULL DEFAULT 0"
            myCommand.CommandText = SQLcmd
            myCommand.ExecuteNonQuery()
        Catch ex As Exception

        End Try

        Try
            ' Only the CREATE is guarded, so a PripremaJela that already exists in another shape
            ' is not changed. NazivArtikla holds at most 50 characters.
            SQLcmd = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.TABLES WHERE TABLE_NAME = 'PripremaJela' ) " & _
                     " CREATE TABLE PripremaJela ( " & _
                     " [ID] [bigint] IDENTITY(1,1) NOT NULL, " & _
                     " [IDArtikla] bigint NOT NULL CONSTRAINT [DF_PripremaJela_IDArtikla]  DEFAULT ((0)), " & _
                     " [NazivArtikla] [nvarchar](50) NOT NULL CONSTRAINT [DF_PripremaJela_NazivArtikla]  DEFAULT (''), " & _
                     " [Kolicina] [numeric](18, 3) NOT NULL CONSTRAINT [DF_PripremaJela_Kolicina]  DEFAULT ((0)), " & _
                     " [IDOper] [bigint] NOT NULL CONSTRAINT [DF_PripremaJela_IDOper]  DEFAULT ((0)), " & _
                     " [Status] [int] NOT NULL CONSTRAINT [DF_PripremaJela_Status]  DEFAULT ((0)), " & _
                     " CONSTRAINT [PK_PripremaJela] PRIMARY KEY CLUSTERED " & _
                     " ( " & _
                     " [ID] ASC  )WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY] " & _
                     " ) ON [PRIMARY] "

            myCommand.CommandText = SQLcmd
            myCommand.ExecuteNonQuery()
        Catch ex As Exception

        End Try

        Try
            ' Decimala defaults to 1, not 0, so every JMJ row that existed before this column was
            ' added reads with the flag set.
            SQLcmd = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'JMJ' AND COLUMN_NAME = 'Decimala') ALTER TABLE JMJ ADD Decimala bit NOT NULL DEFAULT 1"
            myCommand.CommandText = SQLcmd
            myCommand.ExecuteNonQuery()
        Catch ex As Exception

        End Try


        Try
            ' The empty-string default lets existing Adresar rows satisfy NOT NULL. Values are
            ' capped at 50 characters.
            SQLcmd = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'Adresar' AND COLUMN_NAME = 'IDPartneraVanjski2') ALTER TABLE Adresar ADD IDPartneraVanjski2 nvarchar(50) NOT NULL DEFAULT ('')"
            myCommand.CommandText = SQLcmd
            myCommand.ExecuteNonQuery()
        Catch ex As Exception
        End Try


        '**** 7.321.200.2
        Try
            ' HardInit also defaults to 1, so Orderman rows already present get the flag set
            ' rather than cleared.
            SQLcmd = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'Orderman' AND COLUMN_NAME = 'HardInit') ALTER TABLE Orderman ADD HardInit bit NOT NULL DEFAULT 1"
            myCommand.CommandText = SQLcmd
            myCommand.ExecuteNonQuery()
        Catch ex As Exception
        End Try


        Try
            SQLcmd = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'Artikli_Dodatno' AND COLUMN_NAME = 'UnosMase') ALTER TABLE Artikli_Dodatno ADD UnosMase bit NOT NULL DEFAULT 0"
            myCommand.CommandText = SQLcmd
            myCommand.ExecuteNonQuery()
        Catch ex As Exception
        End Try

        Try
            ' A T-SQL IF governs only the single statement after it. The first IF guards the DROP
            ' CONSTRAINT, the second guards the ALTER COLUMN, and the final ADD CONSTRAINT runs
            ' with no check. The default must be dropped before MB can be altered, because SQL
            ' Server will not change a column that a default constraint depends on. It is then
            ' recreated under the same name, and all three statements go to the server as one
            ' batch.
            SQLcmd = " IF EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'Adresar' AND COLUMN_NAME = 'MB') " & _
                     " ALTER TABLE Adresar DROP CONSTRAINT DF_Adresar_MB " & _
                     " IF EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'Adresar' AND COLUMN_NAME = 'MB') " & _
                     " ALTER TABLE Adresar ALTER COLUMN MB nvarchar(50) NOT NULL " & _
                     " ALTER TABLE Adresar WITH NOCHECK ADD CONSTRAINT DF_Adresar_MB DEFAULT (0) FOR MB "
            myCommand.CommandText = SQLcmd
            myCommand.ExecuteNonQuery()
        Catch ex As Exception
        End Try

        Try
            ' Same three-statement sequence as for MB, applied to the PB column of Adresar.
            SQLcmd = " IF EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'Adresar' AND COLUMN_NAME = 'PB') " & _
                     " ALTER TABLE Adresar DROP CONSTRAINT DF_Adresar_PB " & _
                     " IF EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'Adresar' AND COLUMN_NAME = 'PB') " & _
                     " ALTER TABLE Adresar ALTER COLUMN PB nvarchar(50) NOT NULL " & _
                     " ALTER TABLE Adresar WITH NOCHECK ADD CONSTRAINT DF_Adresar_PB DEFAULT (0) FOR PB "
            myCommand.CommandText = SQLcmd
            myCommand.ExecuteNonQuery()
        Catch ex As Exception
        End Try

        Try
            ' Same sequence for MB on AdresarEvidencijski, using that table's own constraint name.
            SQLcmd = " IF EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'AdresarEvidencijski' AND COLUMN_NAME = 'MB') " & _
                     " ALTER TABLE AdresarEvidencijski DROP CONSTRAINT DF_AdresarEvidencijski_MB " & _
                     " IF EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'AdresarEvidencijski' AND COLUMN_NAME = 'MB') " & _
                     " ALTER TABLE AdresarEvidencijski ALTER COLUMN MB nvarchar(50) NOT NULL " & _
                     " ALTER TABLE AdresarEvidencijski WITH NOCHECK ADD CONSTRAINT DF_AdresarEvidencijski_MB DEFAULT (0) FOR MB "
            myCommand.CommandText = SQLcmd
            myCommand.ExecuteNonQuery()
        Catch ex As Exception
        End Try

        Try
            SQLcmd = " IF EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'AdresarEvidencijski' AND COLUMN_NAME = 'PB') " & _
                     " ALTER TABLE AdresarEvidencijski DROP CONSTRAINT DF_AdresarEvidencijski_PB " & _
                     " IF EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'AdresarEvidencijski' AND COLUMN_NAME = 'PB') " & _
                     " ALTER TABLE AdresarEvidencijski ALTER COLUMN PB nvarchar(50) NOT NULL " & _
                     " ALTER TABLE AdresarEvidencijski WITH NOCHECK ADD CONSTRAINT DF_AdresarEvidencijski_PB DEFAULT (0) FOR PB "
            myCommand.CommandText = SQLcmd
            myCommand.ExecuteNonQuery()
        Catch ex As Exception
        End Try

        Try
            ' MSUlazZaliha is a bit defaulting to 0, so existing MT rows read as not set.
            SQLcmd = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'MT' AND COLUMN_NAME = 'MSUlazZaliha') ALTER TABLE MT ADD MSUlazZaliha bit NOT NULL DEFAULT 0"
            myCommand.CommandText = SQLcmd
            myCommand.ExecuteNonQuery()
        Catch ex As Exception
        End Try

        ' From here on, each routine receives myConnection as chosen at the top, and they run
        ' strictly in the order written. These calls are outside any Try, so an exception thrown
        ' out of one of them skips every routine after it and reaches the caller of
        ' UpdateBazeStaro.
        UreIre_i_Placanja(myConnection)

        Fakturiranje(myConnection)

        Artikli_Pretvorba(myConnection)

        VPRacuni(myConnection)

        ZalihaArhiva(myConnection)

        MenuDesigner(myConnection)

        Narudzbe(myConnection)

        DnevnaPonuda(myConnection)

        DeviznaKalkulacija(myConnection)

        Orderman(myConnection)

        TMPArtikli(myConnection)

        Loyality(myConnection)

        MPRFaktura_Tekst(myConnection)

        KalulacijeProizvodnja(myConnection)

        Cjenik_Aktivan(myConnection)

        PrimkeMSPretvorba(myConnection)

        z(myConnection)

        ConfigOpcije(myConnection)

        KalkulacijeT_PrimkeT(myConnection)

        Proizvodnja(myConnection)

        SpajanjeArtikala(myConnection)

        Otpremnica(myConnection)

        MtVPMtMP(myConnection)

        TSDCU_Lokacije(myConnection)

        Artikli_dodatno_Keub(myConnection)

        PorukaRacun(myConnection)

        AdresarMB_PB(myConnection)

        Artikli_Picture(myConnection)

        Skladistenje(myConnection)

        Operatori(myConnection)

        Operatori2(myConnection)

        Hak(myConnection)

        Zapisnik(myConnection)

        RacuniIDOrg2(myConnection)

        RacuniIDOrg(myConnection)

        SmartComm(myConnection)

        Lock(myConnection)

        Gosti(myConnection)

        GostiPartneri(myConnection)

        Ponuda(myConnection)

        ObvezneOpcije(myConnection)

        TekstUmjestoDetaljnihStavakaNaRacunu(myConnection)

        MTAktivan(myConnection)

        RealDatum(myConnection)

        DozvoljenPopust(myConnection)

        VrstaGastroOpcija(myConnection)

        LockPodaci(myConnection)

        PutanjaSobeTuristSoft(myConnection)

        KalkulacijaDev(myConnection)

        Napomena2(myConnection)

        Dostava(myConnection)

        Zapisnik_NovaNC(myConnection)

        KonekcijaAuth(myConnection)

        VagaPostavke(myConnection)

        VagaTipke(myConnection)

        UreIreDatumKnjizenja(myConnection)

        OtkljucajPrimke(myConnection)

        FunkcijskeTipke(myConnection)

        VanjskiID(myConnection)

        KalkulacijeSEAN(myConnection)

        LorrarenStatus(myConnection)

        OdjeliAktivnost(myConnection)

        NarudzbeKolicina(myConnection)

        PovratNesukladno(myConnection)

        JMJDodatno(myConnection)

        JMJAktivan(myConnection)

        Artikli_Akcija(myConnection)

        Artikli_Akcija_LorrarenStatus(myConnection)

        Tuning_RegeneriranjeKP(myConnection)

        Tuning_SkladisnaKartica(myConnection)

        Tuning_IzracunTrenutneZalihe(myConnection)

        Tuning_RacuniUSTEP(myConnection)

        Tuning_PovratUSTEP(myConnection)

        Tuning_RacuniIZStepa(myConnection)

        Tuning_KreiranjeSastavnicaIZStepa(myConnection)

        Tuning_KreiranjMSU(myConnection)

        Tuning_IzradaNivelacija(myConnection)

        Tuning_AzurirajNC(myConnection)

        RacuniG_Index(myConnection)

        OtkljucajPovrate(myConnection)

        PolaPola(myConnection)

        BezPoreza(myConnection)

        NarudzbeCook(myConnection)

        NarudzbeMenuCook(myConnection)

        Artikli_akcija_Popust(myConnection)

        NarudzbecookFax(myConnection)

        InfoPoruke(myConnection)

        UlazniRacuni2(myConnection)

        AdresarBrojUgovoraPriOslobodjenjuPoreza(myConnection)

        KalulacijeProizvodnja2(myConnection)

        VrstaCijene(myConnection)

        RepkaKartice(myConnection)

        SifraKartice(myConnection)

        ObaveznaIdentifikacijaKodPlacanja(myConnection)

        HappyHour_Drop(myConnection)

        HH(myConnection)

        Jezici_Drzave(myConnection)

        HH2(myConnection)

        InfoMsg(myConnection)

        MT2(myConnection)

        TSDCU_Lokacije2(myConnection)

        Racuni_Tecaj(myConnection)

        Artikli_Dodatno2(myConnection)

        Smjena(myConnection)

        SortOdjela(myConnection)

        DROP_Z_LOG(myConnection)

        Z_LOG2(myConnection)

        Sortiranje(myConnection)

        Popis(myConnection)

        TSDCU_Lokacije3(myConnection)

        PredefPoruke(myConnection)

        OrdermanPoruke(myConnection)

        GrupeGastroArtikala2(myConnection)

        NoCook(myConnection)

        Funk678(myConnection)

        ArtiklKaoPoruka(myConnection)

        NarudzbePredefPLU(myConnection)

        MT_CjenikLokalno(myConnection)

        Narudzbe_ID(myConnection)

        Drzave_monete(myConnection)

        Drzava(myConnection)

        KonobarZaklj(myConnection)

        NazivEFT(myConnection)

        Zaliha_Kalk(myConnection)

        OtkljucajInventuru(myConnection)

        NarudzbeCook2(myConnection)

        RacuniStorno(myConnection)

        VrstePlacanja(myConnection)

        Spajanje_CENT(myConnection)

        LoyalityKartice(myConnection)

        Narucivanje(myConnection)

        POSPrinter2(myConnection)

        SankSkladiste(myConnection)

        ZalihaPopis(myConnection)

        RacuniStornoVeza(myConnection)

        Inventura_index(myConnection)

        ' Inventura_index and InventuraSkladista, defined below, run every statement inside a Try
        ' with an empty Catch, so a failing SQL step in either does not end this sequence with an
        ' exception.
        InventuraSkladista(myConnection)

    End Sub

    ''' <summary>
    ''' The parameter shadows the outer myConnection, so this routine uses only the connection it is
    ''' handed. If it is called with nothing, the command has no connection and both steps fail
    ''' silently. Neither step checks for existing objects. On any run after the first, the CREATE
    ''' and the ADD CONSTRAINT fail because the table and constraint names already exist, and the
    ''' empty Catch blocks absorb those errors.
    ''' </summary>
    Public Sub InventuraSkladista(Optional ByVal myConnection As SqlConnection = Nothing)

        Dim SQLcmd As String = ""
        Dim myCommand As New SqlCommand(SQLcmd, myConnection)
        myCommand.CommandTimeout = 0

        Try
            ' No primary key or index is defined, so the table accepts several rows with the same
            ' MT and DatumZaklj.
            SQLcmd = " CREATE TABLE [dbo].[InventuraSkladista]( " & _
                     " [MT] [bigint] NOT NULL, " & _
                     " [DatumZaklj] [datetime] NOT NULL " & _
                     " ) ON [PRIMARY]"
            myCommand.CommandText = SQLcmd
            myCommand.ExecuteNonQuery()
        Catch ex As Exception

        End Try

        Try

            ' The table is created with NOT NULL columns but no defaults, so these two
            ' constraints, sent as one batch split by a semicolon, are what let an INSERT omit MT
            ' or DatumZaklj. A DatumZaklj default of 0 becomes the datetime base date.
            SQLcmd = " ALTER TABLE [dbo].[InventuraSkladista] ADD  CONSTRAINT [DF_InventuraSkladista_MT]  DEFAULT ((0)) FOR [MT] ; " & _
                     "ALTER TABLE [dbo].[InventuraSkladista] ADD  CONSTRAINT [DF_InventuraSkladista_DatumZaklj]  DEFAULT ((0)) FOR [DatumZaklj]"

            myCommand.CommandText = SQLcmd
            myCommand.ExecuteNonQuery()
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Makes IX_InventuraG on InventuraG a unique index over MT, Godina, BrInventure and
    ''' VrstaSkladista, so no two rows can share all four values. Like InventuraSkladista, it uses
    ''' only the connection passed in.
    ''' </summary>
    Public Sub Inventura_index(Optional ByVal myConnection As SqlConnection = Nothing)

        Dim SQLcmd As String = ""
        Dim myCommand As New SqlCommand(SQLcmd, myConnection)
        myCommand.CommandTimeout = 0

        Try
            ' The drop happens before the create. It is skipped while existing rows repeat the
            ' four key columns, so the create cannot succeed and the old IX_InventuraG stays.
            SQLcmd = " IF  EXISTS (SELECT * FROM sys.indexes WHERE object_id = OBJECT_ID(N'[dbo].[InventuraG]') AND name = N'IX_InventuraG') " & _
                     " AND NOT EXISTS (SELECT [MT] FROM [dbo].[InventuraG] GROUP BY [MT], [Godina], [BrInventure], [VrstaSkladista] HAVING COUNT(*) > 1) " & _
                     " DROP INDEX [IX_InventuraG] ON [dbo].[InventuraG] WITH ( ONLINE = OFF )"
            ' Example: two rows with MT 1, BrInventure 5 and the same Godina and VrstaSkladista
            ' form a group with COUNT(*) = 2. The NOT EXISTS is then false, and nothing is
            ' dropped.
            myCommand.CommandText = SQLcmd
            myCommand.ExecuteNonQuery()
        Catch ex As Exception

        End Try

        Try
            ' The CREATE runs unconditionally with DROP_EXISTING = OFF, so it fails whenever
            ' IX_InventuraG still exists. It succeeds after the drop above, or on a database that
            ' never had the index, as long as no duplicate groups remain. With IGNORE_DUP_KEY =
            ' OFF, a later insert repeating all four values raises an error instead of being
            ' silently discarded.
            SQLcmd = " CREATE UNIQUE NONCLUSTERED INDEX [IX_InventuraG] ON [dbo].[InventuraG] " & _
                     " ( " & _
                     " [MT] ASC, " & _
                     " [Godina] ASC, " & _
                     " [BrInventure] ASC, " & _
                     " [VrstaSkladista] ASC " & _
                     " )WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, SORT_IN_TEMPDB = OFF, IGNORE_DUP_KEY = OFF, DROP_EXISTING = OFF, ONLINE = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY]"
            myCommand.CommandText = SQLcmd
            myCommand.ExecuteNonQuery()
        Catch ex As Exception

        End Try

    End Sub

End Module
