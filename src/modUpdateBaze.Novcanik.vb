' Brings an existing SQL Server database up to the schema the program expects, with one private
' Sub per change. Each Sub builds a SqlCommand on the passed connection inside the shared
' modSmartOffice.mTransaction, with no time limit, and runs DDL text through ExecuteNonQuery.
' Column and table additions are guarded by IF NOT EXISTS checks against INFORMATION_SCHEMA, so a
' repeated call skips them. Default constraints and indexes have no such guard and raise an error
' on later runs. Every error lands in an empty Catch, so a step stops silently at its first
' failure and nothing reaches the caller. Order between Subs matters where one alters a table
' another creates.
Partial Module modUpdateBaze

    ''' <summary>
    ''' Creates the NovcanikG and NovcanikS tables with their defaults, then adds an IDNovcanika
    ''' column to RacuniG and MPRGlava. Three Try blocks split the work. A failure creating
    ''' NovcanikG skips both NovcanikS statements, but the two column additions are still attempted.
    ''' </summary>
    Private Sub Novcanik(Optional ByVal myConnection As SqlClient.SqlConnection = Nothing)
        Dim SQL As String = ""

        ' The command joins whatever transaction modSmartOffice.mTransaction holds, so these DDL
        ' changes commit or roll back with it. If myConnection is left as Nothing, every
        ' ExecuteNonQuery throws, and the empty Catch blocks turn the step into a no-op.
        Dim cmd As New SqlClient.SqlCommand("", myConnection, modSmartOffice.mTransaction)
        ' Zero removes the ADO.NET time limit, so a slow ALTER on a large table waits instead of
        ' failing after the default 30 seconds.
        cmd.CommandTimeout = 0
        
        Try
            ' The guard checks only TABLE_NAME, so an existing NovcanikG skips the CREATE without
            ' its columns being compared. The key spans ID, MT, Kasa and RB, and with
            ' IGNORE_DUP_KEY OFF an insert repeating all four values fails rather than being
            ' dropped.
            SQL = " IF NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.TABLES WHERE TABLE_NAME = 'NovcanikG' ) " & _
                " CREATE TABLE [dbo].[NovcanikG]( " & _
	            vbTab & "[ID] [bigint] NOT NULL, " & _
	            vbTab & "[MT] [bigint] NOT NULL, " & _
	            vbTab & "[Kasa] [bigint] NOT NULL, " & _
	            vbTab & "[RB] [int] NOT NULL, " & _
	            vbTab & "[DatumZaklj] [datetime] NOT NULL, " & _
	            vbTab & "[UserZaklj] [nvarchar](100) NOT NULL, " & _
	            vbTab & "[DatumOtklj] [datetime] NOT NULL, " & _
	            vbTab & "[UserOtklj] [nvarchar](100) NOT NULL, " & _
	            vbTab & "[SmartCommStatus] [int] NOT NULL, " & _
	            vbTab & "[Operater] [int] NOT NULL, " & _
             " CONSTRAINT [PK_NovcanikG] PRIMARY KEY CLUSTERED " & _
            "( " & _
	            vbTab & "[ID] ASC, " & _
	            vbTab & "[MT] ASC, " & _
	            vbTab & "[Kasa] ASC, " & _
	            vbTab & "[RB] ASC " & _
            ")WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY] " & _
            ") ON [PRIMARY]"


            cmd.CommandText = SQL
            cmd.ExecuteNonQuery()
            
            ' When NovcanikG already exists, its named constraints exist too, so this batch raises
            ' an error. The inner Try discards it, so the NovcanikS statements below still run. The
            ' RacuniG and MPRGlava columns sit in their own Try blocks, so they are still
            ' attempted.
            Try
            ' Each default lets an INSERT omit that column. DatumZaklj and DatumOtklj default to
            ' 0, which SQL Server converts to 1900-01-01 00:00. SmartCommStatus is the only column
            ' here that defaults to 1.
            SQL = " ALTER TABLE [dbo].[NovcanikG] ADD  CONSTRAINT [DF_NovcanikG_ID]  DEFAULT ((0)) FOR [ID]" & _
            "; ALTER TABLE [dbo].[NovcanikG] ADD  CONSTRAINT [DF_NovcanikG_MT]  DEFAULT ((0)) FOR [MT]" & _
            "; ALTER TABLE [dbo].[NovcanikG] ADD  CONSTRAINT [DF_NovcanikG_Kasa]  DEFAULT ((0)) FOR [Kasa]" & _
            "; ALTER TABLE [dbo].[NovcanikG] ADD  CONSTRAINT [DF_NovcanikG_RB]  DEFAULT ((0)) FOR [RB]" & _
            "; ALTER TABLE [dbo].[NovcanikG] ADD  CONSTRAINT [DF_NovcanikG_DatumZaklj]  DEFAULT ((0)) FOR [DatumZaklj]" & _
            "; ALTER TABLE [dbo].[NovcanikG] ADD  CONSTRAINT [DF_NovcanikG_UserZaklj]  DEFAULT ('') FOR [UserZaklj]" & _
            "; ALTER TABLE [dbo].[NovcanikG] ADD  CONSTRAINT [DF_NovcanikG_DatumOtklj]  DEFAULT ((0)) FOR [DatumOtklj]" & _
            "; ALTER TABLE [dbo].[NovcanikG] ADD  CONSTRAINT [DF_NovcanikG_UserOtklj]  DEFAULT ('') FOR [UserOtklj]" & _
            "; ALTER TABLE [dbo].[NovcanikG] ADD  CONSTRAINT [DF_NovcanikG_SmartCommStatus]  DEFAULT ((1)) FOR [SmartCommStatus]" & _
            "; ALTER TABLE [dbo].[NovcanikG] ADD  CONSTRAINT [DF_NovcanikG_Operater]  DEFAULT ((0)) FOR [Operater]"
          
            cmd.CommandText = SQL
            cmd.ExecuteNonQuery()
            Catch ex As Exception
            End Try

            ' Runs only if the NovcanikG CREATE did not throw. Rows are keyed by ID plus
            ' IDPlacanja, so one ID holds at most one Iznos per IDPlacanja. Iznos keeps two
            ' decimals, so 12.345 is stored as 12.35.
            SQL = " IF NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.TABLES WHERE TABLE_NAME = 'NovcanikS' ) " & _
          " CREATE TABLE [dbo].[NovcanikS]( " & _
	            vbTab & "[ID] [bigint] NOT NULL, " & _
	            vbTab & "[IDPlacanja] [int] NOT NULL, " & _
	            vbTab & "[NazivPlacanja] [nvarchar](100) NOT NULL, " & _
	            vbTab & "[Iznos] [numeric](18, 2) NOT NULL, " & _
             " CONSTRAINT [PK_NovcanikS] PRIMARY KEY CLUSTERED " & _
            "( " & _
	            vbTab & "[ID] ASC, " & _
	            vbTab & "[IDPlacanja] ASC " & _
            ")WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY] " & _
            ") ON [PRIMARY]"

            cmd.CommandText = SQL
            cmd.ExecuteNonQuery()

            ' Unlike the NovcanikG defaults, this batch has no inner Try. When NovcanikS already
            ' exists, it throws into the outer Catch, which ends that block with nothing left in
            ' it. IDPlacanja defaults to -1 rather than 0.
            SQL = " ALTER TABLE [dbo].[NovcanikS] ADD  CONSTRAINT [DF_NovcanikS_ID]  DEFAULT ((0)) FOR [ID]" & _
            "; ALTER TABLE [dbo].[NovcanikS] ADD  CONSTRAINT [DF_NovcanikS_IDPlacanja]  DEFAULT ((-1)) FOR [IDPlacanja]" & _
            "; ALTER TABLE [dbo].[NovcanikS] ADD  CONSTRAINT [DF_NovcanikS_NazivPlacanja]  DEFAULT ('') FOR [NazivPlacanja]" & _
            "; ALTER TABLE [dbo].[NovcanikS] ADD  CONSTRAINT [DF_NovcanikS_Iznos]  DEFAULT ((0)) FOR [Iznos]"
          
            cmd.CommandText = SQL
            cmd.ExecuteNonQuery()


        Catch ex As Exception
        End Try

        Try
            ' Adding a NOT NULL column with a DEFAULT fills every existing RacuniG row with that
            ' value, so older rows read IDNovcanika 0 rather than NULL. This separate Try runs
            ' even when the Novcanik tables could not be created.
            SQL = "IF NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'RacuniG' AND COLUMN_NAME = 'IDNovcanika') " & _
                "ALTER TABLE RacuniG " & _
                "ADD IDNovcanika bigint NOT NULL DEFAULT 0"

            cmd.CommandText = SQL
            cmd.ExecuteNonQuery()
        Catch ex As Exception
        End Try

        Try
            ' Same pattern for MPRGlava. A failure on RacuniG above does not stop this addition.
            SQL = "IF NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'MPRGlava' AND COLUMN_NAME = 'IDNovcanika') " & _
                "ALTER TABLE MPRGlava " & _
                "ADD IDNovcanika bigint NOT NULL DEFAULT 0"

            cmd.CommandText = SQL
            cmd.ExecuteNonQuery()
        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Existing LoyalityPrometG rows get SmartCommStatus 1, while InventuraSankSBrivovikG rows get 0 in
    ''' InventuraSankSBrivovik2.
    ''' </summary>
    Private Sub LoyalityPrometG_SmartCommStatus(Optional ByVal myConnection As SqlClient.SqlConnection = Nothing)
        Dim SQL As String = ""

        Dim cmd As New SqlClient.SqlCommand("", myConnection, modSmartOffice.mTransaction)
       cmd.CommandTimeout = 0

          
        Try
            ' Existing rows are filled with the default at the moment the column is added. On a
            ' second call the guard finds the column and skips the ALTER, so no error reaches the
            ' Catch.
            SQL = "IF NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'LoyalityPrometG' AND COLUMN_NAME = 'SmartCommStatus') " & _
             "ALTER TABLE LoyalityPrometG " & _
              "ADD SmartCommStatus int NOT NULL DEFAULT 1"

            cmd.CommandText = SQL
            cmd.ExecuteNonQuery()
        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Adds two covering indexes. One is on MPRGlava by MT, Kasa and Datum, carrying ID and
    ''' Operater. The other is on MPRPlacanja by ID, carrying Iznos. A lookup that filters on those
    ''' keys and reads only the included columns need not touch the base table. Neither CREATE
    ''' checks whether the index exists, so on later runs each throws. The separate Try blocks keep
    ''' the second attempt independent of the first.
    ''' </summary>
    Private Sub PeriodicniIzv_KreiranjeIndexa(Optional ByVal myConnection As SqlClient.SqlConnection = Nothing)
        Dim SQL As String = ""

        Dim cmd As New SqlClient.SqlCommand("", myConnection, modSmartOffice.mTransaction)
        cmd.CommandTimeout = 0

        Try
            SQL = " CREATE NONCLUSTERED INDEX [MPRGlava_PeriodIzv] ON [dbo].[MPRGlava] " & _
            "([MT],[Kasa],[Datum]) INCLUDE ([ID],[Operater])"

            cmd.CommandText = SQL
            cmd.ExecuteNonQuery()
        Catch ex As Exception
        End Try

        Try
            SQL = " CREATE NONCLUSTERED INDEX [MPRPlacanja_PeriodIzv] ON [dbo].[MPRPlacanja] " & _
            "([ID]) INCLUDE ([Iznos])"

            cmd.CommandText = SQL
            cmd.ExecuteNonQuery()
        Catch ex As Exception
        End Try

    End Sub


    Private Sub KalkulacijaS_MPC2(Optional ByVal myConnection As SqlClient.SqlConnection = Nothing)
        Dim SQL As String = ""

        Dim cmd As New SqlClient.SqlCommand("", myConnection, modSmartOffice.mTransaction)
        cmd.CommandTimeout = 0

        Try
            ' Existing KalkulacijeS rows get MPC2 0.00. decimal(18,2) keeps two places, so a value
            ' of 9.999 is stored as 10.00.
            SQL = "IF NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'KalkulacijeS' AND COLUMN_NAME = 'MPC2') " & _
             "ALTER TABLE KalkulacijeS " & _
              "ADD MPC2 decimal(18,2) NOT NULL DEFAULT 0"

            cmd.CommandText = SQL
            cmd.ExecuteNonQuery()
        Catch ex As Exception
        End Try

    End Sub

     Private Sub DeviznaUGOPrimka(Optional ByVal myConnection As SqlClient.SqlConnection = Nothing)
        Dim SQL As String = ""

        Dim cmd As New SqlClient.SqlCommand("", myConnection, modSmartOffice.mTransaction)
        cmd.CommandTimeout = 0

        ' The three columns share one Try, so if the Tecaj addition throws, Valuta and nc_valuta
        ' are not attempted on this run. Their guards let a later call add whichever are still
        ' missing.
        Try
            ' Existing PrimkeG rows get Tecaj 1, with five decimals kept, so old rows carry
            ' 1.00000.
            SQL = "IF NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'PrimkeG' AND COLUMN_NAME = 'Tecaj') " & _
             "ALTER TABLE PrimkeG " & _
              "ADD Tecaj numeric(18,5) NOT NULL DEFAULT 1"

            cmd.CommandText = SQL
            cmd.ExecuteNonQuery()

             ' Valuta holds at most three characters, and existing rows receive 'KN' through the
             ' default.
             SQL = "IF NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'PrimkeG' AND COLUMN_NAME = 'Valuta') " & _
             "ALTER TABLE PrimkeG " & _
              "ADD Valuta nvarchar(3) NOT NULL DEFAULT 'KN' "

            cmd.CommandText = SQL
            cmd.ExecuteNonQuery()


            ' nc_valuta goes on PrimkeS rather than PrimkeG, with the same five-decimal scale as
            ' Tecaj, and starts at 0 for existing rows.
            SQL = "IF NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'PrimkeS' AND COLUMN_NAME = 'nc_valuta') " & _
             "ALTER TABLE PrimkeS " & _
              "ADD nc_valuta numeric(18,5) NOT NULL DEFAULT 0 "

            cmd.CommandText = SQL
            cmd.ExecuteNonQuery()
        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Adds bigint columns to Artikli_dodatno, ProizvodnjaS and ProizvodnjaN, each defaulting to 0
    ''' for existing rows. They run in order under one Try, so a failure on Artikli_dodatno leaves
    ''' both Proizvodnja tables unchanged until a later call.
    ''' </summary>
    Private Sub IDArtiklaStvarniProizvodnja(Optional ByVal myConnection As SqlClient.SqlConnection = Nothing)
        Dim SQL As String = ""

        Dim cmd As New SqlClient.SqlCommand("", myConnection, modSmartOffice.mTransaction)
        cmd.CommandTimeout = 0


        Try
            SQL = "IF NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'Artikli_dodatno' AND COLUMN_NAME = 'IDArtiklaZaliha') " & _
             "ALTER TABLE Artikli_dodatno " & _
              "ADD IDArtiklaZaliha bigint NOT NULL DEFAULT 0"

            cmd.CommandText = SQL
            cmd.ExecuteNonQuery()

            SQL = "IF NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'ProizvodnjaS' AND COLUMN_NAME = 'IDArtiklaStvarni') " & _
             "ALTER TABLE ProizvodnjaS " & _
              "ADD IDArtiklaStvarni bigint NOT NULL DEFAULT 0 "

            cmd.CommandText = SQL
            cmd.ExecuteNonQuery()

            SQL = "IF NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'ProizvodnjaN' AND COLUMN_NAME = 'IDArtiklaZaliha') " & _
             "ALTER TABLE ProizvodnjaN " & _
              "ADD IDArtiklaZaliha bigint NOT NULL DEFAULT 0 "

            cmd.CommandText = SQL
            cmd.ExecuteNonQuery()
        Catch ex As Exception
        End Try

    End Sub

    Private Sub AdresarHotel_5(Optional ByVal myConnection As SqlClient.SqlConnection = Nothing)
        Dim SQL As String = ""

        Dim cmd As New SqlClient.SqlCommand("", myConnection, modSmartOffice.mTransaction)
        cmd.CommandTimeout = 0

        Try
            ' Existing Adresar rows get id_drzave 1 and napomena ''. If this first ALTER throws,
            ' the napomena column is not attempted.
            SQL = "IF NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'Adresar' AND COLUMN_NAME = 'id_drzave') " & _
             "ALTER TABLE Adresar " & _
              "ADD id_drzave int NOT NULL DEFAULT 1"

            cmd.CommandText = SQL
            cmd.ExecuteNonQuery()


            SQL = "IF NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'Adresar' AND COLUMN_NAME = 'napomena') " & _
             "ALTER TABLE Adresar " & _
              "ADD napomena nvarchar(100) NOT NULL DEFAULT ''"

            cmd.CommandText = SQL
            cmd.ExecuteNonQuery()
        Catch ex As Exception
        End Try

    End Sub

    Private Sub Artikli_RadarPCode(Optional ByVal myConnection As SqlClient.SqlConnection = Nothing)
        Dim SQL As String = ""

        Dim cmd As New SqlClient.SqlCommand("", myConnection, modSmartOffice.mTransaction)
        cmd.CommandTimeout = 0

        Try
            ' PCode is limited to 50 characters, and every existing Artikli row starts with an
            ' empty string rather than NULL.
            SQL = "IF NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'Artikli' AND COLUMN_NAME = 'PCode') " & _
             "ALTER TABLE Artikli " & _
              "ADD PCode nvarchar(50) NOT NULL DEFAULT ''"

            cmd.CommandText = SQL
            cmd.ExecuteNonQuery()
        Catch ex As Exception
        End Try

    End Sub

    Private Sub ConfigR12(Optional ByVal myConnection As SqlClient.SqlConnection = Nothing)
        Dim SQL As String = ""

        Dim cmd As New SqlClient.SqlCommand("", myConnection, modSmartOffice.mTransaction)
        cmd.CommandTimeout = 0

        Try
            ' Every existing Config row receives R12 1 when the column is added.
            SQL = "IF NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'Config' AND COLUMN_NAME = 'R12') " & _
             "ALTER TABLE Config " & _
              "ADD R12 int NOT NULL DEFAULT 1"

            cmd.CommandText = SQL
            cmd.ExecuteNonQuery()

        Catch ex As Exception
        End Try

    End Sub

    Private Sub KalkulacijaProizvodnaMPC(Optional ByVal myConnection As SqlClient.SqlConnection = Nothing)
        Dim SQL As String = ""

        Dim cmd As New SqlClient.SqlCommand("", myConnection, modSmartOffice.mTransaction)
        cmd.CommandTimeout = 0


        Try
            ' MPC uses numeric(18,2), the same precision and scale as MPC2 on KalkulacijeS, and
            ' starts at 0 for existing rows.
            SQL = "IF NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'KalkulacijeProizvS' AND COLUMN_NAME = 'MPC') " & _
             "ALTER TABLE KalkulacijeProizvS " & _
              "ADD MPC numeric(18,2) NOT NULL DEFAULT 0"

            cmd.CommandText = SQL
            cmd.ExecuteNonQuery()

        Catch ex As Exception
        End Try

    End Sub

    Private Sub MT_PodaciORegi(Optional ByVal myConnection As SqlClient.SqlConnection = Nothing)
        Dim SQL As String = ""

        Dim cmd As New SqlClient.SqlCommand("", myConnection, modSmartOffice.mTransaction)
        cmd.CommandTimeout = 0

        Try
            ' PodaciORegi allows up to 255 characters, and existing MT rows receive an empty
            ' string.
            SQL = "IF NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'MT' AND COLUMN_NAME = 'PodaciORegi') " & _
             "ALTER TABLE MT " & _
              "ADD PodaciORegi nvarchar(255) NOT NULL DEFAULT ''"

            cmd.CommandText = SQL
            cmd.ExecuteNonQuery()

        Catch ex As Exception
        End Try

    End Sub

    Private Sub RacuniGMPRGlava_Orderman(Optional ByVal myConnection As SqlClient.SqlConnection = Nothing)
        Dim SQL As String = ""

        Dim cmd As New SqlClient.SqlCommand("", myConnection, modSmartOffice.mTransaction)
        cmd.CommandTimeout = 0

        Try
            ' bit NOT NULL DEFAULT 0 sets every existing RacuniG row to false. Both tables share
            ' one Try, so if this ALTER throws, MPRGlava is skipped too.
            SQL = "IF NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'RacuniG' AND COLUMN_NAME = 'Orderman') " & _
             "ALTER TABLE RacuniG " & _
              "ADD Orderman bit NOT NULL DEFAULT 0"

            cmd.CommandText = SQL
            cmd.ExecuteNonQuery()

            SQL = "IF NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'MPRGlava' AND COLUMN_NAME = 'Orderman') " & _
            "ALTER TABLE MPRGlava " & _
             "ADD Orderman bit NOT NULL DEFAULT 0"

            cmd.CommandText = SQL
            cmd.ExecuteNonQuery()

        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' This step alters InventuraSankSBrivovikG, which InventuraSankSBrivovik creates without
    ''' SmartCommStatus. It must run after that step. Otherwise the ALTER fails on the missing table
    ''' and the error is discarded.
    ''' </summary>
    Private Sub InventuraSankSBrivovik2(Optional ByVal myConnection As SqlClient.SqlConnection = Nothing)
        Dim SQL As String = ""

        Dim cmd As New SqlClient.SqlCommand("", myConnection, modSmartOffice.mTransaction)
        cmd.CommandTimeout = 0

        Try
            ' Once the column exists, the guard skips the ALTER, so repeated calls raise nothing
            ' here.
            SQL = "IF NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'InventuraSankSBrivovikG' AND COLUMN_NAME = 'SmartCommStatus') " & _
             "ALTER TABLE InventuraSankSBrivovikG " & _
              "ADD SmartCommStatus int NOT NULL DEFAULT 0"

            cmd.CommandText = SQL
            cmd.ExecuteNonQuery()

        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Both tables and their defaults are created under one Try, so the first failure ends the
    ''' step, except a failure adding the InventuraSankSBrivovikG defaults, which has its own Try.
    ''' </summary>
    Private Sub InventuraSankSBrivovik(Optional ByVal myConnection As SqlClient.SqlConnection = Nothing)
        Dim SQL As String = ""

        Dim cmd As New SqlClient.SqlCommand("", myConnection, modSmartOffice.mTransaction)
        cmd.CommandTimeout = 0

        Try
            ' The key has six parts: ID, MT, BrBrivovik, Sank, Broj and Godina. An insert
            ' repeating all six fails because IGNORE_DUP_KEY is OFF. MT is int here, while
            ' NovcanikG declares it bigint.
            SQL = " IF NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.TABLES WHERE TABLE_NAME = 'InventuraSankSBrivovikG' ) " & _
            " CREATE TABLE [dbo].[InventuraSankSBrivovikG]( " & _
	            vbTab & "[ID] [bigint] NOT NULL, " & _
	            vbTab & "[MT] [int] NOT NULL, " & _
	            vbTab & "[BrBrivovik] [int] NOT NULL, " & _
	            vbTab & "[Sank] [int] NOT NULL, " & _
	            vbTab & "[Broj] [int] NOT NULL, " & _
	            vbTab & "[Godina] [int] NOT NULL, " & _
	            vbTab & "[Napomena] [nvarchar](255) NOT NULL, " & _
	            vbTab & "[Zakljuceno] [bit] NOT NULL, " & _
	            vbTab & "[DatumZaklj] [datetime] NOT NULL, " & _
	            vbTab & "[UserZaklj] [nvarchar](255) NOT NULL, " & _
	            vbTab & "[DatumOperatera] [datetime] NOT NULL, " & _
	            vbTab & "[DatumPrveStavke] [datetime] NOT NULL, " & _
	            vbTab & "[DatumZadnjeStavke] [datetime] NOT NULL, " & _
             " CONSTRAINT [PK_InventuraSankSBrivovikG] PRIMARY KEY CLUSTERED " & _
            "( " & _
	            vbTab & "[ID] ASC, " & _
	            vbTab & "[MT] ASC, " & _
	            vbTab & "[BrBrivovik] ASC, " & _
	            vbTab & "[Sank] ASC, " & _
	            vbTab & "[Broj] ASC, " & _
	            vbTab & "[Godina] ASC " & _
            ")WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY] " & _
            ") ON [PRIMARY]"

            cmd.CommandText = SQL
            cmd.ExecuteNonQuery()


            ' Only these columns get defaults. ID, MT, BrBrivovik, Sank, Broj and Godina have none, so
            ' every insert must supply them. When the table already exists, these named
            ' constraints exist too, and the inner Try discards the error so the
            ' InventuraSankSBrivovikS statements still run.
            Try
            ' DatumZaklj, DatumOperatera, DatumPrveStavke and DatumZadnjeStavke default to 0,
            ' stored as 1900-01-01 00:00. Zakljuceno defaults to 0, which is false.
            SQL = " ALTER TABLE [dbo].[InventuraSankSBrivovikG] ADD  CONSTRAINT [DF_InventuraSankSBrivovikG_Napomena]  DEFAULT ('') FOR [Napomena]" & _
            "; ALTER TABLE [dbo].[InventuraSankSBrivovikG] ADD  CONSTRAINT [DF_InventuraSankSBrivovikG_Zakljuceno]  DEFAULT ((0)) FOR [Zakljuceno]" & _
            "; ALTER TABLE [dbo].[InventuraSankSBrivovikG] ADD  CONSTRAINT [DF_InventuraSankSBrivovikG_DatumZaklj]  DEFAULT ((0)) FOR [DatumZaklj]" & _
            "; ALTER TABLE [dbo].[InventuraSankSBrivovikG] ADD  CONSTRAINT [DF_InventuraSankSBrivovikG_UserZaklj]  DEFAULT ('') FOR [UserZaklj]" & _
            "; ALTER TABLE [dbo].[InventuraSankSBrivovikG] ADD  CONSTRAINT [DF_InventuraSankSBrivovikG_DatumOperatera]  DEFAULT ((0)) FOR [DatumOperatera]" & _
            "; ALTER TABLE [dbo].[InventuraSankSBrivovikG] ADD  CONSTRAINT [DF_InventuraSankSBrivovikG_DatumPrveStavke]  DEFAULT ((0)) FOR [DatumPrveStavke]" & _
            "; ALTER TABLE [dbo].[InventuraSankSBrivovikG] ADD  CONSTRAINT [DF_InventuraSankSBrivovikG_DatumZadnjeStavke]  DEFAULT ((0)) FOR [DatumZadnjeStavke]"
          
            cmd.CommandText = SQL
            cmd.ExecuteNonQuery()
            Catch ex As Exception
            End Try

            ' Runs only if the InventuraSankSBrivovikG CREATE did not throw. Rows are keyed by ID
            ' and IDArtikla, so each article appears once per ID. Popis keeps three decimals, so
            ' 2.5 is stored as 2.500.
            SQL = " IF NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.TABLES WHERE TABLE_NAME = 'InventuraSankSBrivovikS' ) " & _
        " CREATE TABLE [dbo].[InventuraSankSBrivovikS]( " & _
            vbTab & "[ID] [bigint] NOT NULL, " & _
            vbTab & "[IDArtikla] [bigint] NOT NULL, " & _
            vbTab & "[Popis] [numeric](18, 3) NOT NULL, " & _
         " CONSTRAINT [PK_InventuraSankSBrivovikS] PRIMARY KEY CLUSTERED " & _
        "( " & _
            vbTab & "[ID] ASC, " & _
            vbTab & "[IDArtikla] ASC " & _
        ")WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY] " & _
        ") ON [PRIMARY]"

            cmd.CommandText = SQL
            cmd.ExecuteNonQuery()

            ' Popis is the only defaulted column in this table. The ALTER has no guard, so once
            ' the constraint exists it throws into the outer Catch, which ends the step with
            ' nothing after it.
            SQL = "ALTER TABLE [dbo].[InventuraSankSBrivovikS] ADD  CONSTRAINT [DF_InventuraSankSBrivovikS_Popis]  DEFAULT ((0)) FOR [Popis]"

            cmd.CommandText = SQL
            cmd.ExecuteNonQuery()
        Catch ex As Exception
        End Try

    End Sub

    Private Sub VanjskaKnjizenja2(Optional ByVal myConnection As SqlClient.SqlConnection = Nothing)
        Dim SQL As String = ""

        Dim cmd As New SqlClient.SqlCommand("", myConnection, modSmartOffice.mTransaction)
        cmd.CommandTimeout = 0

        Try
            ' bez_kupca starts as 0, which is false, for every existing VanjskaKnjizenja row.
            SQL = "IF NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'VanjskaKnjizenja' AND COLUMN_NAME = 'bez_kupca') " & _
             "ALTER TABLE VanjskaKnjizenja " & _
              "ADD bez_kupca bit NOT NULL DEFAULT 0"

            cmd.CommandText = SQL
            cmd.ExecuteNonQuery()

        Catch ex As Exception
        End Try

    End Sub

     Private Sub VanjskaKnjizenja3(Optional ByVal myConnection As SqlClient.SqlConnection = Nothing)
        Dim SQL As String = ""

        Dim cmd As New SqlClient.SqlCommand("", myConnection, modSmartOffice.mTransaction)
        cmd.CommandTimeout = 0

        Try
            ' This step is separate from VanjskaKnjizenja2, so MT is added even when bez_kupca
            ' could not be. Existing rows get MT 0.
            SQL = "IF NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'VanjskaKnjizenja' AND COLUMN_NAME = 'MT') " & _
             "ALTER TABLE VanjskaKnjizenja " & _
              "ADD MT bigint NOT NULL DEFAULT 0"

            cmd.CommandText = SQL
            cmd.ExecuteNonQuery()

        Catch ex As Exception
        End Try

    End Sub

End Module
