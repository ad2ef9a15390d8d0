' Brings an existing SQL Server database up to the schema the program expects by creating missing
' tables and adding missing columns, one private routine per feature area. Every routine builds
' one SqlCommand on the caller's connection, enlists it in the module-level mTransaction, and
' reuses that command for each statement by swapping CommandText. Table creation is guarded by an
' INFORMATION_SCHEMA.TABLES check and column additions by an INFORMATION_SCHEMA.COLUMNS check, so
' calling a routine again leaves existing objects alone. Errors are caught per Try block and
' mostly discarded; only the three LoyalityRucnoID additions report a failure to the user. None of
' the routines calls another or touches another's tables, so their calling order does not matter
' here.
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports Sistem_Info.CSistemInfo
Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports SmartOffice.SmartService
Imports System.Security.Cryptography

Partial Module modUpdateBaze

    ''' <summary>
    ''' Creates the StolLock table when it is absent. The clustered primary key spans MT, Kasa and
    ''' Stol, so each combination can appear once; with IGNORE_DUP_KEY OFF, inserting the same
    ''' triple again (for example MT 1, Kasa 2, Stol 5 twice) fails with a key violation instead of
    ''' being silently dropped.
    ''' </summary>
    Private Sub StolLock(Optional ByVal myConnection As SqlClient.SqlConnection = Nothing)
        Dim cmdLocal As SqlClient.SqlCommand
        Dim strSql = ""

        ' The command is bound to the caller's connection and to mTransaction. When no connection
        ' is passed, the command has none, the first ExecuteNonQuery throws, the empty Catch
        ' swallows it and nothing is created. The same pattern repeats in every routine below.
        cmdLocal = New SqlClient.SqlCommand("", myConnection, mTransaction)
        ' A CommandTimeout of 0 lets each DDL statement run with no time limit, which matters when
        ' ALTER TABLE has to fill a new column on a large table.
        cmdLocal.CommandTimeout = 0

        Try
            ' The existence check matches TABLE_NAME in any schema while the CREATE targets dbo,
            ' so a table of the same name in another schema also makes this step skip creation.
            strSql = " IF NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.TABLES WHERE TABLE_NAME = 'StolLock' ) " & _
                     " CREATE TABLE [dbo].[StolLock]( " & _
                     "	[MT] [bigint] NOT NULL, " & _
                     "	[Kasa] [bigint] NOT NULL, " & _
                     "	[Stol] [bigint] NOT NULL, " & _
                     " CONSTRAINT [PK_StolLock] PRIMARY KEY CLUSTERED " & _
                     " ( " & _
                     "	[MT] ASC, " & _
                     "	[Kasa] ASC, " & _
                     "	[Stol] ASC " & _
                     ")WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY] " & _
                     ") ON [PRIMARY]"

            cmdLocal.CommandText = strSql
            cmdLocal.ExecuteNonQuery()

            ' The default-constraint ALTERs have no existence guard. On the first run they follow
            ' the fresh CREATE; on later runs the constraint names already exist, SQL Server
            ' reports an error, and the empty Catch absorbs it, so a rerun changes nothing.
            ' Because the CREATE sits in the same Try, a failed CREATE also skips these defaults.
            strSql = " ALTER TABLE [dbo].[StolLock] ADD  CONSTRAINT [DF_StolLock_MT]  DEFAULT ((0)) FOR [MT];" & _
                     " ALTER TABLE [dbo].[StolLock] ADD  CONSTRAINT [DF_StolLock_Kasa]  DEFAULT ((0)) FOR [Kasa];" & _
                     " ALTER TABLE [dbo].[StolLock] ADD  CONSTRAINT [DF_StolLock_Stol]  DEFAULT ((0)) FOR [Stol]"

            cmdLocal.CommandText = strSql
            cmdLocal.ExecuteNonQuery()

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Creates MTPopusti, keyed by an IDENTITY ID that starts at 1 and steps by 1, so the first
    ''' inserted row gets 1 and the next gets 2 without the caller supplying it. MinIznos, MaxIznos
    ''' and Popust are numeric(18,2), so SQL Server rounds to two decimals: 12.345 is stored as
    ''' 12.35.
    ''' </summary>
    Private Sub MTPopusti(Optional ByVal myConnection As SqlClient.SqlConnection = Nothing)
        Dim cmdLocal As SqlClient.SqlCommand
        Dim strSql = ""

        cmdLocal = New SqlClient.SqlCommand("", myConnection, mTransaction)
        cmdLocal.CommandTimeout = 0

        Try
            strSql = " IF NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.TABLES WHERE TABLE_NAME = 'MTPopusti' ) " & _
                     " CREATE TABLE [dbo].[MTPopusti]( " & _
                     "	[ID] [bigint] IDENTITY(1,1) NOT NULL, " & _
                     "	[MT] [bigint] NOT NULL, " & _
                     "	[MinIznos] [numeric](18, 2) NOT NULL, " & _
                     "	[MaxIznos] [numeric](18, 2) NOT NULL, " & _
                     "	[Popust] [numeric](18, 2) NOT NULL, " & _
                     "	[Aktivno] [bit] NOT NULL, " & _
                     " CONSTRAINT [PK_MTPopusti_1] PRIMARY KEY CLUSTERED " & _
                     " ( " & _
                     "	[ID] ASC " & _
                     ")WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY] " & _
                     ") ON [PRIMARY]"

            cmdLocal.CommandText = strSql
            cmdLocal.ExecuteNonQuery()

            ' ID gets no default constraint because SQL Server does not allow a default on an
            ' IDENTITY column. Every other column defaults to 0, which for the bit column Aktivno
            ' means false.
            strSql = " ALTER TABLE [dbo].[MTPopusti] ADD  CONSTRAINT [DF_MTPopusti_MT]  DEFAULT ((0)) FOR [MT];" & _
                     " ALTER TABLE [dbo].[MTPopusti] ADD  CONSTRAINT [DF_MTPopusti_MinIznos]  DEFAULT ((0)) FOR [MinIznos];" & _
                     " ALTER TABLE [dbo].[MTPopusti] ADD  CONSTRAINT [DF_MTPopusti_MaxIznos]  DEFAULT ((0)) FOR [MaxIznos];" & _
                     " ALTER TABLE [dbo].[MTPopusti] ADD  CONSTRAINT [DF_MTPopusti_Popust]  DEFAULT ((0)) FOR [Popust];" & _
                     " ALTER TABLE [dbo].[MTPopusti] ADD  CONSTRAINT [DF_MTPopusti_Aktivno]  DEFAULT ((0)) FOR [Aktivno]"

            cmdLocal.CommandText = strSql
            cmdLocal.ExecuteNonQuery()

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Creates IPoruke with a bigint ID that is neither IDENTITY nor generated, so whoever inserts
    ''' must supply a unique ID; a repeated ID breaks PK_IPoruke.
    ''' </summary>
    Private Sub IPoruke(Optional ByVal myConnection As SqlClient.SqlConnection = Nothing)
        Dim cmdLocal As SqlClient.SqlCommand
        Dim strSql = ""

        cmdLocal = New SqlClient.SqlCommand("", myConnection, mTransaction)
        cmdLocal.CommandTimeout = 0

        Try
            strSql = " IF NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.TABLES WHERE TABLE_NAME = 'IPoruke' ) " & _
                     " CREATE TABLE [dbo].[IPoruke]( " & _
                     "	[ID] [bigint] NOT NULL, " & _
                     "	[Godina] [int] NOT NULL, " & _
                     "	[MTSalje] [int] NOT NULL, " & _
                     "	[MTPrima] [int] NOT NULL, " & _
                     "	[MTSaljeNaziv] [nvarchar] (100) NOT NULL, " & _
                     "	[MTPrimaNaziv] [nvarchar] (100) NOT NULL, " & _
                     "	[DatumKreiranja] [datetime] NOT NULL, " & _
                     "	[DatumSlanja] [datetime] NOT NULL, " & _
                     "	[DatumCitanja] [datetime] NOT NULL, " & _
                     "	[Kreirao] [nvarchar] (200) NOT NULL, " & _
                     "	[Procitao] [nvarchar] (200) NOT NULL, " & _
                     "	[PredmetPoruke] [nvarchar](100) NOT NULL, " & _
                     "	[Poruka] [nvarchar](max) NOT NULL, " & _
                     "	[DaniUTjednu] [int] NOT NULL, " & _
                     "	[SmartCommStatus] [int] NOT NULL, " & _
                     " CONSTRAINT [PK_IPoruke] PRIMARY KEY CLUSTERED " & _
                     " ( " & _
                     "	[ID] ASC " & _
                     ")WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY] " & _
                     ") ON [PRIMARY]"

            cmdLocal.CommandText = strSql
            cmdLocal.ExecuteNonQuery()

            ' The date columns default to 0, which SQL Server converts to the datetime base value
            ' (day 0). The nvarchar columns default to an empty string. As a result, an INSERT
            ' that lists only some columns still satisfies every NOT NULL rule.
            strSql = " ALTER TABLE [dbo].[IPoruke] ADD  CONSTRAINT [DF_IPoruke_ID]  DEFAULT ((0)) FOR [ID];" & _
                     " ALTER TABLE [dbo].[IPoruke] ADD  CONSTRAINT [DF_IPoruke_Godina]  DEFAULT ((0)) FOR [Godina];" & _
                     " ALTER TABLE [dbo].[IPoruke] ADD  CONSTRAINT [DF_IPoruke_MTSalje]  DEFAULT ((0)) FOR [MTSalje];" & _
                     " ALTER TABLE [dbo].[IPoruke] ADD  CONSTRAINT [DF_IPoruke_MTPrima]  DEFAULT ((0)) FOR [MTPrima];" & _
                     " ALTER TABLE [dbo].[IPoruke] ADD  CONSTRAINT [DF_IPoruke_MTSaljeNaziv]  DEFAULT ('') FOR [MTSaljeNaziv];" & _
                     " ALTER TABLE [dbo].[IPoruke] ADD  CONSTRAINT [DF_IPoruke_MTPrimaNaziv]  DEFAULT ('') FOR [MTPrimaNaziv];" & _
                     " ALTER TABLE [dbo].[IPoruke] ADD  CONSTRAINT [DF_IPoruke_DatumKreiranja]  DEFAULT ((0)) FOR [DatumKreiranja];" & _
                     " ALTER TABLE [dbo].[IPoruke] ADD  CONSTRAINT [DF_IPoruke_DatumSlanja]  DEFAULT ((0)) FOR [DatumSlanja];" & _
                     " ALTER TABLE [dbo].[IPoruke] ADD  CONSTRAINT [DF_IPoruke_DatumCitanja]  DEFAULT ((0)) FOR [DatumCitanja];" & _
                     " ALTER TABLE [dbo].[IPoruke] ADD  CONSTRAINT [DF_IPoruke_Kreirao]  DEFAULT ('') FOR [Kreirao];" & _
                     " ALTER TABLE [dbo].[IPoruke] ADD  CONSTRAINT [DF_IPoruke_Procitao]  DEFAULT ('') FOR [Procitao];" & _
                     " ALTER TABLE [dbo].[IPoruke] ADD  CONSTRAINT [DF_IPoruke_PredmetPoruke]  DEFAULT ('') FOR [PredmetPoruke]" & _
                     " ALTER TABLE [dbo].[IPoruke] ADD  CONSTRAINT [DF_IPoruke_Poruka]  DEFAULT ('') FOR [Poruka];" & _
                     " ALTER TABLE [dbo].[IPoruke] ADD  CONSTRAINT [DF_IPoruke_DaniUTjednu]  DEFAULT ((0)) FOR [DaniUTjednu];" & _
                     " ALTER TABLE [dbo].[IPoruke] ADD  CONSTRAINT [DF_IPoruke_SmartCommStatus]  DEFAULT ((0)) FOR [SmartCommStatus]"

            cmdLocal.CommandText = strSql
            cmdLocal.ExecuteNonQuery()

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Adds two columns to the existing NarucivanjeG table, each behind its own
    ''' INFORMATION_SCHEMA.COLUMNS check. Adding a NOT NULL column with a DEFAULT makes SQL Server
    ''' fill every existing row with that default, so current rows get Dokument '' and
    ''' SmartCommStatus 2.
    ''' </summary>
    Private Sub NarucivanjeLorraren(Optional ByVal myConnection As SqlClient.SqlConnection = Nothing)
        Dim cmdLocal As SqlClient.SqlCommand
        Dim strSql = ""

        cmdLocal = New SqlClient.SqlCommand("", myConnection, mTransaction)
        cmdLocal.CommandTimeout = 0

        Try
            ' The guard is evaluated on every call, so when the schema is already current each
            ' column costs one metadata lookup and no ALTER runs.
            strSql = "IF NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'NarucivanjeG' AND COLUMN_NAME = 'Dokument')" & _
                     " ALTER TABLE NarucivanjeG ADD Dokument nvarchar(10) NOT NULL DEFAULT ''"

            cmdLocal.CommandText = strSql
            cmdLocal.ExecuteNonQuery()

            ' SmartCommStatus defaults to 2 here, unlike the IPoruke column of the same name,
            ' which defaults to 0, so new rows in the two tables start with different status
            ' values.
            strSql = "IF NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'NarucivanjeG' AND COLUMN_NAME = 'SmartCommStatus')" & _
                      " ALTER TABLE NarucivanjeG ADD SmartCommStatus int NOT NULL DEFAULT 2"

            cmdLocal.CommandText = strSql
            cmdLocal.ExecuteNonQuery()


        Catch ex As Exception

        End Try
    End Sub


    ''' <summary>
    ''' Adds FiscalPhone to Brivovik and GoogleDiskPath to UdaljeneKonekcije when they are absent.
    ''' </summary>
    Private Sub KasaFiscalPhone(Optional ByVal myConnection As SqlClient.SqlConnection = Nothing)
        Dim cmdLocal As SqlClient.SqlCommand
        Dim strSql = ""

        cmdLocal = New SqlClient.SqlCommand("", myConnection, mTransaction)
        cmdLocal.CommandTimeout = 0

        Try
            ' Both ALTERs share one Try. If the Brivovik change fails, GoogleDiskPath is not added on
            ' this call. The IF guards let a later call add whichever column is still missing.
            strSql = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'Brivovik' AND COLUMN_NAME = 'FiscalPhone')" & _
             " ALTER TABLE Brivovik ADD FiscalPhone bit NOT NULL DEFAULT 0"

            cmdLocal.CommandText = strSql
            cmdLocal.ExecuteNonQuery()

            ' GoogleDiskPath is nvarchar(200); under default SQL Server settings a longer value is
            ' rejected with a truncation error rather than being cut.
            strSql = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'UdaljeneKonekcije' AND COLUMN_NAME = 'GoogleDiskPath')" & _
             " ALTER TABLE UdaljeneKonekcije ADD GoogleDiskPath nvarchar(200) NOT NULL DEFAULT ''"

            cmdLocal.CommandText = strSql
            cmdLocal.ExecuteNonQuery()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Adds Iban2, Swift2, Iban3 and Swift3 to Config in that order inside one Try, so the first
    ''' failing ALTER leaves the later columns unadded. Each guard skips columns that already exist,
    ''' so the next call resumes where the last one stopped. Existing Config rows receive '' in
    ''' every new column.
    ''' </summary>
    Private Sub Config_iban_swift(Optional ByVal myConnection As SqlClient.SqlConnection = Nothing)
        Dim cmdLocal As SqlClient.SqlCommand
        Dim strSql = ""

        cmdLocal = New SqlClient.SqlCommand("", myConnection, mTransaction)
        cmdLocal.CommandTimeout = 0

        Try
            strSql = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'Config' AND COLUMN_NAME = 'Iban2')" & _
             " ALTER TABLE Config ADD Iban2 nvarchar(100) NOT NULL DEFAULT ''"

            cmdLocal.CommandText = strSql
            cmdLocal.ExecuteNonQuery()

            strSql = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'Config' AND COLUMN_NAME = 'Swift2')" & _
             " ALTER TABLE Config ADD Swift2 nvarchar(100) NOT NULL DEFAULT ''"

            cmdLocal.CommandText = strSql
            cmdLocal.ExecuteNonQuery()

            strSql = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'Config' AND COLUMN_NAME = 'Iban3')" & _
             " ALTER TABLE Config ADD Iban3 nvarchar(100) NOT NULL DEFAULT ''"

            cmdLocal.CommandText = strSql
            cmdLocal.ExecuteNonQuery()

            strSql = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'Config' AND COLUMN_NAME = 'Swift3')" & _
             " ALTER TABLE Config ADD Swift3 nvarchar(100) NOT NULL DEFAULT ''"

            cmdLocal.CommandText = strSql
            cmdLocal.ExecuteNonQuery()

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Adds DatumDospijecaRacuna to PrimkeG. DEFAULT (0) on a datetime is stored as the datetime
    ''' base value, so every existing row, and any later insert that omits the column, gets that
    ''' value rather than NULL.
    ''' </summary>
    Private Sub PrimkeG_DatumDospijecaRacuna(Optional ByVal myConnection As SqlClient.SqlConnection = Nothing)
        Dim cmdLocal As SqlClient.SqlCommand
        Dim strSql = ""

        cmdLocal = New SqlClient.SqlCommand("", myConnection, mTransaction)
        cmdLocal.CommandTimeout = 0

        Try
            strSql = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'PrimkeG' AND COLUMN_NAME = 'DatumDospijecaRacuna')" & _
             " ALTER TABLE PrimkeG ADD DatumDospijecaRacuna datetime NOT NULL DEFAULT (0)"

            cmdLocal.CommandText = strSql
            cmdLocal.ExecuteNonQuery()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Creates two tables in separate Try blocks, so a failure while creating OtvaranjeStolaG or
    ''' its defaults does not stop OtvaranjeStolaS from being attempted. The single cmdLocal is
    ''' reused, and each block overwrites CommandText before executing.
    ''' </summary>
    Private Sub OtvaranjeStolova(Optional ByVal myConnection As SqlClient.SqlConnection = Nothing)
        Dim cmdLocal As SqlClient.SqlCommand
        Dim strSql = ""

        cmdLocal = New SqlClient.SqlCommand("", myConnection, mTransaction)
        cmdLocal.CommandTimeout = 0

        Try
            strSql = " IF NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.TABLES WHERE TABLE_NAME = 'OtvaranjeStolaG' ) " & _
                     " CREATE TABLE [dbo].[OtvaranjeStolaG]( " & _
                     "	[ID] [int] IDENTITY(1,1) NOT NULL, " & _
                     "	[MT] [bigint] NOT NULL, " & _
                     "	[Naziv] [nvarchar](100) NOT NULL, " & _
                     " CONSTRAINT [PK_OtvaranjeStolaG] PRIMARY KEY CLUSTERED " & _
                     " ( " & _
                     "	[ID] ASC " & _
                     ")WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY] " & _
                     ") ON [PRIMARY]"

            cmdLocal.CommandText = strSql
            cmdLocal.ExecuteNonQuery()

            strSql = " ALTER TABLE [dbo].[OtvaranjeStolaG] ADD  CONSTRAINT [DF_OtvaranjeStolaG_Naziv]  DEFAULT ((0)) FOR [Naziv];" & _
                     " ALTER TABLE [dbo].[OtvaranjeStolaG] ADD  CONSTRAINT [DF_OtvaranjeStolaG_MT]  DEFAULT ((0)) FOR [MT]"

            cmdLocal.CommandText = strSql
            cmdLocal.ExecuteNonQuery()

        Catch ex As Exception

        End Try
        Try
            ' OtvaranjeStolaS is keyed by ID plus BrStavke, so one ID can hold many rows as long
            ' as each BrStavke differs, for example (7,1), (7,2), (7,3). Its ID is plain int, the
            ' same type as OtvaranjeStolaG.ID, and is not generated, so inserts must supply it.
            strSql = " IF NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.TABLES WHERE TABLE_NAME = 'OtvaranjeStolaS' ) " & _
                     " CREATE TABLE [dbo].[OtvaranjeStolaS]( " & _
                     "	[ID] [int] NOT NULL, " & _
                     "	[BrStavke] [int] NOT NULL, " & _
                     "	[IDArtikla] [bigint] NOT NULL, " & _
                     "	[Vrsta] [int] NOT NULL, " & _
                     "	[Printer] [nvarchar](50) NOT NULL, " & _
                     " CONSTRAINT [PK_OtvaranjeStolaS] PRIMARY KEY CLUSTERED " & _
                     " ( " & _
                     "	[ID] ASC, " & _
                     "	[BrStavke] ASC " & _
                     ")WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY] " & _
                     ") ON [PRIMARY]"

            cmdLocal.CommandText = strSql
            cmdLocal.ExecuteNonQuery()

            strSql = " ALTER TABLE [dbo].[OtvaranjeStolaS] ADD  CONSTRAINT [DF_OtvaranjeStolaS_ID]  DEFAULT ((0)) FOR [ID];" & _
                     " ALTER TABLE [dbo].[OtvaranjeStolaS] ADD  CONSTRAINT [DF_OtvaranjeStolaS_BrStavke]  DEFAULT ((0)) FOR [BrStavke];" & _
                     " ALTER TABLE [dbo].[OtvaranjeStolaS] ADD  CONSTRAINT [DF_OtvaranjeStolaS_IDArtikla]  DEFAULT ((0)) FOR [IDArtikla];" & _
                     " ALTER TABLE [dbo].[OtvaranjeStolaS] ADD  CONSTRAINT [DF_OtvaranjeStolaS_Vrsta]  DEFAULT ((0)) FOR [Vrsta];" & _
                     " ALTER TABLE [dbo].[OtvaranjeStolaS] ADD  CONSTRAINT [DF_OtvaranjeStolaS_Printer]  DEFAULT ((0)) FOR [Printer]"

            cmdLocal.CommandText = strSql
            cmdLocal.ExecuteNonQuery()

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Adds five bit flags to LoyalityCard, creates LoyalityRucno, then adds LoyalityRucnoID to
    ''' H_Glava, RacuniG and MPRGlava. Every step has its own Try, so one failing step does not
    ''' block the rest, and the guards let a rerun finish whatever is still missing.
    ''' </summary>
    Private Sub LoyalityRucniOdabir(Optional ByVal myConnection As SqlClient.SqlConnection = Nothing)
        Dim cmdLocal As SqlClient.SqlCommand
        Dim strSql = ""

        cmdLocal = New SqlClient.SqlCommand("", myConnection, mTransaction)
        cmdLocal.CommandTimeout = 0

        Try
            ' Each new flag is a NOT NULL bit with default 0, so every existing LoyalityCard row
            ' starts with the flag off.
            strSql = "IF NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'LoyalityCard' AND COLUMN_NAME = 'RucniOdabir')" & _
               " ALTER TABLE LoyalityCard ADD RucniOdabir bit NOT NULL DEFAULT ((0))"

            cmdLocal.CommandText = strSql
            cmdLocal.ExecuteNonQuery()
        Catch ex As Exception

        End Try

        ' Because this is a separate Try, a failure adding RucniOdabir above does not prevent
        ' UnosBrojKartice or the later flags from being tried.
        Try
            strSql = "IF NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'LoyalityCard' AND COLUMN_NAME = 'UnosBrojKartice')" & _
                      " ALTER TABLE LoyalityCard ADD UnosBrojKartice bit NOT NULL DEFAULT ((0))"

            cmdLocal.CommandText = strSql
            cmdLocal.ExecuteNonQuery()
        Catch ex As Exception

        End Try

        Try
            strSql = "IF NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'LoyalityCard' AND COLUMN_NAME = 'UnosIme')" & _
                      " ALTER TABLE LoyalityCard ADD UnosIme bit NOT NULL DEFAULT ((0))"

            cmdLocal.CommandText = strSql
            cmdLocal.ExecuteNonQuery()
        Catch ex As Exception

        End Try

        Try
            strSql = "IF NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'LoyalityCard' AND COLUMN_NAME = 'UnosOsobniBroj')" & _
                      " ALTER TABLE LoyalityCard ADD UnosOsobniBroj bit NOT NULL DEFAULT ((0))"

            cmdLocal.CommandText = strSql
            cmdLocal.ExecuteNonQuery()
        Catch ex As Exception

        End Try

        Try
            strSql = "IF NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'LoyalityCard' AND COLUMN_NAME = 'UnosDrzava')" & _
                      " ALTER TABLE LoyalityCard ADD UnosDrzava bit NOT NULL DEFAULT ((0))"

            cmdLocal.CommandText = strSql
            cmdLocal.ExecuteNonQuery()
        Catch ex As Exception

        End Try

        Try
            ' LoyalityRucno.ID is bigint without IDENTITY, so inserts must supply it, and a
            ' repeated value violates PK_LoyalityRucno. The LoyalityRucnoID columns added below
            ' use the same bigint type.
            strSql = " IF NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.TABLES WHERE TABLE_NAME = 'LoyalityRucno' ) " & _
               " CREATE TABLE [dbo].[LoyalityRucno]( " & _
               "	[ID] [bigint] NOT NULL, " & _
               "	[MT] [bigint] NOT NULL, " & _
               "	[LoyalityKartica] [nvarchar](100) NOT NULL, " & _
               "	[BrojKartice] [nvarchar](200) NOT NULL, " & _
               "	[Ime] [nvarchar](200) NOT NULL, " & _
               "	[OsobniBroj] [nvarchar](200) NOT NULL, " & _
               "	[Drzava] [nvarchar](200) NOT NULL, " & _
               "	[UserOrg] [nvarchar](200) NOT NULL, " & _
               "	[DatumOrg] [datetime] NOT NULL, " & _
               "	[UserLast] [nvarchar](200) NOT NULL, " & _
               "	[DatumLast] [datetime] NOT NULL, " & _
               " CONSTRAINT [PK_LoyalityRucno] PRIMARY KEY CLUSTERED " & _
               " ( " & _
               "	[ID] ASC " & _
               ")WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY] " & _
               ") ON [PRIMARY]"

            cmdLocal.CommandText = strSql
            cmdLocal.ExecuteNonQuery()

            ' Text columns default to '' and DatumOrg and DatumLast to 0, the datetime base value.
            ' As in the other routines, these unguarded ALTERs fail once the constraint names
            ' exist, and the Catch discards that error together with any CREATE failure.
            strSql = " ALTER TABLE [dbo].[LoyalityRucno] ADD  CONSTRAINT [DF_LoyalityRucno_ID]  DEFAULT ((0)) FOR [ID];" & _
                     " ALTER TABLE [dbo].[LoyalityRucno] ADD  CONSTRAINT [DF_LoyalityRucno_MT]  DEFAULT ((0)) FOR [MT];" & _
                     " ALTER TABLE [dbo].[LoyalityRucno] ADD  CONSTRAINT [DF_LoyalityRucno_LoyalityKartica]  DEFAULT ('') FOR [LoyalityKartica];" & _
                     " ALTER TABLE [dbo].[LoyalityRucno] ADD  CONSTRAINT [DF_LoyalityRucno_BrojKartice]  DEFAULT ('') FOR [BrojKartice];" & _
                     " ALTER TABLE [dbo].[LoyalityRucno] ADD  CONSTRAINT [DF_LoyalityRucno_Ime]  DEFAULT ('') FOR [Ime];" & _
                     " ALTER TABLE [dbo].[LoyalityRucno] ADD  CONSTRAINT [DF_LoyalityRucno_OsobniBroj]  DEFAULT ('') FOR [OsobniBroj];" & _
                     " ALTER TABLE [dbo].[LoyalityRucno] ADD  CONSTRAINT [DF_LoyalityRucno_Drzava]  DEFAULT ('') FOR [Drzava];" & _
                     " ALTER TABLE [dbo].[LoyalityRucno] ADD  CONSTRAINT [DF_LoyalityRucno_UserOrg]  DEFAULT ('') FOR [UserOrg];" & _
                     " ALTER TABLE [dbo].[LoyalityRucno] ADD  CONSTRAINT [DF_LoyalityRucno_DatumOrg]  DEFAULT ((0)) FOR [DatumOrg];" & _
                     " ALTER TABLE [dbo].[LoyalityRucno] ADD  CONSTRAINT [DF_LoyalityRucno_UserLast]  DEFAULT ('') FOR [UserLast];" & _
                     " ALTER TABLE [dbo].[LoyalityRucno] ADD  CONSTRAINT [DF_LoyalityRucno_DatumLast]  DEFAULT ((0)) FOR [DatumLast]"

            cmdLocal.CommandText = strSql
            cmdLocal.ExecuteNonQuery()
        Catch ex As Exception

        End Try

        Try
            ' Adds LoyalityRucnoID to H_Glava, and every existing row gets 0. On failure the Catch
            ' shows a modal XtraMessageBox with the error text, which pauses this routine until
            ' the user clicks OK; the RacuniG step then still runs.
            strSql = "IF NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'H_Glava' AND COLUMN_NAME = 'LoyalityRucnoID')" & _
                     " ALTER TABLE H_Glava ADD LoyalityRucnoID bigint NOT NULL DEFAULT ((0))"

            cmdLocal.CommandText = strSql
            cmdLocal.ExecuteNonQuery()

        Catch ex As Exception
            XtraMessageBox.Show("GREŠKA PRI DODAVANJU POLJA LoyalityRucnoID U TABLICU H_Glava" & vbCrLf & vbCrLf & ex.Message, _
                                "UPDATE DB", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

        Try
            ' The same guarded addition for RacuniG. Its Catch reports on its own, so one run can
            ' show up to three separate messages, one per table.
            strSql = "IF NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'RacuniG' AND COLUMN_NAME = 'LoyalityRucnoID')" & _
                     " ALTER TABLE RacuniG ADD LoyalityRucnoID bigint NOT NULL DEFAULT ((0))"

            cmdLocal.CommandText = strSql
            cmdLocal.ExecuteNonQuery()

        Catch ex As Exception
            XtraMessageBox.Show("GREŠKA PRI DODAVANJU POLJA LoyalityRucnoID U TABLICU RacuniG" & vbCrLf & vbCrLf & ex.Message, _
                                "UPDATE DB", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

        Try
            ' Last step, for MPRGlava. The Sub returns nothing and rethrows nothing, so the caller
            ' learns of a failure in any step only through these message boxes.
            strSql = "IF NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'MPRGlava' AND COLUMN_NAME = 'LoyalityRucnoID')" & _
                     " ALTER TABLE MPRGlava ADD LoyalityRucnoID bigint NOT NULL DEFAULT ((0))"

            cmdLocal.CommandText = strSql
            cmdLocal.ExecuteNonQuery()

        Catch ex As Exception
            XtraMessageBox.Show("GREŠKA PRI DODAVANJU POLJA LoyalityRucnoID U TABLICU MPRGlava" & vbCrLf & vbCrLf & ex.Message, _
                                "UPDATE DB", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

End Module
