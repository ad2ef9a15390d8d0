' Brings an existing SQL Server database up to the schema the program expects by running DDL
' through a connection supplied by the caller. Each public Sub is one self-contained upgrade step.
' It builds a single SqlCommand, swaps its CommandText between statements and runs ExecuteNonQuery
' for each. Column additions are guarded by INFORMATION_SCHEMA checks, so they can run repeatedly.
' The table-creating steps instead rely on the surrounding Try to absorb the error when the table
' already exists. Exceptions from the SQL statements are caught and discarded, so the caller gets
' no signal of success or failure and must check the schema itself if that matters.
Option Explicit On
Imports System.Data.SqlClient

Partial Module modUpdateBazeStaro

    ''' <summary>
    ''' Adds VrstaCijene (int, default 1) and NazivAkcije (nvarchar 200, default '') to Narudzbe,
    ''' NarudzbeArhiva, RacuniS and MPRStavke. Each column is NOT NULL with a DEFAULT, so SQL Server
    ''' fills every existing row with the default when the column is added. Old rows therefore read
    ''' as VrstaCijene = 1 and NazivAkcije = ''.
    ''' </summary>
    Public Sub VrstaCijene(Optional ByVal myConnection As SqlConnection = Nothing)
        'Sep 2018
        Dim sql As String = ""
        ' The connection is never opened here, so it must arrive open. With the default Nothing,
        ' ExecuteNonQuery throws InvalidOperationException, each Catch swallows it and the Sub
        ' changes nothing.
        Dim cmd As New SqlCommand("", myConnection)
        ' Zero disables the command timeout, so an ALTER on a large table waits as long as it
        ' needs instead of failing after the default 30 seconds.
        cmd.CommandTimeout = 0
        ' Each statement has its own Try, so a failure on one table (for example a database
        ' without NarudzbeArhiva) does not stop the remaining columns from being added.
        Try
            ' The existence check matches on TABLE_NAME only, not on schema. A same-named table in
            ' any schema that already has the column turns this into a no-op. On a rerun, every
            ' statement in this Sub is a no-op.
            sql = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'Narudzbe' AND COLUMN_NAME = 'VrstaCijene') ALTER TABLE Narudzbe ADD VrstaCijene [int] NOT NULL DEFAULT ((1))"
            cmd.CommandText = sql
            cmd.ExecuteNonQuery()
        Catch ex As Exception
        End Try
        Try
            sql = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'NarudzbeArhiva' AND COLUMN_NAME = 'VrstaCijene') ALTER TABLE NarudzbeArhiva ADD VrstaCijene [int] NOT NULL DEFAULT ((1))"
            cmd.CommandText = sql
            cmd.ExecuteNonQuery()
        Catch ex As Exception
        End Try
        Try
            sql = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'RacuniS' AND COLUMN_NAME = 'VrstaCijene') ALTER TABLE RacuniS ADD VrstaCijene [int] NOT NULL DEFAULT ((1))"
            cmd.CommandText = sql
            cmd.ExecuteNonQuery()
        Catch ex As Exception
        End Try
        Try
            sql = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'MPRStavke' AND COLUMN_NAME = 'VrstaCijene') ALTER TABLE MPRStavke ADD VrstaCijene [int] NOT NULL DEFAULT ((1))"
            cmd.CommandText = sql
            cmd.ExecuteNonQuery()
        Catch ex As Exception
        End Try
        ' The second column follows the same per-table pattern. Because of its empty-string
        ' default, rows that predate it hold '' rather than NULL.
        Try
            sql = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'Narudzbe' AND COLUMN_NAME = 'NazivAkcije') ALTER TABLE Narudzbe ADD NazivAkcije [nvarchar] (200) NOT NULL DEFAULT ('')"
            cmd.CommandText = sql
            cmd.ExecuteNonQuery()
        Catch ex As Exception
        End Try
        Try
            sql = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'NarudzbeArhiva' AND COLUMN_NAME = 'NazivAkcije') ALTER TABLE NarudzbeArhiva ADD NazivAkcije [nvarchar] (200) NOT NULL DEFAULT ('')"
            cmd.CommandText = sql
            cmd.ExecuteNonQuery()
        Catch ex As Exception
        End Try
        Try
            sql = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'RacuniS' AND COLUMN_NAME = 'NazivAkcije') ALTER TABLE RacuniS ADD NazivAkcije [nvarchar] (200) NOT NULL DEFAULT ('')"
            cmd.CommandText = sql
            cmd.ExecuteNonQuery()
        Catch ex As Exception
        End Try
        Try
            sql = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'MPRStavke' AND COLUMN_NAME = 'NazivAkcije') ALTER TABLE MPRStavke ADD NazivAkcije [nvarchar] (200) NOT NULL DEFAULT ('')"
            cmd.CommandText = sql
            cmd.ExecuteNonQuery()
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Adds the BrojUgovora text column (up to 100 characters, default '') to Adresar. Existing
    ''' rows get '', and the existence check makes a rerun a no-op.
    ''' </summary>
    Public Sub AdresarBrojUgovoraPriOslobodjenjuPoreza(Optional ByVal myConnection As SqlConnection = Nothing)
        'Sep 2020
        Dim sql As String = ""
        Dim cmd As New SqlCommand("", myConnection)
        cmd.CommandTimeout = 0
        Try
            sql = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'Adresar' AND COLUMN_NAME = 'BrojUgovora') ALTER TABLE Adresar ADD BrojUgovora [nvarchar](100) NOT NULL DEFAULT ('')"
            cmd.CommandText = sql
            cmd.ExecuteNonQuery()
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Adds DatumKnjizenja and Porez to UlazniRacuni, both NOT NULL with defaults so existing rows
    ''' are filled in.
    ''' </summary>
    Public Sub UlazniRacuni2(Optional ByVal myConnection As SqlConnection = Nothing)
        'Sep 2020
        Dim sql As String = ""
        Dim cmd As New SqlCommand("", myConnection)
        cmd.CommandTimeout = 0
        ' Both statements share one Try, so if the first ALTER throws, Porez is not attempted on
        ' this call. A later rerun skips the column that is already present and retries the other.
        Try
            ' DEFAULT 0 on a datetime column converts to 1900-01-01 00:00, which is the value
            ' every existing row receives.
            sql = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'UlazniRacuni' AND COLUMN_NAME = 'DatumKnjizenja') ALTER TABLE UlazniRacuni ADD DatumKnjizenja [datetime] NOT NULL DEFAULT 0"
            cmd.CommandText = sql
            cmd.ExecuteNonQuery()

            ' numeric(18, 2) holds up to 16 digits before the point and 2 after. Existing rows get
            ' 0.00.
            sql = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'UlazniRacuni' AND COLUMN_NAME = 'Porez') ALTER TABLE UlazniRacuni ADD Porez [numeric](18, 2) NOT NULL DEFAULT 0"
            cmd.CommandText = sql
            cmd.ExecuteNonQuery()
        Catch ex As Exception
        End Try
    End Sub


    ''' <summary>
    ''' Replaces InfoPoruke with InfoPorukeTalvenor. All three steps share one Try. On a rerun CREATE
    ''' TABLE throws because InfoPorukeTalvenor exists, and the constraint step is then skipped.
    ''' </summary>
    Public Sub InfoPoruke(Optional ByVal myConnection As SqlConnection = Nothing)
        'Novembar 2020
        Dim sql As String = ""
        ' Unlike the column steps, nothing here checks whether the new table already exists. The
        ' whole Sub therefore completes only on the first run against a given database.
        Dim cmd As New SqlCommand("", myConnection)
        cmd.CommandTimeout = 0
        Try
            ' Each DROP CONSTRAINT is guarded by a name lookup for a type 'D' object, meaning a
            ' default constraint. Databases missing any of these defaults still reach the final
            ' DROP TABLE. The table drop is also guarded, so this first batch does nothing when
            ' InfoPoruke is already gone.
            sql = "IF  EXISTS (SELECT * FROM dbo.sysobjects WHERE id = OBJECT_ID(N'[DF_IN_Operater]') AND type = 'D')" & _
                " ALTER TABLE [dbo].[InfoPoruke] DROP CONSTRAINT [DF_IN_Operater];" & _
                " IF  EXISTS (SELECT * FROM dbo.sysobjects WHERE id = OBJECT_ID(N'[DF_IN_Poruka]') AND type = 'D')" & _
                " ALTER TABLE [dbo].[InfoPoruke] DROP CONSTRAINT [DF_IN_Poruka];" & _
                " IF  EXISTS (SELECT * FROM dbo.sysobjects WHERE id = OBJECT_ID(N'[DF_IN_DatumOrg]') AND type = 'D')" & _
                " ALTER TABLE [dbo].[InfoPoruke] DROP CONSTRAINT [DF_IN_DatumOrg];" & _
                " IF  EXISTS (SELECT * FROM dbo.sysobjects WHERE id = OBJECT_ID(N'[DF_IN_Poslano]') AND type = 'D')" & _
                " ALTER TABLE [dbo].[InfoPoruke] DROP CONSTRAINT [DF_IN_Poslano];" & _
                " IF  EXISTS (SELECT * FROM dbo.sysobjects WHERE id = OBJECT_ID(N'[DF_IN_DatumSlanja]') AND type = 'D')" & _
                " ALTER TABLE [dbo].[InfoPoruke] DROP CONSTRAINT [DF_IN_DatumSlanja];" & _
                " IF  EXISTS (SELECT * FROM sys.objects WHERE object_id = OBJECT_ID(N'[dbo].[InfoPoruke]') AND type in (N'U'))" & _
                " DROP TABLE [dbo].[InfoPoruke]"
            cmd.CommandText = sql
            cmd.ExecuteNonQuery()

            ' The new table uses a bigint IDENTITY starting at 1 as its clustered primary key.
            ' TEXTIMAGE_ON puts the ntext Poruka data on the PRIMARY filegroup alongside the rows.
            sql = " CREATE TABLE [dbo].[InfoPorukeTalvenor]( " & _
                " [ID] [bigint] IDENTITY(1,1) NOT NULL, " & _
                " [MTSalje] [int] NOT NULL, " & _
                " [MTPrima] [int] NOT NULL, " & _
                " [KreiraoIDOper] [int] NOT NULL, " & _
                " [ProcitaoIDOper] [int] NOT NULL, " & _
                " [DatumKreiranja] [datetime] NOT NULL, " & _
                " [DatumSlanja] [datetime] NOT NULL, " & _
                " [DatumCitanja] [datetime] NOT NULL, " & _
                " [PredmetPoruke] [nvarchar](100) NOT NULL, " & _
                " [Poruka] [ntext] NOT NULL, " & _
                " [Datoteka] [nvarchar](255) NOT NULL, " & _
                " [Poslano] [bit] NOT NULL, " & _
                " CONSTRAINT [PK_InfoPorukeTalvenor] PRIMARY KEY CLUSTERED  " & _
                " ( " & _
                " [ID] ASC " & _
                " )WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY] " & _
                " ) ON [PRIMARY] TEXTIMAGE_ON [PRIMARY]"
            cmd.CommandText = sql
            cmd.ExecuteNonQuery()

            ' Defaults are added as named constraints in a separate batch after the table exists.
            ' Named constraints can later be found and dropped by name, as the first batch does
            ' for the old table's DF_IN_ defaults. The datetime columns default to 0, which SQL
            ' Server stores as 1900-01-01, and the text columns default to ''.
            sql = " ALTER TABLE [dbo].[InfoPorukeTalvenor] ADD  CONSTRAINT [DF_InfoPorukeTalvenor_MTSalje]  DEFAULT ((0)) FOR [MTSalje]; " & _
                " ALTER TABLE [dbo].[InfoPorukeTalvenor] ADD  CONSTRAINT [DF_InfoPorukeTalvenor_MTPrima]  DEFAULT ((0)) FOR [MTPrima]; " & _
                " ALTER TABLE [dbo].[InfoPorukeTalvenor] ADD  CONSTRAINT [DF_InfoPorukeTalvenor_KreiraoIDOper]  DEFAULT ((0)) FOR [KreiraoIDOper]; " & _
                " ALTER TABLE [dbo].[InfoPorukeTalvenor] ADD  CONSTRAINT [DF_InfoPorukeTalvenor_ProcitaoIDOper]  DEFAULT ((0)) FOR [ProcitaoIDOper]; " & _
                " ALTER TABLE [dbo].[InfoPorukeTalvenor] ADD  CONSTRAINT [DF_InfoPorukeTalvenor_DatumKreiranja]  DEFAULT ((0)) FOR [DatumKreiranja]; " & _
                " ALTER TABLE [dbo].[InfoPorukeTalvenor] ADD  CONSTRAINT [DF_InfoPorukeTalvenor_DatumSlanja]  DEFAULT ((0)) FOR [DatumSlanja]; " & _
                " ALTER TABLE [dbo].[InfoPorukeTalvenor] ADD  CONSTRAINT [DF_InfoPorukeTalvenor_DatumCitanja]  DEFAULT ((0)) FOR [DatumCitanja]; " & _
                " ALTER TABLE [dbo].[InfoPorukeTalvenor] ADD  CONSTRAINT [DF_InfoPorukeTalvenor_PredmetPoruke]  DEFAULT ('') FOR [PredmetPoruke]; " & _
                " ALTER TABLE [dbo].[InfoPorukeTalvenor] ADD  CONSTRAINT [DF_InfoPorukeTalvenor_Poruka]  DEFAULT ('') FOR [Poruka]; " & _
                " ALTER TABLE [dbo].[InfoPorukeTalvenor] ADD  CONSTRAINT [DF_InfoPorukeTalvenor_Datoteka]  DEFAULT ('') FOR [Datoteka];" & _
                " ALTER TABLE [dbo].[InfoPorukeTalvenor] ADD  CONSTRAINT [DF_InfoPorukeTalvenor_Poslano]  DEFAULT ((0)) FOR [Poslano]"
            cmd.CommandText = sql
            cmd.ExecuteNonQuery()


        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Replaces the default on NarudzbeCook.Fax: drops DF_NarudzbeCook_Fax if present, then
    ''' recreates it under the same name with a fixed binary value.
    ''' </summary>
    Public Sub NarudzbecookFax(Optional ByVal myConnection As SqlConnection = Nothing)
        'Novembar 2020
        Dim sql As String = ""
        Dim cmd As New SqlCommand("", myConnection)
        cmd.CommandTimeout = 0
        Try
            ' The BEGIN/END block runs only when a default constraint of that name exists. A first
            ' run on a database without it goes straight to the add.
            sql = " IF  EXISTS (SELECT * FROM dbo.sysobjects WHERE id = OBJECT_ID(N'[DF_NarudzbeCook_Fax]') AND type = 'D')" & _
                " BEGIN" & _
                " ALTER TABLE [dbo].[NarudzbeCook] DROP CONSTRAINT [DF_NarudzbeCook_Fax]" & _
                " END"
            cmd.CommandText = sql
            cmd.ExecuteNonQuery()

            ' Because the previous batch removed any old default, this add also succeeds on
            ' reruns, provided NarudzbeCook and its Fax column exist. If this statement fails, the
            ' column is left with no default at all. The hex literal is a varbinary constant,
            ' stored unchanged in new rows that omit Fax.
            sql = " ALTER TABLE [dbo].[NarudzbeCook] ADD  CONSTRAINT [DF_NarudzbeCook_Fax]  DEFAULT (0xFFD8FFE000104A46494600010101006000600000FFDB004300080606070605080707070909080A0C140D0C0B0B0C1912130F141D1A1F1E1D1A1C1C20242E2720222C231C1C2837292C30313434341F27393D38323C2E333432FFDB0043010909090C0B0C180D0D1832211C213232323232323232323232323232323232323232323232323232323232323232323232323232323232323232323232323232FFC00011080018001803012200021101031101FFC4001F0000010501010101010100000000000000000102030405060708090A0BFFC400B5100002010303020403050504040000017D01020300041105122131410613516107227114328191A1082342B1C11552D1F02433627282090A161718191A25262728292A3435363738393A434445464748494A535455565758595A636465666768696A737475767778797A838485868788898A92939495969798999AA2A3A4A5A6A7A8A9AAB2B3B4B5B6B7B8B9BAC2C3C4C5C6C7C8C9CAD2D3D4D5D6D7D8D9DAE1E2E3E4E5E6E7E8E9EAF1F2F3F4F5F6F7F8F9FAFFC4001F0100030101010101010101010000000000000102030405060708090A0BFFC400B51100020102040403040705040400010277000102031104052131061241510761711322328108144291A1B1C109233352F0156272D10A162434E125F11718191A262728292A35363738393A434445464748494A535455565758595A636465666768696A737475767778797A82838485868788898A92939495969798999AA2A3A4A5A6A7A8A9AAB2B3B4B5B6B7B8B9BAC2C3C4C5C6C7C8C9CAD2D3D4D5D6D7D8D9DAE2E3E4E5E6E7E8E9EAF2F3F4F5F6F7F8F9FAFFDA000C03010002110311003F00F7FA28A2800A28A2800A28A2800A28A2803FFFD9) FOR [Fax]"
            cmd.CommandText = sql
            cmd.ExecuteNonQuery()


        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Adds the PopustP column (numeric 18,2, default 0) to Artikli_akcija. Existing rows get 0.00,
    ''' and the existence check makes reruns no-ops.
    ''' </summary>
    Public Sub Artikli_akcija_Popust(Optional ByVal myConnection As SqlConnection = Nothing)
        'Novembar 2020
        Dim sql As String = ""
        Dim cmd As New SqlCommand("", myConnection)
        cmd.CommandTimeout = 0
        Try
            sql = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'Artikli_akcija' AND COLUMN_NAME = 'PopustP') ALTER TABLE Artikli_akcija ADD PopustP [numeric](18, 2) NOT NULL DEFAULT 0"
            cmd.CommandText = sql
            cmd.ExecuteNonQuery()

        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Creates NarudzbeMenuCook as a heap with no primary key or index, then gives each of its 13
    ''' columns a named default of 0. Kolicina's default therefore reads as 0.000.
    ''' </summary>
    Public Sub NarudzbeMenuCook(Optional ByVal myConnection As SqlConnection = Nothing)
        'Novembar 2020
        Dim sql As String = ""
        Dim cmd As New SqlCommand("", myConnection)
        cmd.CommandTimeout = 0
        Try
            ' CREATE TABLE has no existence check, so on a rerun it throws. Because it shares this
            ' Try, the defaults batch is skipped as well. The table and its defaults are therefore
            ' created only on the first successful run.
            sql = " CREATE TABLE [dbo].[NarudzbeMenuCook]( " & _
                " [MT] [int] NOT NULL, " & _
                " [Kasa] [int] NOT NULL, " & _
                " [Stol] [int] NOT NULL, " & _
                " [BrojNarudzbe] [int] NOT NULL, " & _
                " [BrStavkeNarudzbe] [int] NOT NULL, " & _
                " [BrStavkeMenu] [int] NOT NULL, " & _
                " [IDMenu] [bigint] NOT NULL, " & _
                " [IDArtikla] [bigint] NOT NULL, " & _
                " [Kolicina] [numeric](18, 3) NOT NULL, " & _
                " [Grupa] [int] NOT NULL, " & _
                " [PDVID] [int] NOT NULL, " & _
                " [PPID] [int] NOT NULL, " & _
                " [ID] [bigint] NOT NULL " & _
                " ) ON [PRIMARY] "
            cmd.CommandText = sql
            cmd.ExecuteNonQuery()
            ' The ALTER statements are joined without semicolons, which T-SQL accepts as separate
            ' statements within one batch. All 13 defaults go to the server in a single
            ' ExecuteNonQuery round trip.
            sql = " ALTER TABLE [dbo].[NarudzbeMenuCook] ADD  CONSTRAINT [DF_NarudzbeMenuCook_MT]  DEFAULT ((0)) FOR [MT] " & _
                " ALTER TABLE [dbo].[NarudzbeMenuCook] ADD  CONSTRAINT [DF_NarudzbeMenuCook_Kasa]  DEFAULT ((0)) FOR [Kasa] " & _
                " ALTER TABLE [dbo].[NarudzbeMenuCook] ADD  CONSTRAINT [DF_NarudzbeMenuCook_Stol]  DEFAULT ((0)) FOR [Stol] " & _
                " ALTER TABLE [dbo].[NarudzbeMenuCook] ADD  CONSTRAINT [DF_NarudzbeMenuCook_BrojNarudzbe]  DEFAULT ((0)) FOR [BrojNarudzbe] " & _
                " ALTER TABLE [dbo].[NarudzbeMenuCook] ADD  CONSTRAINT [DF_NarudzbeMenuCook_BrStavkeNarudzbe]  DEFAULT ((0)) FOR [BrStavkeNarudzbe] " & _
                " ALTER TABLE [dbo].[NarudzbeMenuCook] ADD  CONSTRAINT [DF_NarudzbeMenuCook_BrStavkeMenu]  DEFAULT ((0)) FOR [BrStavkeMenu] " & _
                " ALTER TABLE [dbo].[NarudzbeMenuCook] ADD  CONSTRAINT [DF_NarudzbeMenuCook_IDMenu]  DEFAULT ((0)) FOR [IDMenu] " & _
                " ALTER TABLE [dbo].[NarudzbeMenuCook] ADD  CONSTRAINT [DF_NarudzbeMenuCook_IDArtikla]  DEFAULT ((0)) FOR [IDArtikla] " & _
                " ALTER TABLE [dbo].[NarudzbeMenuCook] ADD  CONSTRAINT [DF_NarudzbeMenuCook_Kolicina]  DEFAULT ((0)) FOR [Kolicina] " & _
                " ALTER TABLE [dbo].[NarudzbeMenuCook] ADD  CONSTRAINT [DF_NarudzbeMenuCook_Grupa]  DEFAULT ((0)) FOR [Grupa] " & _
                " ALTER TABLE [dbo].[NarudzbeMenuCook] ADD  CONSTRAINT [DF_NarudzbeMenuCook_PDVID]  DEFAULT ((0)) FOR [PDVID] " & _
                " ALTER TABLE [dbo].[NarudzbeMenuCook] ADD  CONSTRAINT [DF_NarudzbeMenuCook_PPID]  DEFAULT ((0)) FOR [PPID] " & _
                " ALTER TABLE [dbo].[NarudzbeMenuCook] ADD  CONSTRAINT [DF_NarudzbeMenuCook_ID]  DEFAULT ((0)) FOR [ID] "
            cmd.CommandText = sql
            cmd.ExecuteNonQuery()

        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Adds a BezPoreza bit column, default 0, to MprGlava, RacuniG and H_Glava, so every existing
    ''' row reads as 0.
    ''' </summary>
    Public Sub BezPoreza(Optional ByVal myConnection As SqlConnection = Nothing)
        'Januar 2021
        Dim sql As String = ""
        ' No CommandTimeout is set here, so these ALTERs run under the SqlCommand default of 30
        ' seconds, unlike the other steps in this module.
        Dim cmd As New SqlCommand("", myConnection)
        ' The three statements share one Try. If MprGlava's ALTER throws, RacuniG and H_Glava are
        ' not attempted on this call. A rerun skips whichever columns were already added and
        ' retries the rest.
        Try
            sql = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'MprGlava' AND COLUMN_NAME = 'BezPoreza') ALTER TABLE MprGlava ADD BezPoreza [bit] NOT NULL DEFAULT (0)"
            cmd.CommandText = sql
            cmd.ExecuteNonQuery()
            sql = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'RacuniG' AND COLUMN_NAME = 'BezPoreza') ALTER TABLE RacuniG ADD BezPoreza [bit] NOT NULL DEFAULT (0)"
            cmd.CommandText = sql
            cmd.ExecuteNonQuery()
            sql = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'H_Glava' AND COLUMN_NAME = 'BezPoreza') ALTER TABLE H_Glava ADD BezPoreza [bit] NOT NULL DEFAULT (0)"
            cmd.CommandText = sql
            cmd.ExecuteNonQuery()

        Catch ex As Exception
        End Try
    End Sub

End Module
