' Schema-upgrade routines for a SQL Server database. Each public Sub takes a connection, builds
' one SqlCommand with no timeout, and runs a fixed series of statements on it: adding missing
' columns, creating missing tables, primary and foreign keys, backfilling a column, or dropping
' tables. Most statements carry an INFORMATION_SCHEMA existence check so a second run does
' nothing. Key and constraint statements have no such check, so each sits in its own Try whose
' empty Catch absorbs the error a repeat run raises. The Subs share no state, and all errors are
' swallowed, so a caller never learns whether a step failed.
Imports System.Data.SqlClient
Partial Module modUpdateBazeStaro


    ''' <summary>
    ''' Brings the delivery-note header table OtpremnicaG and line table OtpremnicaS up to date. The
    ''' order matters: the Auto column is added to an existing header table first, then the tables
    ''' are created if absent, and the line-to-header foreign key is added last, once both tables
    ''' exist.
    ''' </summary>
    Public Sub Otpremnica(Optional ByVal myConnection As SqlConnection = Nothing)
        ' The connection is not opened here, so the caller must pass an open one. With the default
        ' Nothing, the first ExecuteNonQuery throws, the Catch blocks absorb it, and the Sub does
        ' nothing.
        Dim myCommand As New SqlCommand("", myConnection)
        ' A timeout of 0 makes each statement wait without limit, so an ALTER on a large table is
        ' not cut off halfway.
        myCommand.CommandTimeout = 0

        Try
            Dim mySQL As String
            Try
                ' On a database without OtpremnicaG, the column check finds nothing and the ALTER
                ' fails on the missing table. The inner Catch absorbs that so the CREATE below
                ' still runs, and that CREATE already includes Auto. On an existing table, NOT
                ' NULL with a default fills every existing row with 0.
                mySQL = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'OtpremnicaG' AND COLUMN_NAME = 'Auto') " & _
                        "ALTER TABLE OtpremnicaG ADD Auto bit NOT NULL CONSTRAINT DF_OtpremnicaG_Auto  DEFAULT ((0))"
                myCommand.CommandText = mySQL
                myCommand.ExecuteNonQuery()
            Catch ex As Exception
            End Try
            ' Runs only when the table is absent, so the column list affects new databases only;
            ' later columns must be added through a guarded ALTER, as Auto is above. The datetime
            ' defaults of ((0)) convert to SQL Server's base datetime rather than NULL.
            mySQL = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.TABLES WHERE TABLE_NAME = 'OtpremnicaG' ) " & _
                    " CREATE TABLE [dbo].[OtpremnicaG]( " & _
                    " [ID] [bigint] IDENTITY(1,1) NOT NULL, " & _
                    " [MT] [bigint] NOT NULL CONSTRAINT [DF_OtpremnicaG_MT]  DEFAULT ((0)), " & _
                    " [Godina] [int] NOT NULL CONSTRAINT [DF_OtpremnicaG_Godina]  DEFAULT ((0)), " & _
                    " [Broj] [bigint] NOT NULL CONSTRAINT [DF_OtpremnicaG_Broj]  DEFAULT ((0)), " & _
                    " [Datum] [datetime] NOT NULL CONSTRAINT [DF_OtpremnicaG_Datum]  DEFAULT ((0)), " & _
                    " [PartnerID] [bigint] NOT NULL CONSTRAINT [DF_OtpremnicaG_PartnerID]  DEFAULT ((0)), " & _
                    " [Napomena] [nvarchar](255) NOT NULL CONSTRAINT [DF_OtpremnicaG_Napomena]  DEFAULT (''), " & _
                    " [Zakljuceno] [bit] NOT NULL CONSTRAINT [DF_OtpremnicaG_Zakljuceno]  DEFAULT ((0)), " & _
                    " [Storno] [bit] NOT NULL CONSTRAINT [DF_OtpremnicaG_Storno]  DEFAULT ((0)), " & _
                    " [VrstaSkladista] [char](10) NOT NULL CONSTRAINT [DF_OtpremnicaG_VrstaSkladista]  DEFAULT (''), " & _
                    " [UserOrg] [nvarchar](255) NOT NULL CONSTRAINT [DF_OtpremnicaG_UserOrg]  DEFAULT (''), " & _
                    " [DatumOrg] [datetime] NOT NULL CONSTRAINT [DF_OtpremnicaG_DatumOrg]  DEFAULT ((0)), " & _
                    " [UserLast] [nvarchar](255) NOT NULL CONSTRAINT [DF_OtpremnicaG_UserLast]  DEFAULT (''), " & _
                    " [DatumLast] [datetime] NOT NULL CONSTRAINT [DF_OtpremnicaG_DatumLast]  DEFAULT ((0)), " & _
                    " [UserZaklj] [nvarchar](255) NOT NULL CONSTRAINT [DF_OtpremnicaG_UserZaklj]  DEFAULT (''), " & _
                    " [DatumZaklj] [datetime] NOT NULL CONSTRAINT [DF_OtpremnicaG_DatumZaklj]  DEFAULT ((0)), " & _
                    " [UserStorno] [nvarchar](255) NOT NULL CONSTRAINT [DF_OtpremnicaG_UserStorno]  DEFAULT (''), " & _
                    " [DatumStorno] [datetime] NOT NULL CONSTRAINT [DF_OtpremnicaG_DatumStorno]  DEFAULT ((0)), " & _
                    " [ExportZaklj] [bit] NOT NULL CONSTRAINT [DF_OtpremnicaG_ExportZaklj]  DEFAULT ((0)), " & _
                    " [ExportStorno] [bit] NOT NULL CONSTRAINT [DF_OtpremnicaG_ExportStorno]  DEFAULT ((0)), " & _
                    " [Z] [bigint] NOT NULL CONSTRAINT [DF_OtpremnicaG_Z]  DEFAULT ((0)), " & _
                    " [RealDatumZaklj] [datetime] NOT NULL CONSTRAINT [DF_OtpremnicaG_RealDatumZaklj]  DEFAULT ((0)), " & _
                    " [RealDatumStorno] [datetime] NOT NULL CONSTRAINT [DF_OtpremnicaG_RealDatumStorno]  DEFAULT ((0)), " & _
                    " [VPRID] [bigint] NOT NULL CONSTRAINT [DF_OtpremnicaG_VPRID]  DEFAULT ((0)), " & _
                    " [BrojFakture] [bigint] NOT NULL CONSTRAINT [DF_OtpremnicaG_BrojFakture]  DEFAULT ((0)), " & _
                    " [Auto] [bit] NOT NULL CONSTRAINT [DF_OtpremnicaG_Auto]  DEFAULT ((0)), " & _
                    " CONSTRAINT [PK_OtpremnicaG] PRIMARY KEY CLUSTERED ([ID] ASC " & _
                    ")WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY]" & _
                    ") ON [PRIMARY] "
            ' This and the OtpremnicaS creation are not in an inner Try. A failure jumps to the
            ' outer Catch and skips every later step, including the foreign key.
            myCommand.CommandText = mySQL
            myCommand.ExecuteNonQuery()
            ' Each line is keyed by (ID, BrStavke): ID is the owning header's ID and BrStavke the
            ' line number, so a header can hold each line number once. EAN is nvarchar with
            ' DEFAULT ((0)), so an omitted EAN is stored as the text '0'. Ambalaza is the only
            ' nullable column.
            mySQL = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.TABLES WHERE TABLE_NAME = 'OtpremnicaS' ) " & _
                    " CREATE TABLE [dbo].[OtpremnicaS]( " & _
                    " [ID] [bigint] NOT NULL CONSTRAINT [DF_OtpremnicaS_ID]  DEFAULT ((0)), " & _
                    " [BrStavke] [int] NOT NULL CONSTRAINT [DF_OtpremnicaS_BrStavke]  DEFAULT ((0)), " & _
                    " [IDArtikla] [bigint] NOT NULL CONSTRAINT [DF_OtpremnicaS_IDArtikla]  DEFAULT ((0)), " & _
                    " [UnesenaKolicina] [numeric](18, 2) NOT NULL CONSTRAINT [DF_OtpremnicaS_UnesenaKolicina]  DEFAULT ((0)), " & _
                    " [UnesenaCijena] [numeric](18, 2) NOT NULL CONSTRAINT [DF_OtpremnicaS_UnesenaCijena]  DEFAULT ((0)), " & _
                    " [UdioJMJ] [numeric](18, 3) NOT NULL CONSTRAINT [DF_OtpremnicaS_UdioJMJ]  DEFAULT ((0)), " & _
                    " [Kolicina] [numeric](18, 3) NOT NULL CONSTRAINT [DF_OtpremnicaS_Kolicina]  DEFAULT ((0)), " & _
                    " [NC] [numeric](18, 5) NOT NULL CONSTRAINT [DF_OtpremnicaS_NC]  DEFAULT ((0)), " & _
                    " [FakturnaCijena] [numeric](18, 5) NOT NULL CONSTRAINT [DF_OtpremnicaS_FakturnaCijena]  DEFAULT ((0)), " & _
                    " [Rabat] [numeric](18, 5) NOT NULL CONSTRAINT [DF_OtpremnicaS_Rabat]  DEFAULT ((0)), " & _
                    " [RabatIznos] [numeric](18, 5) NOT NULL CONSTRAINT [DF_OtpremnicaS_RabatIznos]  DEFAULT ((0)), " & _
                    " [Marza] [numeric](18, 5) NOT NULL CONSTRAINT [DF_OtpremnicaS_Marza]  DEFAULT ((0)), " & _
                    " [MarzaIznos] [numeric](18, 5) NOT NULL CONSTRAINT [DF_OtpremnicaS_MarzaIznos]  DEFAULT ((0)), " & _
                    " [PDVID] [int] NOT NULL CONSTRAINT [DF_OtpremnicaS_PDVID]  DEFAULT ((0)), " & _
                    " [PDVStopa] [numeric](18, 2) NOT NULL CONSTRAINT [DF_OtpremnicaS_PDVStopa]  DEFAULT ((0)), " & _
                    " [PDVIznos] [numeric](18, 5) NOT NULL CONSTRAINT [DF_OtpremnicaS_PDVIznos]  DEFAULT ((0)), " & _
                    " [Ambalaza] [numeric](18, 2) NULL CONSTRAINT [DF_OtpremnicaS_Ambalaza]  DEFAULT ((0)), " & _
                    " [MPC] [numeric](18, 2) NOT NULL CONSTRAINT [DF_OtpremnicaS_MPC]  DEFAULT ((0)), " & _
                    " [VPC] [numeric](18, 5) NOT NULL CONSTRAINT [DF_OtpremnicaS_VPC]  DEFAULT ((0)), " & _
                    " [EAN] [nvarchar](80) NOT NULL CONSTRAINT [DF_OtpremnicaS_EAN]  DEFAULT ((0)), " & _
                    " [NazivArtikla] [nvarchar](50) NOT NULL CONSTRAINT [DF_OtpremnicaS_NazivArtikla]  DEFAULT (''), " & _
                    " [Napomena] [nvarchar](255) NOT NULL CONSTRAINT [DF_OtpremnicaS_Napomena]  DEFAULT (''), " & _
                    " [JMJ] [nvarchar](50) NOT NULL CONSTRAINT [DF_OtpremnicaS_JMJ]  DEFAULT (''), " & _
                    " CONSTRAINT [PK_OtpremnicaS] PRIMARY KEY CLUSTERED ([ID] ASC, " & _
                    "[BrStavke] ASC  " & _
                    ")WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY]" & _
                    ") ON [PRIMARY] "
            myCommand.CommandText = mySQL
            myCommand.ExecuteNonQuery()
            Try
                ' No existence check here, so on every run after the first, adding an existing
                ' constraint name fails and the inner Catch hides it. WITH CHECK also validates
                ' existing rows, so any OtpremnicaS row whose ID has no header makes the ADD fail
                ' silently.
                mySQL = " ALTER TABLE [dbo].[OtpremnicaS]  WITH CHECK ADD  CONSTRAINT [FK_OtpremnicaS_OtpremnicaG] FOREIGN KEY ([ID]) " & _
                        " REFERENCES [dbo].[OtpremnicaG] ([ID]) "
                myCommand.CommandText = mySQL
                myCommand.ExecuteNonQuery()
                ' Re-enables checking of the constraint. Because it shares the Try with the ADD,
                ' it is skipped whenever the ADD fails.
                mySQL = " ALTER TABLE [dbo].[OtpremnicaS] CHECK CONSTRAINT [FK_OtpremnicaS_OtpremnicaG] "
                myCommand.CommandText = mySQL
                myCommand.ExecuteNonQuery()
            Catch ex As Exception
            End Try
        Catch ex As Exception
            Exit Sub
        End Try

    End Sub
    ''' <summary>
    ''' Updates the article-merge tables. Each step has its own Try, so a failing step does not stop
    ''' the later ones. The outer Try only matters if the command itself cannot be set up.
    ''' </summary>
    Public Sub SpajanjeArtikala(Optional ByVal myConnection As SqlConnection = Nothing)
        Dim myCommand As New SqlCommand("", myConnection)
        myCommand.CommandTimeout = 0

        Try
            Dim mySQL As String
            Try
                ' Existing rows all receive ID 0 from the default. The key added next therefore
                ' only succeeds if no two existing rows share the same StariIDArtikla and
                ' NoviIDArtikla pair.
                mySQL = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'SpajanjeArtikalaKalkulacija' AND COLUMN_NAME = 'ID') " & _
                        "ALTER TABLE SpajanjeArtikalaKalkulacija ADD ID bigint NOT NULL CONSTRAINT DF_SpajanjeArtikalaKalkulacija_ID  DEFAULT ((0))"
                myCommand.CommandText = mySQL
                myCommand.ExecuteNonQuery()
            Catch ex As Exception
            End Try

            Try
                ' Has no existence check, so it fails harmlessly once the key exists. It also
                ' fails if the ID column could not be added or if existing rows collide on the
                ' three key columns. In every case the table is left without this key and no error
                ' surfaces.
                mySQL = " ALTER TABLE SpajanjeArtikalaKalkulacija ADD " & _
                        " CONSTRAINT [PK_SpajanjeArtikalaKalkulacija] PRIMARY KEY CLUSTERED  " & _
                        " ( " & _
                        " [ID] ASC, " & _
                        " [StariIDArtikla] Asc, " & _
                        " [NoviIDArtikla] Asc " & _
                        " )WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY] "
                myCommand.CommandText = mySQL
                myCommand.ExecuteNonQuery()
            Catch ex As Exception
            End Try

            Try
                ' SpajanjeMT is keyed by (ID, MT, NoviIDArtikla), so each cost-centre value can
                ' appear once per merge ID and new article.
                mySQL = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.TABLES WHERE TABLE_NAME = 'SpajanjeMT' ) " & _
                        " CREATE TABLE [dbo].[SpajanjeMT]( " & _
                        " [ID] [bigint] NOT NULL CONSTRAINT [DF_SpajanjeMT_ID]  DEFAULT ((0)), " & _
                        " [MT] [bigint] NOT NULL CONSTRAINT [DF_SpajanjeMT_MT]  DEFAULT ((0)), " & _
                        " [NoviIDArtikla] [bigint] NOT NULL CONSTRAINT [DF_SpajanjeMT_NoviIDArtikla]  DEFAULT ((0)), " & _
                        " [Zakljuceno] [bit] NOT NULL CONSTRAINT [DF_SpajanjeMT_Zakljuceno]  DEFAULT ((0)), " & _
                        " CONSTRAINT [PK_SpajanjeMT] PRIMARY KEY CLUSTERED ([ID] ASC , [MT] ASC , [NoviIDArtikla] ASC " & _
                        ")WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY]" & _
                        ") ON [PRIMARY] "
                myCommand.CommandText = mySQL
                myCommand.ExecuteNonQuery()
            Catch ex As Exception
            End Try
            Try
                ' Both date columns share one Try. If adding DatumKreiranja throws, DatumSpajanja
                ' is not attempted on that run, though a later run will add both, since each is
                ' guarded by its own check.
                mySQL = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'SpajanjeMT' AND COLUMN_NAME = 'DatumKreiranja') " & _
                        "ALTER TABLE SpajanjeMT ADD DatumKreiranja datetime NOT NULL CONSTRAINT DF_SpajanjeMT_DatumKreiranja DEFAULT ((0))"
                myCommand.CommandText = mySQL
                myCommand.ExecuteNonQuery()
                mySQL = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'SpajanjeMT' AND COLUMN_NAME = 'DatumSpajanja') " & _
                        "ALTER TABLE SpajanjeMT ADD DatumSpajanja datetime NOT NULL CONSTRAINT DF_SpajanjeMT_DatumSpajanja DEFAULT ((0))"
                myCommand.CommandText = mySQL
                myCommand.ExecuteNonQuery()
            Catch ex As Exception
            End Try
            Try
                ' Kept in a separate Try, so Poslano is still added when the date-column step
                ' fails.
                mySQL = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'SpajanjeMT' AND COLUMN_NAME = 'Poslano') " & _
                        "ALTER TABLE SpajanjeMT ADD Poslano bit NOT NULL CONSTRAINT DF_SpajanjeMT_Poslano  DEFAULT ((0))"
                myCommand.CommandText = mySQL
                myCommand.ExecuteNonQuery()
            Catch ex As Exception
            End Try
        Catch ex As Exception
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' Adds VAT columns to KalkulacijeT and creates PrimkeT. The three column additions have no
    ''' inner Try, so if any of them throws (for example when KalkulacijeT is absent), control goes
    ''' straight to the outer Catch and PrimkeT is neither created nor linked.
    ''' </summary>
    Public Sub KalkulacijeT_PrimkeT(Optional ByVal myConnection As SqlConnection = Nothing)
        Dim myCommand As New SqlCommand("", myConnection)
        myCommand.CommandTimeout = 0

        Try
            ' Each column is added NOT NULL with a default, so existing rows get 0 and the ALTER
            ' does not fail on them.
            Dim mySQL = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'KalkulacijeT' AND COLUMN_NAME = 'PDVID') " & _
                "ALTER TABLE KalkulacijeT ADD PDVID int NOT NULL CONSTRAINT [DF_KalkulacijeT_PDVID] DEFAULT ((0))"
            myCommand.CommandText = mySQL
            myCommand.ExecuteNonQuery()

            mySQL = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'KalkulacijeT' AND COLUMN_NAME = 'StopaPDV') " & _
                   "ALTER TABLE KalkulacijeT ADD StopaPDV numeric(18,2) NOT NULL CONSTRAINT [DF_KalkulacijeT_StopaPDV] DEFAULT ((0))"
            myCommand.CommandText = mySQL
            myCommand.ExecuteNonQuery()

            mySQL = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'KalkulacijeT' AND COLUMN_NAME = 'IznosPDV') " & _
                   "ALTER TABLE KalkulacijeT ADD IznosPDV numeric(18,2) NOT NULL CONSTRAINT [DF_KalkulacijeT_IznosPDV] DEFAULT ((0))"
            myCommand.CommandText = mySQL
            myCommand.ExecuteNonQuery()

            ' Rows are keyed by (ID, RB), one row per cost line of a receipt. IznosKn keeps 5
            ' decimal places while IznosPDV keeps 2. Storing 12.345 into IznosPDV rounds it to
            ' 12.35, while IznosKn holds it unchanged.
            mySQL = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.TABLES WHERE TABLE_NAME = 'PrimkeT' ) " & _
                 " CREATE TABLE [dbo].[PrimkeT]( " & _
                 " [ID] [bigint] NOT NULL CONSTRAINT [DF_PrimkeT_ID]  DEFAULT ((0)), " & _
                 " [RB] [int] NOT NULL CONSTRAINT [DF_PrimkeT_RB]  DEFAULT ((0)), " & _
                 " [NazivTroska] [nvarchar](100) NOT NULL CONSTRAINT [DF_PrimkeT_NazivTroska]  DEFAULT (''), " & _
                 " [IznosKn] [decimal](18, 5) NOT NULL CONSTRAINT [DF_PrimkeT_IznosKn]  DEFAULT ((0)), " & _
                 " [PDVID] [int] NOT NULL CONSTRAINT [DF_PrimkeT_PDVID]  DEFAULT ((0)), " & _
                 " [StopaPDV] [numeric](18, 2) NOT NULL CONSTRAINT [DF_PrimkeT_StopaPDV]  DEFAULT ((0)), " & _
                 " [IznosPDV] [numeric](18, 2) NOT NULL CONSTRAINT [DF_PrimkeT_IznosPDV]  DEFAULT ((0)), " & _
                 "CONSTRAINT [PK_PrimkeT] PRIMARY KEY CLUSTERED ([ID] ASC , [RB] ASC " & _
                 ")WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY]" & _
                 ") ON [PRIMARY] "
            myCommand.CommandText = mySQL
            myCommand.ExecuteNonQuery()
            Try
                ' Links PrimkeT.ID to PrimkeG.ID. PrimkeG must already exist; otherwise the ADD
                ' fails, the inner Catch hides it, and PrimkeT stays without the key. Repeat runs
                ' fail the same silent way because the constraint name already exists.
                mySQL = " ALTER TABLE [dbo].[PrimkeT]  WITH CHECK ADD  CONSTRAINT [FK_PrimkeT_PrimkeG] FOREIGN KEY([ID])" & _
                                                " REFERENCES [dbo].[PrimkeG]([ID])"
                myCommand.CommandText = mySQL
                myCommand.ExecuteNonQuery()
                mySQL = " ALTER TABLE [dbo].[PrimkeT] CHECK CONSTRAINT [FK_PrimkeT_PrimkeG]"
                myCommand.CommandText = mySQL
                myCommand.ExecuteNonQuery()
            Catch ex As Exception
            End Try

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Adds the nvarchar column PB to Config. DEFAULT ((0)) on a text column stores the string '0'
    ''' in existing and omitted rows. Any failure, such as a missing Config table, is swallowed.
    ''' </summary>
    Public Sub ConfigOpcije(Optional ByVal myConnection As SqlConnection = Nothing)
        Dim myCommand As New SqlCommand("", myConnection)
        myCommand.CommandTimeout = 0


        Try
            Dim mySQL = "IF NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'Config' AND COLUMN_NAME = 'PB') " & _
              "ALTER TABLE Config ADD PB nvarchar(50) NOT NULL CONSTRAINT [DF_Config_PB] DEFAULT ((0))"
            myCommand.CommandText = mySQL
            myCommand.ExecuteNonQuery()
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Backfills Z.Godina from the year part of Z.Datum, but only for rows where Godina is still 0.
    ''' Rows that already have a year are never overwritten, so repeated runs touch only rows that
    ''' are still unset.
    ''' </summary>
    Public Sub z(Optional ByVal myConnection As SqlConnection = Nothing)
        Dim myCommand As New SqlCommand("", myConnection)
        myCommand.CommandTimeout = 0
        Try
            Dim mySQL = "UPDATE Z SET GODINA = DATEPART(year, Datum) where Godina=0"
            myCommand.CommandText = mySQL
            myCommand.ExecuteNonQuery()
        Catch ex As Exception
        End Try
    End Sub


    ''' <summary>
    ''' Removes the two conversion tables if they are present. Both drops share one Try, so if the
    ''' first drop throws, the second is not attempted on that run.
    ''' </summary>
    Public Sub PrimkeMSPretvorba(Optional ByVal myConnection As SqlConnection = Nothing)
        Dim myCommand As New SqlCommand("", myConnection)
        myCommand.CommandTimeout = 0

        Try

            ' The IF EXISTS guard makes the drop a no-op when the table is already gone, so
            ' calling this more than once does not raise an error.
            Dim mySQL = "IF EXISTS (SELECT * FROM INFORMATION_SCHEMA.TABLES WHERE TABLE_NAME = 'MedjusklPretvorba' ) " & _
                       " DROP TABLE [dbo].[MedjusklPretvorba] "
            myCommand.CommandText = mySQL
            myCommand.ExecuteNonQuery()

            mySQL = "IF EXISTS (SELECT * FROM INFORMATION_SCHEMA.TABLES WHERE TABLE_NAME = 'PrimkePretvorba' ) " & _
                       " DROP TABLE [dbo].[PrimkePretvorba] "
            myCommand.CommandText = mySQL
            myCommand.ExecuteNonQuery()


        Catch ex As Exception

        End Try

    End Sub
    ''' <summary>
    ''' Creates the production-calculation header table KalkulacijeProizvG and line table
    ''' KalkulacijeProizvS if absent, then links lines to headers. Table creation and the foreign
    ''' key sit in separate Try blocks, so the key is still attempted when a creation step throws.
    ''' </summary>
    Public Sub KalulacijeProizvodnja(Optional ByVal myConnection As SqlConnection = Nothing)
        Dim myCommand As New SqlCommand("", myConnection)
        myCommand.CommandTimeout = 0

        Try
            ' The header ID is an IDENTITY column, so the database assigns it on insert.
            ' VrstaSkladista defaults to 'U', unlike the empty default used in OtpremnicaG.
            Dim mySQL = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.TABLES WHERE TABLE_NAME = 'KalkulacijeProizvG' ) " & _
                        " CREATE TABLE [dbo].[KalkulacijeProizvG]( " & _
                        " [ID] [bigint] IDENTITY(1,1) NOT NULL, " & _
                        " [MT] [int] NOT NULL CONSTRAINT [DF_KalkulacijeProizvG_MT]  DEFAULT ((0)), " & _
                        " [Godina] [int] NOT NULL CONSTRAINT [DF_KalkulacijeProizvG_Godina]  DEFAULT ((0)), " & _
                        " [Broj] [bigint] NOT NULL CONSTRAINT [DF_KalkulacijeProizvG_Broj]  DEFAULT ((0)), " & _
                        " [Datum] [datetime] NOT NULL CONSTRAINT [DF_KalkulacijeProizvG_Datum]  DEFAULT ((0)), " & _
                        " [Napomena] [nvarchar](255) NOT NULL CONSTRAINT [DF_KalkulacijeProizvG_Napomena]  DEFAULT (''), " & _
                        " [UserOrg] [nvarchar](100) NOT NULL CONSTRAINT [DF_KalkulacijeProizvG_UserOrg]  DEFAULT (''), " & _
                        " [DatumOrg] [datetime] NOT NULL CONSTRAINT [DF_KalkulacijeProizvG_DatumOrg]  DEFAULT ((0)), " & _
                        " [UserLast] [nvarchar](100) NOT NULL CONSTRAINT [DF_KalkulacijeProizvG_UserLast]  DEFAULT (''), " & _
                        " [DatumLast] [datetime] NOT NULL CONSTRAINT [DF_KalkulacijeProizvG_DatumLast]  DEFAULT ((0)), " & _
                        " [UserStorno] [nvarchar](100) NOT NULL CONSTRAINT [DF_KalkulacijeProizvG_UserStorno]  DEFAULT (''), " & _
                        " [DatumStorno] [datetime] NOT NULL CONSTRAINT [DF_KalkulacijeProizvG_DatumStorno]  DEFAULT ((0)), " & _
                        " [Z] [int] NOT NULL CONSTRAINT [DF_KalkulacijeProizvG_Z]  DEFAULT ((0)), " & _
                        " [UserZaklj] [nvarchar](100) NOT NULL CONSTRAINT [DF_KalkulacijeProizvG_UserZaklj]  DEFAULT (''), " & _
                        " [DatumZaklj] [datetime] NOT NULL CONSTRAINT [DF_KalkulacijeProizvG_DatumZaklj]  DEFAULT ((0)), " & _
                        " [Zakljuceno] [bit] NOT NULL CONSTRAINT [DF_KalkulacijeProizvG_Zakljuceno]  DEFAULT ((0)), " & _
                        " [Storno] [bit] NOT NULL CONSTRAINT [DF_KalkulacijeProizvG_Storno]  DEFAULT ((0)), " & _
                        " [VrstaSkladista] [nvarchar](10) NOT NULL CONSTRAINT [DF_KalkulacijeProizvG_VrstaSkladista]  DEFAULT ('U'), " & _
                        " [ExportZaklj] [bit] NOT NULL CONSTRAINT [DF_KalkulacijeProizvG_ExportZaklj]  DEFAULT ((0)), " & _
                        " [ExportStorno] [bit] NOT NULL CONSTRAINT [DF_KalkulacijeProizvG_ExportStorno]  DEFAULT ((0)), " & _
                        " [RealDatumZaklj] [datetime] NOT NULL CONSTRAINT [DF_KalkulacijeProizvG_RealDatumZaklj]  DEFAULT ((0)), " & _
                        " [RealDatumStorno] [datetime] NOT NULL CONSTRAINT [DF_KalkulacijeProizvG_RealDatumStorno]  DEFAULT ((0)), " & _
                        "CONSTRAINT [PK_KalkulacijeProizvG] PRIMARY KEY CLUSTERED ([ID] ASC" & _
                        ")WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY]" & _
                        ") ON [PRIMARY] "
            myCommand.CommandText = mySQL
            myCommand.ExecuteNonQuery()

            ' ID and BrStavke have no defaults, so every insert must supply both. Together they
            ' form the key, allowing one row per line number within a header.
            mySQL = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.TABLES WHERE TABLE_NAME = 'KalkulacijeProizvS' ) " & _
                 " CREATE TABLE [dbo].[KalkulacijeProizvS]( " & _
                 " [ID] [bigint] NOT NULL, " & _
                 " [BrStavke] [int] NOT NULL, " & _
                 " [IDArtikla] [bigint] NOT NULL CONSTRAINT [DF_KalkulacijeProizvS_IDArtikla]  DEFAULT ((0)), " & _
                 " [NC] [numeric](18, 5) NOT NULL CONSTRAINT [DF_KalkulacijeProizvS_NC]  DEFAULT ((0)), " & _
                 " [MarzaP] [numeric](18, 5) NOT NULL CONSTRAINT [DF_KalkulacijeProizvS_MarzaP]  DEFAULT ((0)), " & _
                 " [MarzaKn] [numeric](18, 5) NOT NULL CONSTRAINT [DF_KalkulacijeProizvS_MarzaKn]  DEFAULT ((0)), " & _
                 " [VPCInterna] [numeric](18, 2) NOT NULL CONSTRAINT [DF_KalkulacijeProizvS_VPCInterna]  DEFAULT ((0)), " & _
                 " [VPC] [numeric](18, 2) NOT NULL CONSTRAINT [DF_KalkulacijeProizvS_VPC]  DEFAULT ((0)), " & _
                 " [PDVID] [int] NOT NULL CONSTRAINT [DF_KalkulacijeProizvS_PDVID]  DEFAULT ((0)), " & _
                 " [PDVStopa] [numeric](18, 2) NOT NULL CONSTRAINT [DF_KalkulacijeProizvS_PDVStopa]  DEFAULT ((0)), " & _
                 " [PDVKn] [numeric](18, 5) NOT NULL CONSTRAINT [DF_KalkulacijeProizvS_PDVKn]  DEFAULT ((0)), " & _
                 " [Ambalaza] [numeric](18, 2) NOT NULL CONSTRAINT [DF_KalkulacijeProizvS_Ambalaza]  DEFAULT ((0)), " & _
                 " [Trosak] [numeric](18, 2) NOT NULL CONSTRAINT [DF_KalkulacijeProizvS_Trosak]  DEFAULT ((0)), " & _
                 " [EAN] [nvarchar](80) NOT NULL CONSTRAINT [DF_KalkulacijeProizvS_EAN]  DEFAULT (''), " & _
                 "CONSTRAINT [PK_KalkulacijeProizvS] PRIMARY KEY CLUSTERED ([ID] ASC,[BrStavke] ASC)WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY]) ON [PRIMARY] "
            myCommand.CommandText = mySQL
            myCommand.ExecuteNonQuery()

        Catch ex As Exception

        End Try
        Try
            ' ADD and CHECK CONSTRAINT are sent as one batch in a single command. With ON DELETE
            ' CASCADE, deleting a header row deletes all its lines, and ON UPDATE CASCADE carries
            ' a changed header ID to its lines. On repeat runs the existing constraint name makes
            ' the ADD fail, and the Catch hides it.
            Dim mySQL = " ALTER TABLE [dbo].[KalkulacijeProizvS]  WITH CHECK ADD  CONSTRAINT [FK_KalkulacijeProizvS_KalkulacijeProizvS] FOREIGN KEY([ID]) " & _
                        " REFERENCES [dbo].[KalkulacijeProizvG]([ID]) ON UPDATE CASCADE " & _
                        " ON DELETE CASCADE " & _
            " ALTER TABLE [dbo].[KalkulacijeProizvS] CHECK CONSTRAINT [FK_KalkulacijeProizvS_KalkulacijeProizvS] "

            myCommand.CommandText = mySQL
            myCommand.ExecuteNonQuery()
        Catch ex As Exception
        End Try

    End Sub

End Module
