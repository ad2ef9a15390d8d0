' Brings an SQL Server database up to the schema this part of modUpdateBaze expects, by creating
' tables and adding columns only when INFORMATION_SCHEMA shows they are missing. Every Sub follows
' the same pattern: one SqlCommand is built on the passed connection and the module-level
' mTransaction, then it is reused for each statement by swapping CommandText. The Subs share no
' state other than mTransaction and do not depend on one another, so they can run in any order.
' Each step is wrapped in a Try whose Catch is empty, so a failed statement is absorbed and the
' Sub moves on to its next Try block.
Imports SmartOffice.modRoutines
Imports System.Data.SqlClient

Partial Module modUpdateBaze



#Region "Isporuke"

    ''' <summary>
    ''' Creates the Isporuke and Isporuke_Kreirani_Dokumenti tables and adds three bigint columns to
    ''' OtpremnicaG; the three Try blocks are independent, so a failure in one does not stop the
    ''' others.
    ''' </summary>
    Private Sub Isporuke(Optional ByVal myConnection As System.Data.SqlClient.SqlConnection = Nothing)
        Dim s As String = ""
        ' The command is enlisted in mTransaction, so all statements here run inside that
        ' transaction; when mTransaction is set it must belong to myConnection. If myConnection is
        ' Nothing, each ExecuteNonQuery throws, the Catch absorbs it, and the Sub ends having
        ' changed nothing.
        Dim command As New System.Data.SqlClient.SqlCommand("", myConnection, mTransaction)
        ' A timeout of 0 lets a statement wait without limit, so a slow ALTER on a large table is
        ' not cut off.
        command.CommandTimeout = 0
        Try
            ' The existence test matches on table name alone, in any schema, while the CREATE
            ' targets dbo; when the table already exists the whole statement does nothing and
            ' raises no error.
            s = " IF NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.TABLES WHERE TABLE_NAME = 'Isporuke' ) " & _
                " CREATE TABLE [dbo].[Isporuke]( " & _
                "	[ID] [bigint] IDENTITY(1,1) NOT NULL, " & _
                "	[Godina] [int] NOT NULL, " & _
                "	[Broj] [int] NOT NULL, " & _
                "	[Datum] [datetime] NOT NULL, " & _
                "	[IDDrzave] [int] NOT NULL, " & _
                "	[Registracija] [nvarchar](50) NOT NULL, " & _
                "	[ZavisniTrosak] [numeric](18, 2) NOT NULL, " & _
                "	[TecajHRK] [numeric](18, 6) NOT NULL, " & _
                "	[BrojKoleta] [int] NOT NULL, " & _
                "	[Tezina] [numeric](18, 3) NOT NULL, " & _
                "	[Status] [int] NOT NULL, " & _
                "	[Opis] [nvarchar](200) NOT NULL, " & _
                "	[UserOrg] [nvarchar](255) NOT NULL, " & _
                "	[DatumOrg] [datetime] NOT NULL, " & _
                "	[UserLast] [nvarchar](255) NOT NULL, " & _
                "	[DatumLast] [datetime] NOT NULL, " & _
                "	[UserZaklj] [nvarchar](255) NOT NULL, " & _
                "	[DatumZaklj] [datetime] NOT NULL, " & _
                "	[UserStorno] [nvarchar](255) NOT NULL, " & _
                "	[DatumStorno] [datetime] NOT NULL, " & _
                " CONSTRAINT [PK_Isporuke] PRIMARY KEY CLUSTERED  " & _
                "( " & _
                "	[ID] ASC " & _
                ")WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY] " & _
                ") ON [PRIMARY]"
            command.CommandText = s
            command.ExecuteNonQuery()

            ' This batch runs even when the table already existed. On such a re-run the constraint
            ' names are already taken, so the batch raises an exception that the Catch absorbs. If
            ' the CREATE above throws, this batch is skipped because it sits in the same Try.
            s = " ALTER TABLE [dbo].[Isporuke] ADD  CONSTRAINT [DF_Isporuke_Godina]  DEFAULT ((0)) FOR [Godina];" & _
                " ALTER TABLE [dbo].[Isporuke] ADD  CONSTRAINT [DF_Isporuke_Broj]  DEFAULT ((0)) FOR [Broj];" & _
                " ALTER TABLE [dbo].[Isporuke] ADD  CONSTRAINT [DF_Isporuke_Datum]  DEFAULT ('') FOR [Datum];" & _
                " ALTER TABLE [dbo].[Isporuke] ADD  CONSTRAINT [DF_Isporuke_IDDrzave]  DEFAULT ((0)) FOR [IDDrzave];" & _
                " ALTER TABLE [dbo].[Isporuke] ADD  CONSTRAINT [DF_Isporuke_Registracija]  DEFAULT ('') FOR [Registracija];" & _
                " ALTER TABLE [dbo].[Isporuke] ADD  CONSTRAINT [DF_Isporuke_ZavisniTrosak]  DEFAULT ((0)) FOR [ZavisniTrosak];" & _
                " ALTER TABLE [dbo].[Isporuke] ADD  CONSTRAINT [DF_Isporuke_TecajHRK]  DEFAULT ((0)) FOR [TecajHRK];" & _
                " ALTER TABLE [dbo].[Isporuke] ADD  CONSTRAINT [DF_Isporuke_BrojKoleta]  DEFAULT ((0)) FOR [BrojKoleta];" & _
                " ALTER TABLE [dbo].[Isporuke] ADD  CONSTRAINT [DF_Isporuke_Tezina]  DEFAULT ((0)) FOR [Tezina];" & _
                " ALTER TABLE [dbo].[Isporuke] ADD  CONSTRAINT [DF_Isporuke_Status]  DEFAULT ((1)) FOR [Status];" & _
                " ALTER TABLE [dbo].[Isporuke] ADD  CONSTRAINT [DF_Isporuke_Opis]  DEFAULT ('') FOR [Opis];" & _
                " ALTER TABLE [dbo].[Isporuke] ADD  CONSTRAINT [DF_Isporuke_UserOrg]  DEFAULT ('') FOR [UserOrg];" & _
                " ALTER TABLE [dbo].[Isporuke] ADD  CONSTRAINT [DF_Isporuke_DatumOrg]  DEFAULT ('') FOR [DatumOrg];" & _
                " ALTER TABLE [dbo].[Isporuke] ADD  CONSTRAINT [DF_Isporuke_UserLast]  DEFAULT ('') FOR [UserLast];" & _
                " ALTER TABLE [dbo].[Isporuke] ADD  CONSTRAINT [DF_Isporuke_DatumLast]  DEFAULT ('') FOR [DatumLast];" & _
                " ALTER TABLE [dbo].[Isporuke] ADD  CONSTRAINT [DF_Isporuke_UserZaklj]  DEFAULT ('') FOR [UserZaklj];" & _
                " ALTER TABLE [dbo].[Isporuke] ADD  CONSTRAINT [DF_Isporuke_DatumZaklj]  DEFAULT ('') FOR [DatumZaklj];" & _
                " ALTER TABLE [dbo].[Isporuke] ADD  CONSTRAINT [DF_Isporuke_UserStorno]  DEFAULT ('') FOR [UserStorno];" & _
                " ALTER TABLE [dbo].[Isporuke] ADD  CONSTRAINT [DF_Isporuke_DatumStorno]  DEFAULT ('') FOR [DatumStorno]"
            command.CommandText = s
            command.ExecuteNonQuery()

        Catch ex As Exception

        End Try
        ' This is a separate Try, so the link table is still attempted when creating Isporuke or
        ' adding its defaults failed.
        Try
            ' The table declares no key, so the same IDIsporuke and IDDok pair can be stored more
            ' than once. Any uniqueness has to be enforced by whoever writes the rows.
            s = " IF NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.TABLES WHERE TABLE_NAME = 'Isporuke_Kreirani_Dokumenti' ) " & _
                " CREATE TABLE [dbo].[Isporuke_Kreirani_Dokumenti]( " & _
                "	[IDIsporuke] [bigint] NOT NULL, " & _
                "	[MTDok] [bigint] NOT NULL, " & _
                "	[VrstaDok] [nvarchar](50) NOT NULL, " & _
                "	[IDDok] [bigint] NOT NULL " & _
                ") ON [PRIMARY]"
            command.CommandText = s
            command.ExecuteNonQuery()

            ' As with Isporuke, these default constraints are added unconditionally. They succeed
            ' only on the run that created the table; later runs fail on the existing names and
            ' are absorbed.
            s = " ALTER TABLE [dbo].[Isporuke_Kreirani_Dokumenti] ADD  CONSTRAINT [DF_Isporuke_Kreirani_Dokumenti_IDIsporuke]  DEFAULT ((0)) FOR [IDIsporuke];" & _
                " ALTER TABLE [dbo].[Isporuke_Kreirani_Dokumenti] ADD  CONSTRAINT [DF_Isporuke_Kreirani_Dokumenti_MTDok]  DEFAULT ((0)) FOR [MTDok];" & _
                " ALTER TABLE [dbo].[Isporuke_Kreirani_Dokumenti] ADD  CONSTRAINT [DF_Isporuke_Kreirani_Dokumenti_VrstaDok]  DEFAULT ('') FOR [VrstaDok];" & _
                " ALTER TABLE [dbo].[Isporuke_Kreirani_Dokumenti] ADD  CONSTRAINT [DF_Isporuke_Kreirani_Dokumenti_IDDok]  DEFAULT ((0)) FOR [IDDok]"
            command.CommandText = s
            command.ExecuteNonQuery()

        Catch ex As Exception

        End Try

        ' A NOT NULL column added with a default fills every existing OtpremnicaG row with 0. The
        ' three adds share one Try, so if the first fails the remaining two are not attempted in
        ' this run.
        Try
            s = "IF NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'OtpremnicaG' AND COLUMN_NAME = 'IDIsporuke') " & _
                "ALTER TABLE OtpremnicaG ADD IDIsporuke bigint NOT NULL DEFAULT 0"
            command.CommandText = s
            command.ExecuteNonQuery()
            s = "IF NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'OtpremnicaG' AND COLUMN_NAME = 'CentralnoMTIsporuke') " & _
                "ALTER TABLE OtpremnicaG ADD CentralnoMTIsporuke bigint NOT NULL DEFAULT 0"
            command.CommandText = s
            command.ExecuteNonQuery()
            s = "IF NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'OtpremnicaG' AND COLUMN_NAME = 'MTIsporuke') " & _
                "ALTER TABLE OtpremnicaG ADD MTIsporuke bigint NOT NULL DEFAULT 0"
            command.CommandText = s
            command.ExecuteNonQuery()
        Catch ex As Exception

        End Try

    End Sub

#End Region

#Region "KalkulacijeS_Drzave"

    ''' <summary>
    ''' Creates KalkulacijeS_Drzave only when no table of that name exists, then attaches defaults
    ''' of 0 to all five columns.
    ''' </summary>
    Private Sub KalkulacijeS_Drzave(Optional ByVal myConnection As System.Data.SqlClient.SqlConnection = Nothing)
        Dim s As String = ""
        Dim command As New System.Data.SqlClient.SqlCommand("", myConnection, mTransaction)
        command.CommandTimeout = 0
        Try
            ' MPC is part of the clustered key together with ID, RB, IDArtikla and IDDrzave. For
            ' example, rows (5, 1, 10, 2, 9.99) and (5, 1, 10, 2, 10.49) are both accepted, and
            ' only an exact repeat of all five values is rejected.
            s = " IF NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.TABLES WHERE TABLE_NAME = 'KalkulacijeS_Drzave' ) " & _
                " CREATE TABLE [dbo].[KalkulacijeS_Drzave]( " & _
                "	[ID] [bigint] NOT NULL, " & _
                "	[RB] [int] NOT NULL, " & _
                "	[IDArtikla] [bigint] NOT NULL, " & _
                "	[IDDrzave] [int] NOT NULL, " & _
                "	[MPC] [numeric](18, 2) NOT NULL, " & _
                " CONSTRAINT [PK_KalkulacijeS_Drzave] PRIMARY KEY CLUSTERED  " & _
                "( " & _
                "	[ID] ASC, " & _
                "	[RB] ASC, " & _
                "	[IDArtikla] ASC, " & _
                "	[IDDrzave] ASC, " & _
                "	[MPC] ASC " & _
                ")WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY] " & _
                ") ON [PRIMARY]"
            command.CommandText = s
            command.ExecuteNonQuery()

            ' These defaults succeed only on the run that created the table. Otherwise the
            ' duplicate constraint names raise an error that the Catch absorbs.
            s = " ALTER TABLE [dbo].[KalkulacijeS_Drzave] ADD  CONSTRAINT [DF_KalkulacijeS_Drzave_ID]  DEFAULT ((0)) FOR [ID];" & _
                " ALTER TABLE [dbo].[KalkulacijeS_Drzave] ADD  CONSTRAINT [DF_KalkulacijeS_Drzave_RB]  DEFAULT ((0)) FOR [RB];" & _
                " ALTER TABLE [dbo].[KalkulacijeS_Drzave] ADD  CONSTRAINT [DF_KalkulacijeS_Drzave_IDArtikla]  DEFAULT ((0)) FOR [IDArtikla];" & _
                " ALTER TABLE [dbo].[KalkulacijeS_Drzave] ADD  CONSTRAINT [DF_KalkulacijeS_Drzave_IDDrzave]  DEFAULT ((0)) FOR [IDDrzave];" & _
                " ALTER TABLE [dbo].[KalkulacijeS_Drzave] ADD  CONSTRAINT [DF_KalkulacijeS_Drzave_MPC]  DEFAULT ((0)) FOR [MPC]"
            command.CommandText = s
            command.ExecuteNonQuery()

        Catch ex As Exception

        End Try

    End Sub
#End Region

#Region "KalkulacijeG_Tecaj"

    ''' <summary>
    ''' Creates KalkulacijeG_Tecaj with a single conditional CREATE; unlike the other tables here,
    ''' it gets no default constraints, so inserts must supply every column.
    ''' </summary>
    Private Sub KalkulacijeG_Tecaj(Optional ByVal myConnection As System.Data.SqlClient.SqlConnection = Nothing)
        Dim s As String = ""
        Dim command As New System.Data.SqlClient.SqlCommand("", myConnection, mTransaction)
        command.CommandTimeout = 0
        Try
            ' The key (ID, IDDRZAVE) allows one tecaj row per ID per country. tecaj has scale 7,
            ' so a value such as 0.1327236 is stored as given, whereas the numeric(18, 6) TecajHRK
            ' column in Isporuke would round it to 0.132724.
            s = " IF NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.TABLES WHERE TABLE_NAME = 'KalkulacijeG_Tecaj' )" & _
                " CREATE TABLE [dbo].[KalkulacijeG_Tecaj](  " & _
                " [ID] [bigint] NOT NULL,   " & _
                " [IDDRZAVE] [int] NOT NULL,   " & _
                " [tecaj] [decimal](18, 7) NOT NULL," & _
                " CONSTRAINT [PK_KalkulacijeG_Tecaj] PRIMARY KEY CLUSTERED  " & _
                "( " & _
                "	[ID] ASC,   " & _
                " [IDDRZAVE] ASC " & _
                ") WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY] " & _
                ") ON [PRIMARY]"
            command.CommandText = s
            command.ExecuteNonQuery()
        Catch ex As Exception

        End Try

    End Sub

#End Region

#Region "Config_PovezanaPoduzeca"

    ''' <summary>
    ''' Adds two bit flags to Config. Existing rows receive 0 through the default, so both flags
    ''' start off until something sets them.
    ''' </summary>
    Private Sub Config_PovezanaPoduzeca(Optional ByVal myConnection As System.Data.SqlClient.SqlConnection = Nothing)
        Dim s As String = ""
        Dim command As New System.Data.SqlClient.SqlCommand("", myConnection, mTransaction)
        command.CommandTimeout = 0
        Try
            ' If this first add fails, the second add in the same Try is skipped for this run.
            s = "IF NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'Config' AND COLUMN_NAME = 'PovezivanjePoduzeca') " & _
                "ALTER TABLE Config ADD PovezivanjePoduzeca bit NOT NULL DEFAULT 0"
            command.CommandText = s
            command.ExecuteNonQuery()

            s = "IF NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'Config' AND COLUMN_NAME = 'AzurirajMaticneDrugeDrzave') " & _
                "ALTER TABLE Config ADD AzurirajMaticneDrugeDrzave bit NOT NULL DEFAULT 0"
            command.CommandText = s
            command.ExecuteNonQuery()
        Catch ex As Exception

        End Try

    End Sub

#End Region

#Region "Sastav_Drzava"

    ''' <summary>
    ''' Adds IDDrzave to Sastav. Existing rows are filled with 0 by the default, so code reading the
    ''' column can rely on a value being present.
    ''' </summary>
    Private Sub Sastav_Drzava(Optional ByVal myConnection As System.Data.SqlClient.SqlConnection = Nothing)
        Dim s As String = ""
        Dim command As New System.Data.SqlClient.SqlCommand("", myConnection, mTransaction)
        command.CommandTimeout = 0
        Try
            s = "IF NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'Sastav' AND COLUMN_NAME = 'IDDrzave') " & _
                "ALTER TABLE Sastav ADD IDDrzave int NOT NULL DEFAULT 0"
            command.CommandText = s
            command.ExecuteNonQuery()
        Catch ex As Exception

        End Try

    End Sub

#End Region

#Region "PoreziPDV_Drzave"

    ''' <summary>
    ''' Creates PoreziPDV_Drzave when missing, then attaches defaults to every column except the
    ''' identity PDVID.
    ''' </summary>
    Private Sub PoreziPDV_Drzave(Optional ByVal myConnection As System.Data.SqlClient.SqlConnection = Nothing)
        Dim s As String = ""
        Dim command As New System.Data.SqlClient.SqlCommand("", myConnection, mTransaction)
        command.CommandTimeout = 0
        Try
            ' PDVID is an identity and is the whole primary key, so several rows may share the
            ' same IDDrzave and Stopa. Nothing here prevents duplicate rates for one country.
            s = " IF NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.TABLES WHERE TABLE_NAME = 'PoreziPDV_Drzave' ) " & _
                " CREATE TABLE [dbo].[PoreziPDV_Drzave]( " & _
                "	[IDDrzave] [int] NOT NULL, " & _
                "	[PDVID] [int] IDENTITY(1,1) NOT NULL, " & _
                "	[Stopa] [numeric](18, 2) NOT NULL, " & _
                "	[Kategorija] [nvarchar](10) NOT NULL, " & _
                "	[Naziv] [nvarchar](50) NOT NULL, " & _
                "	[NazivRacun] [nvarchar](50) NOT NULL, " & _
                "	[VanjskiID] [nvarchar](255) NOT NULL, " & _
                " CONSTRAINT [PK_PoreziPDV_Drzave] PRIMARY KEY CLUSTERED  " & _
                "( " & _
                "	[PDVID] ASC " & _
                ")WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY] " & _
                ") ON [PRIMARY]"
            command.CommandText = s
            command.ExecuteNonQuery()

            ' The default constraints succeed only on the run that created the table; on later
            ' runs they collide with the existing names and the error is absorbed.
            s = " ALTER TABLE [dbo].[PoreziPDV_Drzave] ADD  CONSTRAINT [DF_PoreziPDV_Drzave_IDDrzave]  DEFAULT ((0)) FOR [IDDrzave];" & _
                " ALTER TABLE [dbo].[PoreziPDV_Drzave] ADD  CONSTRAINT [DF_PoreziPDV_Drzave_Stopa]  DEFAULT ((0)) FOR [Stopa];" & _
                " ALTER TABLE [dbo].[PoreziPDV_Drzave] ADD  CONSTRAINT [DF_PoreziPDV_Drzave_Kategorija]  DEFAULT ('') FOR [Kategorija];" & _
                " ALTER TABLE [dbo].[PoreziPDV_Drzave] ADD  CONSTRAINT [DF_PoreziPDV_Drzave_Naziv]  DEFAULT ('') FOR [Naziv];" & _
                " ALTER TABLE [dbo].[PoreziPDV_Drzave] ADD  CONSTRAINT [DF_PoreziPDV_Drzave_NazivRacun]  DEFAULT ('') FOR [NazivRacun];" & _
                " ALTER TABLE [dbo].[PoreziPDV_Drzave] ADD  CONSTRAINT [DF_PoreziPDV_Drzave_VanjskiID]  DEFAULT ('') FOR [VanjskiID]"
            command.CommandText = s
            command.ExecuteNonQuery()

        Catch ex As Exception

        End Try

    End Sub

#End Region

#Region "Artikli_Drzave"

    ''' <summary>
    ''' Creates Artikli_Drzave when missing and gives all seven columns defaults.
    ''' </summary>
    Private Sub Artikli_Drzave(Optional ByVal myConnection As System.Data.SqlClient.SqlConnection = Nothing)
        Dim s As String = ""
        Dim command As New System.Data.SqlClient.SqlCommand("", myConnection, mTransaction)
        command.CommandTimeout = 0
        Try
            ' The key (IDDrzave, IDArtikla, PDVID) lets one article appear once per country per
            ' PDVID, for example article 10 in country 2 under PDVID 1 and again under PDVID 3.
            ' Naziv and NazivKasa are not part of the key.
            s = " IF NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.TABLES WHERE TABLE_NAME = 'Artikli_Drzave' ) " & _
                " CREATE TABLE [dbo].[Artikli_Drzave]( " & _
                "	[IDDrzave] [int] NOT NULL, " & _
                "	[IDArtikla] [bigint] NOT NULL, " & _
                "	[PDVID] [int] NOT NULL, " & _
                "	[Naziv] [nvarchar](50) NOT NULL, " & _
                "	[NazivKasa] [nvarchar](30) NOT NULL, " & _
                "	[VanjskiID] [nvarchar](255) NOT NULL, " & _
                "	[SastavID] [bigint] NOT NULL, " & _
                " CONSTRAINT [PK_ArtikliDrzave] PRIMARY KEY CLUSTERED  " & _
                "( " & _
                "	[IDDrzave] ASC, " & _
                "	[IDArtikla] ASC, " & _
                "	[PDVID] ASC " & _
                ")WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY] " & _
                ") ON [PRIMARY]"
            command.CommandText = s
            command.ExecuteNonQuery()

            ' The constraint names mix the prefixes DF_ArtikliDrzave_ and DF_Artikli_Drzave_, so
            ' any code that drops or looks up these defaults must use the names exactly as written
            ' here.
            s = " ALTER TABLE [dbo].[Artikli_Drzave] ADD  CONSTRAINT [DF_ArtikliDrzave_IDDrzave]  DEFAULT ((0)) FOR [IDDrzave];" & _
                " ALTER TABLE [dbo].[Artikli_Drzave] ADD  CONSTRAINT [DF_ArtikliDrzave_IDArtikla]  DEFAULT ((0)) FOR [IDArtikla];" & _
                " ALTER TABLE [dbo].[Artikli_Drzave] ADD  CONSTRAINT [DF_ArtikliDrzave_PDVID]  DEFAULT ((0)) FOR [PDVID];" & _
                " ALTER TABLE [dbo].[Artikli_Drzave] ADD  CONSTRAINT [DF_ArtikliDrzave_Naziv]  DEFAULT ('') FOR [Naziv];" & _
                " ALTER TABLE [dbo].[Artikli_Drzave] ADD  CONSTRAINT [DF_ArtikliDrzave_NazivKasa]  DEFAULT ('') FOR [NazivKasa];" & _
                " ALTER TABLE [dbo].[Artikli_Drzave] ADD  CONSTRAINT [DF_Artikli_Drzave_VanjskiID]  DEFAULT ('') FOR [VanjskiID];" & _
                " ALTER TABLE [dbo].[Artikli_Drzave] ADD  CONSTRAINT [DF_Artikli_Drzave_SastavID]  DEFAULT ((0)) FOR [SastavID]"
            command.CommandText = s
            command.ExecuteNonQuery()

        Catch ex As Exception

        End Try

    End Sub

