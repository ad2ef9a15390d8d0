' Brings an existing SQL Server database up to the schema the program needs by adding columns,
' tables, lookup rows and an index. Each private Sub takes a connection, builds one SqlCommand
' bound to it and to mTransaction, and reuses that command for a series of DDL batches by swapping
' CommandText. Almost every batch first checks INFORMATION_SCHEMA, so calling a Sub again on an
' updated database changes nothing. Errors are swallowed by empty Catch blocks: a failing
' statement skips the rest of its own Try block, but later Try blocks in the same Sub still run.
' Kalo has to create KaloG before KaloS, because KaloS carries a foreign key to KaloG.
Imports System.Data.SqlClient

Partial Module modUpdateBaze

#Region "Baza v.3.4.3338"

    ''' <summary>
    ''' Adds the same four prepaid columns to both RacuniG and MPRGlava. PrepaidStatus for both
    ''' tables sits in its own Try block, so it is still added when one of the six later columns
    ''' fails, and the reverse also holds.
    ''' </summary>
    Private Sub Prepaid_Uplata_Naplata(Optional ByVal myConnection As SqlConnection = Nothing)
        Dim sSQL$ = "", myCommand As SqlCommand

        ' Binding the command to mTransaction makes every batch below part of that transaction.
        ' The one command object is reused throughout, and only CommandText changes between
        ' batches.
        myCommand = New SqlCommand("", myConnection, mTransaction)
        ' A timeout of 0 makes ADO.NET wait without limit. An ALTER TABLE on a large table may
        ' take a long time while it fills the new column in every existing row.
        myCommand.CommandTimeout = 0

        ' If myConnection is left as Nothing, ExecuteNonQuery throws InvalidOperationException.
        ' This Catch absorbs it, so the whole call quietly does nothing.
        Try
            ' The IF NOT EXISTS check against INFORMATION_SCHEMA.COLUMNS lets the ALTER run only
            ' once. NOT NULL is accepted on a populated table because DEFAULT 0 is written into
            ' every existing row, so old RacuniG rows read PrepaidStatus = 0.
            sSQL = "IF NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'RacuniG' AND COLUMN_NAME = 'PrepaidStatus') " & _
                   "ALTER TABLE RacuniG ADD PrepaidStatus int NOT NULL DEFAULT 0"
            myCommand.CommandText = sSQL
            myCommand.ExecuteNonQuery()
            ' This is the same column on MPRGlava. Because it shares this Try block with RacuniG,
            ' it is skipped if the RacuniG ALTER throws.
            sSQL = "IF NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'MPRGlava' AND COLUMN_NAME = 'PrepaidStatus') " & _
                    "ALTER TABLE MPRGlava ADD PrepaidStatus int NOT NULL DEFAULT 0"
            myCommand.CommandText = sSQL
            myCommand.ExecuteNonQuery()
        Catch ex As Exception

        End Try

        ' Within this block, if the RacuniG PrepaidKartica ALTER fails, none of the five ALTERs
        ' after it run. PrepaidStatus from the block above is already in place either way.
        Try
            sSQL = "IF NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'RacuniG' AND COLUMN_NAME = 'PrepaidKartica') " & _
                   "ALTER TABLE RacuniG ADD PrepaidKartica nvarchar(100) NOT NULL DEFAULT ''"
            myCommand.CommandText = sSQL
            myCommand.ExecuteNonQuery()
            sSQL = "IF NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'RacuniG' AND COLUMN_NAME = 'PrepaidIDPartnera') " & _
                    "ALTER TABLE RacuniG ADD PrepaidIDPartnera nvarchar(100) NOT NULL DEFAULT ''"
            myCommand.CommandText = sSQL
            myCommand.ExecuteNonQuery()
            sSQL = "IF NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'RacuniG' AND COLUMN_NAME = 'PrepaidPravniSub') " & _
                   "ALTER TABLE RacuniG ADD PrepaidPravniSub int NOT NULL DEFAULT 0"
            myCommand.CommandText = sSQL
            myCommand.ExecuteNonQuery()

            ' The same three columns, with the same types and defaults, are mirrored onto MPRGlava
            ' so that both header tables carry identical prepaid fields.
            sSQL = "IF NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'MPRGlava' AND COLUMN_NAME = 'PrepaidKartica') " & _
                    "ALTER TABLE MPRGlava ADD PrepaidKartica nvarchar(100) NOT NULL DEFAULT ''"
            myCommand.CommandText = sSQL
            myCommand.ExecuteNonQuery()
            sSQL = "IF NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'MPRGlava' AND COLUMN_NAME = 'PrepaidIDPartnera') " & _
                   "ALTER TABLE MPRGlava ADD PrepaidIDPartnera nvarchar(100) NOT NULL DEFAULT ''"
            myCommand.CommandText = sSQL
            myCommand.ExecuteNonQuery()
            sSQL = "IF NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'MPRGlava' AND COLUMN_NAME = 'PrepaidPravniSub') " & _
                   "ALTER TABLE MPRGlava ADD PrepaidPravniSub int NOT NULL DEFAULT 0"
            myCommand.CommandText = sSQL
            myCommand.ExecuteNonQuery()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Adds the InternaBlagajna flag to Brivovik. As a bit NOT NULL DEFAULT 0 column, every
    ''' existing row starts as 0 (false).
    ''' </summary>
    Private Sub Brivovik_InternaBlagajna(Optional ByVal myConnection As SqlConnection = Nothing)

        Dim sSQL$ = "", myCommand As SqlCommand

        myCommand = New SqlCommand("", myConnection, mTransaction)
        myCommand.CommandTimeout = 0

        Try
            sSQL = "IF NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'Brivovik' AND COLUMN_NAME = 'InternaBlagajna') " & _
                   "ALTER TABLE Brivovik ADD InternaBlagajna bit NOT NULL DEFAULT 0"
            myCommand.CommandText = sSQL
            myCommand.ExecuteNonQuery()
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Adds the UgovorPUPP bit flag to MT, and existing rows get 0.
    ''' </summary>
    Private Sub MT_UgovorSPU_PP_XML(Optional ByVal myConnection As SqlConnection = Nothing)
        Dim sSQL$ = "", myCommand As SqlCommand

        myCommand = New SqlCommand("", myConnection, mTransaction)
        myCommand.CommandTimeout = 0

        Try
            sSQL = "IF NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'MT' AND COLUMN_NAME = 'UgovorPUPP') " & _
                   "ALTER TABLE MT ADD UgovorPUPP bit NOT NULL DEFAULT 0"
            myCommand.CommandText = sSQL
            myCommand.ExecuteNonQuery()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Creates the Kalo tables and reloads the Kalo_Vrste lookup. The first Try block builds
    ''' Kalo_Vrste, refills it and creates Kalo_Artikli. KaloG and KaloS follow in separate Try
    ''' blocks, in that order, because the KaloS batch adds a foreign key that refers to KaloG.
    ''' </summary>
    Private Sub Kalo(Optional ByVal myConnection As SqlConnection = Nothing)
        Dim sSQL$ = "", myCommand As SqlCommand

        myCommand = New SqlCommand("", myConnection, mTransaction)
        myCommand.CommandTimeout = 0

        Try
            ' IDKala is an IDENTITY(1,1) clustered primary key, so ordinary inserts would be
            ' numbered 1, 2, 3 and so on.
            sSQL = "IF NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.TABLES WHERE TABLE_NAME = 'Kalo_Vrste') " & _
                   "CREATE TABLE [dbo].[Kalo_Vrste](" & _
                   "[IDKala] [int] IDENTITY(1,1) NOT NULL, " & _
                   "[NazivKala] [nvarchar](100) NULL, " & _
                   "CONSTRAINT [PK_Kalo_Vrste] PRIMARY KEY CLUSTERED " & _
                   "(" & _
                   "[IDKala] ASC " & _
                   ")WITH (PAD_INDEX = OFF, STATISTICS_NORECOMPUTE = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS = ON, ALLOW_PAGE_LOCKS = ON) ON [PRIMARY] " & _
                   ") ON [PRIMARY]"
            myCommand.CommandText = sSQL
            myCommand.ExecuteNonQuery()

            ' This refill has no guard. Every call deletes all Kalo_Vrste rows and reinserts IDs 1
            ' to 5, so the table always ends with exactly these five rows and any other rows are
            ' lost. IDENTITY_INSERT ON lets the fixed IDs be written explicitly, which keeps them
            ' stable across runs. It is switched OFF at the end because SQL Server allows it ON
            ' for only one table per session.
            myCommand.CommandText = " DELETE FROM Kalo_Vrste; SET IDENTITY_INSERT Kalo_Vrste ON; INSERT INTO Kalo_Vrste (IDKala,NazivKala) Values (1,'Kalo pri fizičkoj obradi');" & _
                                    " INSERT INTO Kalo_Vrste (IDKala,NazivKala) Values (2,'Kalo pri skladištenju - isušenje, isparivanje, odmrzavanje (prirodni kalo)');" & _
                                    " INSERT INTO Kalo_Vrste (IDKala,NazivKala) Values (3,'Kalo pri termičkoj obradi (kuhanje, pirjanje, prženje, pečenje i sl.)');" & _
                                    " INSERT INTO Kalo_Vrste (IDKala,NazivKala) Values (4,'Rastep(rastepanje, iscurenje, topljenje, razlijevanje)');" & _
                                    " INSERT INTO Kalo_Vrste (IDKala,NazivKala) Values (5,'Kvar (truljenje, klijanje, užegnuće i sl)');" & _
                                    " SET IDENTITY_INSERT Kalo_Vrste OFF"
            ' If Kalo_Vrste could not be created, this batch throws as well, and the Kalo_Artikli
            ' creation below is skipped with it.
            myCommand.ExecuteNonQuery()


            ' Kalo_Artikli is keyed on (IDArtikla, IDKala), so an article holds at most one
            ' Postotak per kalo kind. Postotak is decimal(18,2), so a value of 2.345 is stored
            ' rounded as 2.35.
            sSQL = "IF NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.TABLES WHERE TABLE_NAME = 'Kalo_Artikli') " & _
                   "CREATE TABLE [dbo].[Kalo_Artikli]( " & _
                   "[IDArtikla] [bigint] NOT NULL, " & _
                   "[IDKala] [int] NOT NULL, " & _
                   "[Postotak] [decimal](18, 2) NULL, " & _
                   " CONSTRAINT [PK_Kalo_Artikli] PRIMARY KEY CLUSTERED " & _
                   "( " & _
                   "[IDArtikla] ASC, " & _
                   "[IDKala] ASC " & _
                   ")WITH (PAD_INDEX = OFF, STATISTICS_NORECOMPUTE = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS = ON, ALLOW_PAGE_LOCKS = ON) ON [PRIMARY] " & _
                   ") ON [PRIMARY]"
            myCommand.CommandText = sSQL
            myCommand.ExecuteNonQuery()

        Catch ex As Exception

        End Try

        Try
            ' KaloG is the header table and is keyed by ID with no IDENTITY, so callers must
            ' supply the ID values. A datetime default of 0 converts to 1900-01-01 00:00, so a row
            ' inserted without Datum, DatumOrg and the like reads that date rather than NULL.
            ' RealDatumZaklj and RealDatumStorno are NOT NULL and always hold at least that date.
            ' SmartCommStatus defaults to 1, not 0.
            sSQL = "IF NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.TABLES WHERE TABLE_NAME = 'KaloG') " & _
                   "CREATE TABLE [dbo].[KaloG]( " & vbLf & _
                   "[ID] [bigint] NOT NULL, " & vbLf & _
                   "[Godina] [int] NULL CONSTRAINT [DF_KaloG_Godina]  DEFAULT ((0)), " & vbLf & _
                   "[MT] [bigint] NULL CONSTRAINT [DF_KaloG_MT]  DEFAULT ((0)), " & vbLf & _
                   "[BrojKala] [bigint] NULL CONSTRAINT [DF_Table_1_BrojOtpisa]  DEFAULT ((0)), " & vbLf & _
                   "[Datum] [datetime] NULL CONSTRAINT [DF_KaloG_Datum]  DEFAULT ((0)), " & vbLf & _
                   "[PeriodOd] [datetime] NULL, " & vbLf & _
                   "[PeriodDo] [datetime] NULL, " & vbLf & _
                   "[Napomena] [nvarchar](255) NULL CONSTRAINT [DF_KaloG_Napomena]  DEFAULT (''), " & vbLf & _
                   "[Zakljuceno] [bit] NULL CONSTRAINT [DF_KaloG_Zakljuceno]  DEFAULT ((0)), " & vbLf & _
                   "[Storno] [bit] NULL CONSTRAINT [DF_KaloG_Storno]  DEFAULT ((0)), " & vbLf & _
                   "[VrstaSkladista] [char](10) NULL CONSTRAINT [DF_KaloG_VrstaSkladista]  DEFAULT (''), " & vbLf & _
                   "[UserOrg] [nvarchar](255) NULL CONSTRAINT [DF_KaloG_UserOrg]  DEFAULT (''), " & vbLf & _
                   "[DatumOrg] [datetime] NULL CONSTRAINT [DF_KaloG_DatumOrg]  DEFAULT ((0)), " & vbLf & _
                   "[UserLast] [nvarchar](255) NULL CONSTRAINT [DF_KaloG_UserLast]  DEFAULT (''), " & vbLf & _
                   "[DatumLast] [datetime] NULL CONSTRAINT [DF_KaloG_DatumLast]  DEFAULT ((0)), " & vbLf & _
                   "[UserZaklj] [nvarchar](255) NULL CONSTRAINT [DF_KaloG_UserZaklj]  DEFAULT (''), " & vbLf & _
                   "[DatumZaklj] [datetime] NULL CONSTRAINT [DF_KaloG_DatumZaklj]  DEFAULT ((0)), " & vbLf & _
                   "[UserStorno] [nvarchar](255) NULL CONSTRAINT [DF_KaloG_UserStorno]  DEFAULT (''), " & vbLf & _
                   "[DatumStorno] [datetime] NULL CONSTRAINT [DF_KaloG_DatumStorno]  DEFAULT ((0)), " & vbLf & _
                   "[ExportZaklj] [bit] NULL CONSTRAINT [DF_KaloG_ExportZaklj]  DEFAULT ((0)), " & vbLf & _
                   "[ExportStorno] [bit] NULL CONSTRAINT [DF_KaloG_ExportStorno]  DEFAULT ((0)), " & vbLf & _
                   "[RealDatumZaklj] [datetime] NOT NULL CONSTRAINT [DF_KaloG_RealDatumZaklj]  DEFAULT ((0)), " & vbLf & _
                   "[RealDatumStorno] [datetime] NOT NULL CONSTRAINT [DF_KaloG_RealDatumStorno]  DEFAULT ((0)), " & vbLf & _
                   "[SmartCommStatus] [int] NOT NULL CONSTRAINT [DF_KaloG_SmartCommStatus]  DEFAULT ((1)), " & vbLf & _
                   "CONSTRAINT [PK_KaloG] PRIMARY KEY CLUSTERED " & vbLf & _
                   "( " & vbLf & _
                   "[ID] ASC " & vbLf & _
                   ")WITH (PAD_INDEX = OFF, STATISTICS_NORECOMPUTE = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS = ON, ALLOW_PAGE_LOCKS = ON) ON [PRIMARY] " & vbLf & _
                   ") ON [PRIMARY] "
            myCommand.CommandText = sSQL
            myCommand.ExecuteNonQuery()

        Catch ex As Exception

        End Try

        ' This is a separate Try block, so KaloS is still attempted after an error in the KaloG
        ' batch. Its foreign key, however, can only be created once KaloG exists.
        Try

            ' The IF NOT EXISTS covers only the CREATE TABLE statement. The two ALTER TABLE
            ' statements after it, which add and enable FK_KaloS_KaloG, fall outside that check.
            ' KaloS rows are keyed by (IDGlave, BrStavke), an item number within a KaloG header.
            ' utrosak and postotakKala keep five decimals, so 0.123456 is stored as 0.12346.
            sSQL = "IF NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.TABLES WHERE TABLE_NAME = 'KaloS') " & _
                   "CREATE TABLE [dbo].[KaloS]( " & vbLf & _
                   "[IDGlave] [bigint] NOT NULL CONSTRAINT [DF_KaloS_IDGlave]  DEFAULT ((0)), " & vbLf & _
                   "[BrStavke] [int] NOT NULL CONSTRAINT [DF_KaloS_BrStavke]  DEFAULT ((0)), " & vbLf & _
                   "[IDArtikla] [bigint] NULL CONSTRAINT [DF_KaloS_IDArtikla]  DEFAULT ((0)), " & vbLf & _
                   "[VrstaKala] [int] NULL CONSTRAINT [DF_Table_1_UnesenaKolicina]  DEFAULT ((0)), " & vbLf & _
                   "[utrosak] [decimal](18, 5) NULL, " & vbLf & _
                   "[postotakKala] [decimal](18, 5) NULL, " & vbLf & _
                   "[Kolicina] [numeric](18, 5) NULL CONSTRAINT [DF_KaloS_Kolicina]  DEFAULT ((0)), " & vbLf & _
                   "[NC] [numeric](18, 5) NULL CONSTRAINT [DF_KaloS_NC]  DEFAULT ((0)), " & vbLf & _
                   "[PDVID] [int] NULL CONSTRAINT [DF_KaloS_PDVID]  DEFAULT ((0)), " & vbLf & _
                   "[PDVStopa] [numeric](18, 2) NULL CONSTRAINT [DF_KaloS_PDVStopa]  DEFAULT ((0)), " & vbLf & _
                   "CONSTRAINT [PK_KaloS] PRIMARY KEY CLUSTERED " & vbLf & _
                   "( " & vbLf & _
                   "[IDGlave] ASC, " & vbLf & _
                   "[BrStavke] ASC " & vbLf & _
                   ")WITH (PAD_INDEX = OFF, STATISTICS_NORECOMPUTE = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS = ON, ALLOW_PAGE_LOCKS = ON) ON [PRIMARY] " & vbLf & _
                   ") ON [PRIMARY] " & vbLf & _
                   "ALTER TABLE [dbo].[KaloS]  WITH CHECK ADD  CONSTRAINT [FK_KaloS_KaloG] FOREIGN KEY([IDGlave]) " & vbLf & _
                   "REFERENCES [dbo].[KaloG] ([ID]) " & vbLf & _
                   "ALTER TABLE [dbo].[KaloS] CHECK CONSTRAINT [FK_KaloS_KaloG] "
            myCommand.CommandText = sSQL
            myCommand.ExecuteNonQuery()

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Adds the UdioJMJTRGPrimka bit option to Config, and existing rows get 0.
    ''' </summary>
    Private Sub Opcija_UdioJMJNaTRGPrimci(Optional ByVal myConnection As SqlConnection = Nothing)
        Dim sSQL$ = "", myCommand As SqlCommand

        myCommand = New SqlCommand("", myConnection, mTransaction)
        myCommand.CommandTimeout = 0

        Try
            sSQL = "IF NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'Config' AND COLUMN_NAME = 'UdioJMJTRGPrimka') " & _
                   "ALTER TABLE Config ADD UdioJMJTRGPrimka bit NOT NULL DEFAULT 0"
            myCommand.CommandText = sSQL
            myCommand.ExecuteNonQuery()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Adds the columns ending in 22 to both item tables, RacuniS and MPRStavke, in the same order
    ''' for each. The MPC22 pair sits in a second Try block, so it is still attempted when one of
    ''' the first six ALTERs fails.
    ''' </summary>
    Private Sub Racuni_MPR_BIH_TrgArtikl(Optional ByVal myConnection As SqlConnection = Nothing)
        Dim sSQL$ = "", myCommand As SqlCommand

        myCommand = New SqlCommand("", myConnection, mTransaction)
        myCommand.CommandTimeout = 0

        Try
            sSQL = "IF NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'RacuniS' AND COLUMN_NAME = 'IDArtikla22') " & _
                   "ALTER TABLE RacuniS ADD IDArtikla22 bigint NOT NULL DEFAULT 0"
            myCommand.CommandText = sSQL
            myCommand.ExecuteNonQuery()

            ' numeric(18,3) keeps three decimals, so a quantity of 1.2345 is stored as 1.235.
            sSQL = "IF NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'RacuniS' AND COLUMN_NAME = 'Kolicina22') " & _
                   "ALTER TABLE RacuniS ADD Kolicina22 numeric(18,3) NOT NULL DEFAULT 0"
            myCommand.CommandText = sSQL
            myCommand.ExecuteNonQuery()

            sSQL = "IF NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'RacuniS' AND COLUMN_NAME = 'Naziv22') " & _
                   "ALTER TABLE RacuniS ADD Naziv22 nvarchar(50) NOT NULL DEFAULT ''"
            myCommand.CommandText = sSQL
            myCommand.ExecuteNonQuery()


            ' MPRStavke receives the same three columns with identical types and defaults, so the
            ' two item tables keep matching layouts.
            sSQL = "IF NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'MPRStavke' AND COLUMN_NAME = 'IDArtikla22') " & _
                   "ALTER TABLE MPRStavke ADD IDArtikla22 bigint NOT NULL DEFAULT 0"
            myCommand.CommandText = sSQL
            myCommand.ExecuteNonQuery()

            sSQL = "IF NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'MPRStavke' AND COLUMN_NAME = 'Kolicina22') " & _
                   "ALTER TABLE MPRStavke ADD Kolicina22 numeric(18,3) NOT NULL DEFAULT 0"
            myCommand.CommandText = sSQL
            myCommand.ExecuteNonQuery()

            sSQL = "IF NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'MPRStavke' AND COLUMN_NAME = 'Naziv22') " & _
                   "ALTER TABLE MPRStavke ADD Naziv22 nvarchar(50) NOT NULL DEFAULT ''"
            myCommand.CommandText = sSQL
            myCommand.ExecuteNonQuery()

        Catch ex As Exception

        End Try

        Try
            ' DEFAULT '0' is a string literal that SQL Server converts to numeric 0. Existing rows
            ' therefore read 0.00, just as they would with the numeric defaults used elsewhere.
            sSQL = "IF NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'RacuniS' AND COLUMN_NAME = 'MPC22') " & _
                   "ALTER TABLE RacuniS ADD MPC22 numeric(18,2) NOT NULL DEFAULT '0'"
            myCommand.CommandText = sSQL
            myCommand.ExecuteNonQuery()

            sSQL = "IF NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'MPRStavke' AND COLUMN_NAME = 'MPC22') " & _
                   "ALTER TABLE MPRStavke ADD MPC22 numeric(18,2) NOT NULL DEFAULT '0'"
            myCommand.CommandText = sSQL
            myCommand.ExecuteNonQuery()

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Creates a nonclustered index on MPRGlava over MT, BrojFakture and GodinaFakture. There is no
    ''' existence check here: once an index with this name exists, CREATE INDEX raises an error and
    ''' the empty Catch absorbs it, so repeated calls leave the index unchanged. The key order means
    ''' the index serves lookups that filter on MT first, then on BrojFakture and GodinaFakture.
    ''' </summary>
    Private Sub MPRGLAVA_MTGFAK(Optional ByVal myConnection As SqlConnection = Nothing)
        Dim sSQL$ = "", myCommand As SqlCommand

        myCommand = New SqlCommand("", myConnection, mTransaction)
        myCommand.CommandTimeout = 0

        Try
            ' DROP_EXISTING = OFF means an existing index with this name is not rebuilt. ONLINE =
            ' OFF keeps the table locked while the index is built.
            sSQL = " CREATE NONCLUSTERED INDEX [MPRGLAVA_MTGFAK] ON [dbo].[MPRGlava] " & _
            " (" & _
            "       [MT] ASC," & _
            "       [BrojFakture] ASC," & _
            "       [GodinaFakture] ASC" & _
            " )WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, SORT_IN_TEMPDB = OFF, IGNORE_DUP_KEY = OFF, DROP_EXISTING = OFF, ONLINE = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY]"
            myCommand.CommandText = sSQL
            myCommand.ExecuteNonQuery()
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Adds MalaPorcija bit flags to the order and item tables. Narudzbe and NarudzbeCook each get
    ''' their own Try block, so a failure on one does not stop the other. RacuniS and MPRStavke
    ''' share the last block, so a failure on RacuniS also skips MPRStavke.
    ''' </summary>
    Private Sub NarudzbeMalaPorcija(Optional ByVal myConnection As SqlConnection = Nothing)
        Dim sSQL$ = "", myCommand As SqlCommand

        myCommand = New SqlCommand("", myConnection, mTransaction)
        myCommand.CommandTimeout = 0

        Try
            sSQL = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'Narudzbe' AND COLUMN_NAME = 'MalaPorcija') " & _
                    "ALTER TABLE Narudzbe ADD MalaPorcija BIT NOT NULL DEFAULT 0"
            myCommand.CommandText = sSQL
            myCommand.ExecuteNonQuery()

        Catch ex As Exception

        End Try

        Try
            sSQL = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'NarudzbeCook' AND COLUMN_NAME = 'MalaPorcija') " & _
                    "ALTER TABLE NarudzbeCook ADD MalaPorcija BIT NOT NULL DEFAULT 0"
            myCommand.CommandText = sSQL
            myCommand.ExecuteNonQuery()

        Catch ex As Exception

        End Try

        Try
            sSQL = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'RacuniS' AND COLUMN_NAME = 'MalaPorcija') " & _
                    "ALTER TABLE RacuniS ADD MalaPorcija BIT NOT NULL DEFAULT 0"
            myCommand.CommandText = sSQL
            myCommand.ExecuteNonQuery()

            sSQL = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'MPRStavke' AND COLUMN_NAME = 'MalaPorcija') " & _
                    "ALTER TABLE MPRStavke ADD MalaPorcija BIT NOT NULL DEFAULT 0"
            myCommand.CommandText = sSQL
            myCommand.ExecuteNonQuery()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Adds the MalaPorcija flag and the decimal(18,2) MalaPorcija_MPC_udio column to Artikli, both
    ''' 0 on existing articles. The second ALTER is skipped if the first one fails.
    ''' </summary>
    Private Sub MalaPorcija(Optional ByVal myConnection As SqlConnection = Nothing)
        Dim sSQL$ = "", myCommand As SqlCommand

        myCommand = New SqlCommand("", myConnection, mTransaction)
        myCommand.CommandTimeout = 0

        Try
            sSQL = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'Artikli' AND COLUMN_NAME = 'MalaPorcija') " & _
                    "ALTER TABLE Artikli ADD MalaPorcija BIT NOT NULL DEFAULT 0"
            myCommand.CommandText = sSQL
            myCommand.ExecuteNonQuery()
            sSQL = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'Artikli' AND COLUMN_NAME = 'MalaPorcija_MPC_udio') " & _
                    "ALTER TABLE Artikli ADD MalaPorcija_MPC_udio decimal(18,2) NOT NULL DEFAULT 0"
            myCommand.CommandText = sSQL
            myCommand.ExecuteNonQuery()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Adds BrStavkeVeza as a BIGINT defaulting to 0 to both RacuniS and MPRStavke. Because both
    ''' ALTERs share one Try block, the MPRStavke column is skipped if the RacuniS ALTER throws.
    ''' </summary>
    Private Sub RacuniBrStavkeVeza(Optional ByVal myConnection As SqlConnection = Nothing)
        Dim sSQL$ = "", myCommand As SqlCommand

        myCommand = New SqlCommand("", myConnection, mTransaction)
        myCommand.CommandTimeout = 0

        Try
            sSQL = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'RacuniS' AND COLUMN_NAME = 'BrStavkeVeza') " & _
                    "ALTER TABLE RacuniS ADD BrStavkeVeza BIGINT NOT NULL DEFAULT 0"

            myCommand.CommandText = sSQL
            myCommand.ExecuteNonQuery()

            sSQL = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'MPRStavke' AND COLUMN_NAME = 'BrStavkeVeza') " & _
                    "ALTER TABLE MPRStavke ADD BrStavkeVeza BIGINT NOT NULL DEFAULT 0"
            myCommand.CommandText = sSQL
            myCommand.ExecuteNonQuery()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Adds the int Boja column to Sortiranje, and existing rows start at 0.
    ''' </summary>
    Private Sub Sortiranje_Boja(Optional ByVal myConnection As SqlConnection = Nothing)

        Dim sSQL$ = "", myCommand As SqlCommand

        myCommand = New SqlCommand("", myConnection, mTransaction)
        myCommand.CommandTimeout = 0

        Try
            sSQL = "IF NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'Sortiranje' AND COLUMN_NAME = 'Boja') " & _
                   "ALTER TABLE Sortiranje ADD Boja int NOT NULL DEFAULT 0"
            myCommand.CommandText = sSQL
            myCommand.ExecuteNonQuery()
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Adds the int Predracun column to PlanStolovaS, and existing rows get 0.
    ''' </summary>
    Private Sub PlanStolovaS_Predracun(Optional ByVal myConnection As SqlConnection = Nothing)
        Dim sSQL$ = "", myCommand As SqlCommand

        myCommand = New SqlCommand("", myConnection, mTransaction)
        myCommand.CommandTimeout = 0

        Try
            sSQL = "IF NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'PlanStolovaS' AND COLUMN_NAME = 'Predracun') " & _
                   "ALTER TABLE PlanStolovaS ADD Predracun int NOT NULL DEFAULT 0"
            myCommand.CommandText = sSQL
            myCommand.ExecuteNonQuery()

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Adds two nullable image columns to PlanStolovaSlike. With no DEFAULT, existing rows get
    ''' NULL, so code that reads them must handle a missing picture. SlikaPonuda is skipped if the
    ''' SlikaLock ALTER fails.
    ''' </summary>
    Private Sub PlanStolovaSlike_Lock_Ponuda(Optional ByVal myConnection As SqlConnection = Nothing)
        Dim sSQL$ = "", myCommand As SqlCommand

        myCommand = New SqlCommand("", myConnection, mTransaction)
        myCommand.CommandTimeout = 0

        Try
            sSQL = "IF NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'PlanStolovaSlike' AND COLUMN_NAME = 'SlikaLock') " & _
                   "ALTER TABLE PlanStolovaSlike ADD SlikaLock image NULL"
            myCommand.CommandText = sSQL
            myCommand.ExecuteNonQuery()

            sSQL = "IF NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'PlanStolovaSlike' AND COLUMN_NAME = 'SlikaPonuda') " & _
                   "ALTER TABLE PlanStolovaSlike ADD SlikaPonuda image NULL"
            myCommand.CommandText = sSQL
            myCommand.ExecuteNonQuery()

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Adds the AzurirajPripremu bit flag to InventuraG, and existing rows get 0 (false).
    ''' </summary>
    Private Sub InventuraG_AzurirajPripremu(Optional ByVal myConnection As SqlConnection = Nothing)
        Dim sSQL$ = "", myCommand As SqlCommand

        myCommand = New SqlCommand("", myConnection, mTransaction)
        myCommand.CommandTimeout = 0

        Try
            sSQL = "IF NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'InventuraG' AND COLUMN_NAME = 'AzurirajPripremu') " & _
                   "ALTER TABLE InventuraG ADD AzurirajPripremu bit NOT NULL DEFAULT 0"
            myCommand.CommandText = sSQL
            myCommand.ExecuteNonQuery()

        Catch ex As Exception

        End Try
    End Sub
#End Region

End Module