#End Region

#Region "UdaljeneKonekcije_Naziv"

    ''' <summary>
    ''' Adds Naziv to UdaljeneKonekcije, filling existing rows through the default.
    ''' </summary>
    Private Sub UdaljeneKonekcije_Naziv(Optional ByVal myConnection As System.Data.SqlClient.SqlConnection = Nothing)
        Dim s As String = ""
        Dim command As New System.Data.SqlClient.SqlCommand("", myConnection, mTransaction)
        command.CommandTimeout = 0
        Try
            s = "IF NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'UdaljeneKonekcije' AND COLUMN_NAME = 'Naziv') " & _
                "ALTER TABLE UdaljeneKonekcije ADD Naziv nvarchar(50) NOT NULL DEFAULT ''"
            command.CommandText = s
            command.ExecuteNonQuery()

        Catch ex As Exception

        End Try

    End Sub

#End Region

#Region "PovezanaPoduzeca"

    ''' <summary>
    ''' Creates PovezanaPoduzeca when missing, then adds default constraints for eleven of its
    ''' columns.
    ''' </summary>
    Private Sub PovezanaPoduzeca(Optional ByVal myConnection As System.Data.SqlClient.SqlConnection = Nothing)
        Dim s As String = ""
        Dim command As New System.Data.SqlClient.SqlCommand("", myConnection, mTransaction)
        command.CommandTimeout = 0
        Try
            ' The default batch covers neither marza nor popustg, and both are NOT NULL, so every
            ' insert must supply them explicitly. id is an identity and is filled by the server.
            s = " IF NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.TABLES WHERE TABLE_NAME = 'PovezanaPoduzeca' ) " & _
                " CREATE TABLE [dbo].[PovezanaPoduzeca]( " & _
                "	[id] [int] IDENTITY(1,1) NOT NULL, " & _
                "	[naziv] [nvarchar](50) NOT NULL, " & _
                "	[idKupac] [bigint] NOT NULL, " & _
                "	[idDobavljac] [bigint] NOT NULL, " & _
                "	[drzava] [int] NOT NULL, " & _
                "	[server] [nvarchar](100) NOT NULL, " & _
                "	[baza] [nvarchar](100) NOT NULL, " & _
                "	[korisnickoime] [nvarchar](100) NOT NULL, " & _
                "	[lozinka] [nvarchar](100) NOT NULL, " & _
                "	[port] [int] NOT NULL, " & _
                "	[centralnomt] [bigint] NOT NULL, " & _
                "	[iddb] [nvarchar](100) NOT NULL, " & _
                "	[marza] [decimal](18,2) NOT NULL, " & _
                "	[popustg] [decimal](18,2) NOT NULL, " & _
                " CONSTRAINT [PK_PovezanaPoduzeca] PRIMARY KEY CLUSTERED  " & _
                "( " & _
                "	[id] ASC " & _
                ")WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY] " & _
                ") ON [PRIMARY]"
            command.CommandText = s
            command.ExecuteNonQuery()

            ' This batch runs after the conditional CREATE in the same Try. It succeeds only when
            ' the table was just created; if the table already existed, the names clash and the
            ' error is absorbed.
            s = " ALTER TABLE [dbo].[PovezanaPoduzeca] ADD  CONSTRAINT [DF_PovezanaPoduzeca_naziv]  DEFAULT ('') FOR [naziv];" & _
                " ALTER TABLE [dbo].[PovezanaPoduzeca] ADD  CONSTRAINT [DF_PovezanaPoduzeca_idKupac]  DEFAULT ((0)) FOR [idKupac];" & _
                " ALTER TABLE [dbo].[PovezanaPoduzeca] ADD  CONSTRAINT [DF_PovezanaPoduzeca_idDobavljac]  DEFAULT ((0)) FOR [idDobavljac];" & _
                " ALTER TABLE [dbo].[PovezanaPoduzeca] ADD  CONSTRAINT [DF_PovezanaPoduzeca_drzava]  DEFAULT ((0)) FOR [drzava];" & _
                " ALTER TABLE [dbo].[PovezanaPoduzeca] ADD  CONSTRAINT [DF_PovezanaPoduzeca_server]  DEFAULT ('') FOR [server];" & _
                " ALTER TABLE [dbo].[PovezanaPoduzeca] ADD  CONSTRAINT [DF_PovezanaPoduzeca_baza]  DEFAULT ('') FOR [baza];" & _
                " ALTER TABLE [dbo].[PovezanaPoduzeca] ADD  CONSTRAINT [DF_PovezanaPoduzeca_korisnickoime]  DEFAULT ('') FOR [korisnickoime];" & _
                " ALTER TABLE [dbo].[PovezanaPoduzeca] ADD  CONSTRAINT [DF_PovezanaPoduzeca_lozinka]  DEFAULT ('') FOR [lozinka];" & _
                " ALTER TABLE [dbo].[PovezanaPoduzeca] ADD  CONSTRAINT [DF_PovezanaPoduzeca_port]  DEFAULT ((0)) FOR [port];" & _
                " ALTER TABLE [dbo].[PovezanaPoduzeca] ADD  CONSTRAINT [DF_PovezanaPoduzeca_centralnomt]  DEFAULT ((0)) FOR [centralnomt];" & _
                " ALTER TABLE [dbo].[PovezanaPoduzeca] ADD  CONSTRAINT [DF_PovezanaPoduzeca_iddb]  DEFAULT ('') FOR [iddb]"
            command.CommandText = s
            command.ExecuteNonQuery()

        Catch ex As Exception

        End Try

    End Sub

#End Region

#Region "PoreziPDV_PP"

    ''' <summary>
    ''' Adds NazivRacun to PoreziPDV and to PoreziPP. The adds sit in separate Try blocks, so one
    ''' failing does not stop the other.
    ''' </summary>
    Private Sub PoreziPDV_PP(Optional ByVal myConnection As System.Data.SqlClient.SqlConnection = Nothing)
        Dim s As String = ""
        Dim command As New System.Data.SqlClient.SqlCommand("", myConnection, mTransaction)
        command.CommandTimeout = 0
        Try
            ' Existing PoreziPDV rows receive the text PDV% as their NazivRacun, because a NOT
            ' NULL column added with a default fills all current rows with it.
            s = "IF NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'PoreziPDV' AND COLUMN_NAME = 'NazivRacun')" & _
                " ALTER TABLE PoreziPDV ADD NazivRacun nvarchar(50) NOT NULL DEFAULT 'PDV%'"
            command.CommandText = s
            command.ExecuteNonQuery()
        Catch ex As Exception

        End Try
        ' Runs even if the PoreziPDV add failed. Existing PoreziPP rows get PP % (with a space) as
        ' their NazivRacun.
        Try
            s = "IF NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'PoreziPP' AND COLUMN_NAME = 'NazivRacun')" & _
                " ALTER TABLE PoreziPP ADD NazivRacun nvarchar(50) NOT NULL DEFAULT 'PP %'"
            command.CommandText = s
            command.ExecuteNonQuery()
        Catch ex As Exception

        End Try
    End Sub
#End Region

#Region "GUIDDB"

    ''' <summary>
    ''' Adds the CentralnaDB flag to Config and two nvarchar(100) columns to MT, in two independent
    ''' Try blocks.
    ''' </summary>
    Private Sub GUIDDB(Optional ByVal myConnection As System.Data.SqlClient.SqlConnection = Nothing)
        Dim s As String = ""
        Dim command As New System.Data.SqlClient.SqlCommand("", myConnection, mTransaction)
        command.CommandTimeout = 0
        Try
            ' Existing Config rows get 0 for CentralnaDB through the default.
            s = "IF NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'Config' AND COLUMN_NAME = 'CentralnaDB')" & _
                " ALTER TABLE Config ADD CentralnaDB bit NOT NULL DEFAULT 0"
            command.CommandText = s
            command.ExecuteNonQuery()
        Catch ex As Exception

        End Try
        ' IDDBL and IDDBC share this Try, so if adding IDDBL fails, IDDBC is not attempted in this
        ' run. Both are filled in existing MT rows from their defaults.
        Try
            s = "IF NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'MT' AND COLUMN_NAME = 'IDDBL')" & _
                " ALTER TABLE MT ADD IDDBL nvarchar(100) NOT NULL DEFAULT ''"
            command.CommandText = s
            command.ExecuteNonQuery()
            s = "IF NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'MT' AND COLUMN_NAME = 'IDDBC')" & _
               " ALTER TABLE MT ADD IDDBC nvarchar(100) NOT NULL DEFAULT ''"
            command.CommandText = s
            command.ExecuteNonQuery()

        Catch ex As Exception

        End Try
    End Sub

#End Region

End Module
