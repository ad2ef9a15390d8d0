' Brings a SQL Server schema to the shape the rest of the program expects by adding missing
' columns to existing tables and creating missing tables along with their default constraints.
' Each Private Sub builds one SqlCommand on the passed connection, enlisted in the module-level
' mTransaction, and reuses it for every statement by changing only CommandText. Most statements
' are guarded by an IF NOT EXISTS test against INFORMATION_SCHEMA, so a second run leaves an
' already updated database as it is. Each routine runs its statements inside Try blocks with empty
' Catch clauses, so a failing statement silently ends its block. No routine here alters a table
' that another routine here creates, so they can run in any order.
Partial Module modUpdateBaze


    ''' <summary>
    ''' Adds Mjesto (nvarchar(50)) and KucniBroj (nvarchar(10)) to Config when they are absent. Both
    ''' are NOT NULL with an empty-string default, so SQL Server fills every existing Config row
    ''' with '' as the column is added; without the DEFAULT, adding a NOT NULL column to a table
    ''' that already holds rows would fail.
    ''' </summary>
    Private Sub Config_Mjesto_KucniBroj(Optional ByVal myConnection As SqlClient.SqlConnection = Nothing)

        'Izmjena atributa Mjesto KucniBroj

        Dim myCmd As SqlClient.SqlCommand
        Dim vQuery As String = ""
        ' The connection argument is optional. When it stays Nothing, the command has no
        ' connection, ExecuteNonQuery throws, and the Catch below swallows the exception, so
        ' nothing changes. The command is also bound to mTransaction, so its statements run inside
        ' that transaction.
        myCmd = New SqlClient.SqlCommand("", myConnection, mTransaction)
        ' A timeout of 0 removes the limit, so an ALTER on a large table is not cut off by the
        ' default 30-second command timeout.
        myCmd.CommandTimeout = 0

        ' If the Mjesto ALTER fails, control jumps straight to the Catch, and KucniBroj is not
        ' attempted in this run.
        Try

            '########################################################################################

          
            vQuery = "IF NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS " & _
                     "WHERE TABLE_NAME = 'Config' AND COLUMN_NAME = 'Mjesto') " & _
                     "ALTER TABLE Config ADD Mjesto nvarchar(50) NOT NULL DEFAULT ''"
            ' The IF NOT EXISTS test turns the ALTER into a no-op on a database that already has
            ' the column, so the routine can be repeated without error.
            myCmd.CommandText = vQuery
            myCmd.ExecuteNonQuery()

            vQuery = "IF NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS " & _
                     "WHERE TABLE_NAME = 'Config' AND COLUMN_NAME = 'KucniBroj') " & _
                     "ALTER TABLE Config ADD KucniBroj nvarchar(10) NOT NULL DEFAULT ''"
            myCmd.CommandText = vQuery
            myCmd.ExecuteNonQuery()

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Creates StoloviNaziv_Def, keyed by the combination MT, Kasa, Stol, with an optional Naziv of
    ''' up to 50 characters. The existence test reads INFORMATION_SCHEMA.COLUMNS with no column
    ''' filter: any column row for that table name counts as the table existing. With IGNORE_DUP_KEY
    ''' OFF, rows (1, 2, 5) and (1, 2, 6) can coexist, but inserting a second (1, 2, 5) raises an
    ''' error.
    ''' </summary>
    Private Sub StoloviNaziv_DEF(Optional ByVal myConnection As SqlClient.SqlConnection = Nothing)

        'StoloviNaziv_DEF

        Dim myCmd As SqlClient.SqlCommand
        Dim vQuery As String = ""
        myCmd = New SqlClient.SqlCommand("", myConnection, mTransaction)
        myCmd.CommandTimeout = 0

        ' In T-SQL, IF NOT EXISTS guards only the single statement after it, which here is the
        ' whole CREATE TABLE.
        Try

            '########################################################################################


            vQuery = "IF NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS " & _
                             "WHERE TABLE_NAME = 'StoloviNaziv_DEF') " & _
                             "CREATE TABLE [dbo].[StoloviNaziv_Def](" & _
                             "[MT] [int] NOT NULL," & _
                             "[Kasa] [int] NOT NULL," & _
                             "[Stol] [int] NOT NULL," & _
                             "[Naziv] [nvarchar](50) NULL, " & _
                             "CONSTRAINT [PK_StoloviNaziv_Def] PRIMARY KEY CLUSTERED " & _
                             "( " & _
                             "[MT] ASC,[Kasa] ASC,[Stol] ASC " & _
                             ") WITH (PAD_INDEX = OFF, STATISTICS_NORECOMPUTE = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS = ON, ALLOW_PAGE_LOCKS = ON) ON [PRIMARY]" & _
                             ") ON [PRIMARY]"
            myCmd.CommandText = vQuery
            myCmd.ExecuteNonQuery()

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Adds an IDKonobar int column, NOT NULL with default 0, to Narudzbe and then NarudzbeCook, so
    ''' existing rows in both read 0 afterwards. Both ALTERs share one Try, so if the first fails,
    ''' NarudzbeCook is left unchanged in this run; a later run still adds it because each step
    ''' checks INFORMATION_SCHEMA first.
    ''' </summary>
    Private Sub Narudzbe_NarudzbeCook(Optional ByVal myConnection As SqlClient.SqlConnection = Nothing)

        Dim myCmd As SqlClient.SqlCommand
        Dim vQuery As String = ""
        myCmd = New SqlClient.SqlCommand("", myConnection, mTransaction)
        myCmd.CommandTimeout = 0

        Try

            '########################################################################################

            vQuery = "IF NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS " & _
                     "WHERE TABLE_NAME = 'Narudzbe' AND COLUMN_NAME = 'IDKonobar') " & _
                     "ALTER TABLE Narudzbe ADD IDKonobar int NOT NULL DEFAULT 0"
            myCmd.CommandText = vQuery
            myCmd.ExecuteNonQuery()

            ' This statement is reached even when Narudzbe already had the column, because the
            ' first statement then does nothing and raises no error.
            vQuery = "IF NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS " & _
                     "WHERE TABLE_NAME = 'NarudzbeCook' AND COLUMN_NAME = 'IDKonobar') " & _
                     "ALTER TABLE NarudzbeCook ADD IDKonobar int NOT NULL DEFAULT 0"
            myCmd.CommandText = vQuery
            myCmd.ExecuteNonQuery()


        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Adds IDOper int, default 0, to RacuniS and then to MPRStavke, in that order and under one
    ''' Try. A failure on RacuniS therefore leaves MPRStavke untouched until the next run.
    ''' </summary>
    Private Sub RacuniS_MPRStavke(Optional ByVal myConnection As SqlClient.SqlConnection = Nothing)


        'IDOper
        Dim myCmd As SqlClient.SqlCommand
        Dim vQuery As String = ""
        myCmd = New SqlClient.SqlCommand("", myConnection, mTransaction)
        myCmd.CommandTimeout = 0

        Try

            '########################################################################################

            vQuery = "IF NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS " & _
                     "WHERE TABLE_NAME = 'RacuniS' AND COLUMN_NAME = 'IDOper') " & _
                     "ALTER TABLE RacuniS ADD IDOper int NOT NULL DEFAULT 0"
            myCmd.CommandText = vQuery
            myCmd.ExecuteNonQuery()

            vQuery = "IF NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS " & _
                     "WHERE TABLE_NAME = 'MPRStavke' AND COLUMN_NAME = 'IDOper') " & _
                     "ALTER TABLE MPRStavke ADD IDOper int NOT NULL DEFAULT 0"
            myCmd.CommandText = vQuery
            myCmd.ExecuteNonQuery()

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Adds DodanSas to VPRStavke and OtpremnicaS only, and adds PPID, PPStopa and PPIznos to
    ''' VPRStavke, OtpremnicaS and VPRStavkeValuta, all NOT NULL with default 0. The work is split
    ''' into four independent Try blocks on the same command. A failure skips only the rest of its
    ''' own block, and the next block still runs. For example, if VPRStavke were missing, the first
    ''' block would fail on its first ALTER and the second block at PPID, yet the third block would
    ''' still add its three columns to OtpremnicaS.
    ''' </summary>
    Private Sub VPRStavke_OtpremnicaS_DodanSas(Optional ByVal myConnection As SqlClient.SqlConnection = Nothing)


        Dim myCmd As SqlClient.SqlCommand
        Dim vQuery As String = ""
        myCmd = New SqlClient.SqlCommand("", myConnection, mTransaction)
        myCmd.CommandTimeout = 0

        Try

            '########################################################################################

            vQuery = "IF NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS " & _
                     "WHERE TABLE_NAME = 'VPRStavke' AND COLUMN_NAME = 'DodanSas') " & _
                     "ALTER TABLE VPRStavke ADD DodanSas int NOT NULL DEFAULT 0"
            myCmd.CommandText = vQuery
            myCmd.ExecuteNonQuery()

            vQuery = "IF NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS " & _
                     "WHERE TABLE_NAME = 'OtpremnicaS' AND COLUMN_NAME = 'DodanSas') " & _
                     "ALTER TABLE OtpremnicaS ADD DodanSas int NOT NULL DEFAULT 0"
            myCmd.CommandText = vQuery
            myCmd.ExecuteNonQuery()


        Catch ex As Exception
        End Try

        ' PPStopa keeps two decimal places and PPIznos five. A value of 12.345678 is therefore
        ' stored as 12.35 in PPStopa and as 12.34568 in PPIznos, because SQL Server rounds to the
        ' column's scale.
        Try

            '########################################################################################

            vQuery = "IF NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS " & _
                     "WHERE TABLE_NAME = 'VPRStavke' AND COLUMN_NAME = 'PPID') " & _
                     "ALTER TABLE VPRStavke ADD PPID int NOT NULL DEFAULT 0"
            myCmd.CommandText = vQuery
            myCmd.ExecuteNonQuery()

            vQuery = "IF NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS " & _
                     "WHERE TABLE_NAME = 'VPRStavke' AND COLUMN_NAME = 'PPStopa') " & _
                     "ALTER TABLE VPRStavke ADD PPStopa numeric(18,2) NOT NULL DEFAULT 0"
            myCmd.CommandText = vQuery
            myCmd.ExecuteNonQuery()

            vQuery = "IF NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS " & _
                     "WHERE TABLE_NAME = 'VPRStavke' AND COLUMN_NAME = 'PPIznos') " & _
                     "ALTER TABLE VPRStavke ADD PPIznos numeric(18,5) NOT NULL DEFAULT 0"
            myCmd.CommandText = vQuery
            myCmd.ExecuteNonQuery()


        Catch ex As Exception
        End Try

        ' Gives OtpremnicaS the same three columns with the same types as VPRStavke, so one value
        ' fits both tables at the same precision.
        Try

            '########################################################################################

            vQuery = "IF NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS " & _
                     "WHERE TABLE_NAME = 'OtpremnicaS' AND COLUMN_NAME = 'PPID') " & _
                     "ALTER TABLE OtpremnicaS ADD PPID int NOT NULL DEFAULT 0"
            myCmd.CommandText = vQuery
            myCmd.ExecuteNonQuery()

            vQuery = "IF NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS " & _
                     "WHERE TABLE_NAME = 'OtpremnicaS' AND COLUMN_NAME = 'PPStopa') " & _
                     "ALTER TABLE OtpremnicaS ADD PPStopa numeric(18,2) NOT NULL DEFAULT 0"
            myCmd.CommandText = vQuery
            myCmd.ExecuteNonQuery()

            vQuery = "IF NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS " & _
                     "WHERE TABLE_NAME = 'OtpremnicaS' AND COLUMN_NAME = 'PPIznos') " & _
                     "ALTER TABLE OtpremnicaS ADD PPIznos numeric(18,5) NOT NULL DEFAULT 0"
            myCmd.CommandText = vQuery
            myCmd.ExecuteNonQuery()


        Catch ex As Exception
        End Try

        ' VPRStavkeValuta gets the same three columns but no DodanSas column.
        Try

            '########################################################################################

            vQuery = "IF NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS " & _
                     "WHERE TABLE_NAME = 'VPRStavkeValuta' AND COLUMN_NAME = 'PPID') " & _
                     "ALTER TABLE VPRStavkeValuta ADD PPID int NOT NULL DEFAULT 0"
            myCmd.CommandText = vQuery
            myCmd.ExecuteNonQuery()

            vQuery = "IF NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS " & _
                     "WHERE TABLE_NAME = 'VPRStavkeValuta' AND COLUMN_NAME = 'PPStopa') " & _
                     "ALTER TABLE VPRStavkeValuta ADD PPStopa numeric(18,2) NOT NULL DEFAULT 0"
            myCmd.CommandText = vQuery
            myCmd.ExecuteNonQuery()

            vQuery = "IF NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS " & _
                     "WHERE TABLE_NAME = 'VPRStavkeValuta' AND COLUMN_NAME = 'PPIznos') " & _
                     "ALTER TABLE VPRStavkeValuta ADD PPIznos numeric(18,5) NOT NULL DEFAULT 0"
            myCmd.CommandText = vQuery
            myCmd.ExecuteNonQuery()


        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Creates VPRNorm when absent, then attaches a named default constraint to each of its nine
    ''' columns. The table has no primary key, so nothing in the schema stops duplicate rows,
    ''' including repeated ID and BrStavke pairs.
    ''' </summary>
    Private Sub VPRNorm(Optional ByVal myConnection As SqlClient.SqlConnection = Nothing)


        Dim myCmd As SqlClient.SqlCommand
        Dim vQuery As String = ""
        myCmd = New SqlClient.SqlCommand("", myConnection, mTransaction)
        myCmd.CommandTimeout = 0

        Try

            '########################################################################################

            vQuery = " IF NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.TABLES WHERE TABLE_NAME = 'VPRNorm' ) " & _
                     " CREATE TABLE [dbo].[VPRNorm](" & _
                     " 	[ID] [bigint] NOT NULL," & _
                     " 	[BrStavke] [bigint] NOT NULL," & _
                     " 	[Kolicina] [numeric](18, 2) NOT NULL," & _
                     " 	[IDArtikla] [bigint] NOT NULL," & _
                     " 	[IDSastojka] [bigint] NOT NULL," & _
                     " 	[NormativNetto] [numeric](18, 5) NOT NULL," & _
                     " 	[NormativBrutto] [numeric](18, 5) NOT NULL," & _
                     " 	[NC] [numeric](18, 5) NOT NULL," & _
                     " 	[NazivSastojka] [nvarchar](100) NOT NULL," & _
                     " ) ON [PRIMARY]"


            ' Runs only the guarded CREATE; the defaults go in a separate batch below.
            myCmd.CommandText = vQuery
            myCmd.ExecuteNonQuery()


            ' This batch has no existence guard. On the first run it creates the nine named
            ' constraints, with '' for NazivSastojka and 0 for every numeric column. On any later
            ' run, each ALTER collides with an existing constraint name, and the resulting error
            ' is swallowed by the Catch, so the defaults only come into being through this path
            ' right after the table is created.
            vQuery = " ALTER TABLE [dbo].[VPRNorm] ADD  CONSTRAINT [DF_VPRNorm_ID]  DEFAULT ((0)) FOR [ID];" & _
                     " ALTER TABLE [dbo].[VPRNorm] ADD  CONSTRAINT [DF_VPRNorm_BrStavke]  DEFAULT ((0)) FOR [BrStavke];" & _
                     " ALTER TABLE [dbo].[VPRNorm] ADD  CONSTRAINT [DF_VPRNorm_Kolicina]  DEFAULT ((0)) FOR [Kolicina];" & _
                     " ALTER TABLE [dbo].[VPRNorm] ADD  CONSTRAINT [DF_VPRNorm_IDArtikla]  DEFAULT ((0)) FOR [IDArtikla];" & _
                     " ALTER TABLE [dbo].[VPRNorm] ADD  CONSTRAINT [DF_VPRNorm_IDSastojka]  DEFAULT ((0)) FOR [IDSastojka];" & _
                     " ALTER TABLE [dbo].[VPRNorm] ADD  CONSTRAINT [DF_VPRNorm_NormativNetto]  DEFAULT ((0)) FOR [NormativNetto];" & _
                     " ALTER TABLE [dbo].[VPRNorm] ADD  CONSTRAINT [DF_VPRNorm_NormativBrutto]  DEFAULT ((0)) FOR [NormativBrutto];" & _
                     " ALTER TABLE [dbo].[VPRNorm] ADD  CONSTRAINT [DF_VPRNorm_NC]  DEFAULT ((0)) FOR [NC];" & _
                     " ALTER TABLE [dbo].[VPRNorm] ADD  CONSTRAINT [DF_VPRNorm_NazivSastojka]  DEFAULT ('') FOR [NazivSastojka]"
            myCmd.CommandText = vQuery
            myCmd.ExecuteNonQuery()

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Follows the VPRNorm pattern for OtpremnicaN, which carries the same nine columns plus
    ''' IDArtiklaProd, NazivProd and RucniUnos. Those three get inline defaults in the CREATE
    ''' itself, so SQL Server generates their constraint names, while the batch below names the
    ''' defaults for the first nine.
    ''' </summary>
    Private Sub OtpremnicaN(Optional ByVal myConnection As SqlClient.SqlConnection = Nothing)


        Dim myCmd As SqlClient.SqlCommand
        Dim vQuery As String = ""
        myCmd = New SqlClient.SqlCommand("", myConnection, mTransaction)
        myCmd.CommandTimeout = 0

        Try

            '########################################################################################

            vQuery = " IF NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.TABLES WHERE TABLE_NAME = 'OtpremnicaN' ) " & _
                     " CREATE TABLE [dbo].[OtpremnicaN](" & _
                     " 	[ID] [bigint] NOT NULL," & _
                     " 	[BrStavke] [bigint] NOT NULL," & _
                     " 	[Kolicina] [numeric](18, 2) NOT NULL," & _
                     " 	[IDArtikla] [bigint] NOT NULL," & _
                     " 	[IDSastojka] [bigint] NOT NULL," & _
                     " 	[NormativNetto] [numeric](18, 5) NOT NULL," & _
                     " 	[NormativBrutto] [numeric](18, 5) NOT NULL," & _
                     " 	[NC] [numeric](18, 5) NOT NULL," & _
                     " 	[NazivSastojka] [nvarchar](100) NOT NULL," & _
                     " 	[IDArtiklaProd] [bigint] NOT NULL DEFAULT (0)," & _
                     " 	[NazivProd] [nvarchar](100) NOT NULL DEFAULT ('')," & _
                     " 	[RucniUnos] [bit] NOT NULL DEFAULT (0)," & _
                     " ) ON [PRIMARY]"


            myCmd.CommandText = vQuery
            myCmd.ExecuteNonQuery()


            ' Like its VPRNorm counterpart, this batch has no guard. It succeeds once after the
            ' table is created; on later runs it raises an error, and the Catch swallows it.
            vQuery = " ALTER TABLE [dbo].[OtpremnicaN] ADD  CONSTRAINT [DF_OtpremnicaN_ID]  DEFAULT ((0)) FOR [ID];" & _
                     " ALTER TABLE [dbo].[OtpremnicaN] ADD  CONSTRAINT [DF_OtpremnicaN_BrStavke]  DEFAULT ((0)) FOR [BrStavke];" & _
                     " ALTER TABLE [dbo].[OtpremnicaN] ADD  CONSTRAINT [DF_OtpremnicaN_Kolicina]  DEFAULT ((0)) FOR [Kolicina];" & _
                     " ALTER TABLE [dbo].[OtpremnicaN] ADD  CONSTRAINT [DF_OtpremnicaN_IDArtikla]  DEFAULT ((0)) FOR [IDArtikla];" & _
                     " ALTER TABLE [dbo].[OtpremnicaN] ADD  CONSTRAINT [DF_OtpremnicaN_IDSastojka]  DEFAULT ((0)) FOR [IDSastojka];" & _
                     " ALTER TABLE [dbo].[OtpremnicaN] ADD  CONSTRAINT [DF_OtpremnicaN_NormativNetto]  DEFAULT ((0)) FOR [NormativNetto];" & _
                     " ALTER TABLE [dbo].[OtpremnicaN] ADD  CONSTRAINT [DF_OtpremnicaN_NormativBrutto]  DEFAULT ((0)) FOR [NormativBrutto];" & _
                     " ALTER TABLE [dbo].[OtpremnicaN] ADD  CONSTRAINT [DF_OtpremnicaN_NC]  DEFAULT ((0)) FOR [NC];" & _
                     " ALTER TABLE [dbo].[OtpremnicaN] ADD  CONSTRAINT [DF_OtpremnicaN_NazivSastojka]  DEFAULT ('') FOR [NazivSastojka]"
            myCmd.CommandText = vQuery
            myCmd.ExecuteNonQuery()

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Adds SifraOpcinaGrad, nvarchar(50) with default '', to MT, so existing MT rows get ''.
    ''' </summary>
    Private Sub MT_SifraOpcinaGrad(Optional ByVal myConnection As SqlClient.SqlConnection = Nothing)

        Dim myCmd As SqlClient.SqlCommand
        Dim vQuery As String = ""
        myCmd = New SqlClient.SqlCommand("", myConnection, mTransaction)
        myCmd.CommandTimeout = 0

        Try

            '########################################################################################


            vQuery = "IF NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS " & _
                     "WHERE TABLE_NAME = 'MT' AND COLUMN_NAME = 'SifraOpcinaGrad') " & _
                     "ALTER TABLE MT ADD SifraOpcinaGrad nvarchar(50) NOT NULL DEFAULT ''"

            myCmd.CommandText = vQuery
            myCmd.ExecuteNonQuery()

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Adds NadleznaPU, nvarchar(100) with default '', to Config. The INFORMATION_SCHEMA test and
    ''' the ALTER both name NadleznaPU, so they refer to the same column.
    ''' </summary>
    Private Sub Config_NaleznaPU(Optional ByVal myConnection As SqlClient.SqlConnection = Nothing)

        Dim myCmd As SqlClient.SqlCommand
        Dim vQuery As String = ""
        myCmd = New SqlClient.SqlCommand("", myConnection, mTransaction)
        myCmd.CommandTimeout = 0

        Try

            '########################################################################################


            vQuery = "IF NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS " & _
                     "WHERE TABLE_NAME = 'Config' AND COLUMN_NAME = 'NadleznaPU') " & _
                     "ALTER TABLE Config ADD NadleznaPU nvarchar(100) NOT NULL DEFAULT ''"
            myCmd.CommandText = vQuery
            myCmd.ExecuteNonQuery()

        
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Creates NarGlava, keyed by ID, and NarStavke, keyed by ID plus BrStavke. Each CREATE is
    ''' followed by an unguarded batch of named defaults. ID and MT in NarGlava get no default, so
    ''' every insert must supply them, while NarStavke gets a default for each of its fourteen
    ''' columns.
    ''' </summary>
    Private Sub Narudzbe(Optional ByVal myConnection As SqlClient.SqlConnection = Nothing)
        Dim myCmd As SqlClient.SqlCommand
        Dim vQuery As String = ""
        myCmd = New SqlClient.SqlCommand("", myConnection, mTransaction)
        myCmd.CommandTimeout = 0

        Try

            '########################################################################################


            vQuery = " IF NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.TABLES WHERE TABLE_NAME = 'NarGlava' ) " & _
                     " CREATE TABLE [dbo].[NarGlava](" & _
                     "       [ID] [bigint] NOT NULL," & _
                     "       [MT] [bigint] NOT NULL," & _
                     "       [Godina] [int] NOT NULL," & _
                     "       [Broj] [bigint] NOT NULL," & _
                     "       [Datum] [datetime] NOT NULL," & _
                     "       [DatumIsporuke] [datetime] NOT NULL," & _
                     "       [MT_interno] [bigint] NOT NULL," & _
                     "       [PartnerID] [bigint] NOT NULL," & _
                     "       [Zakljuceno] [bit] NOT NULL," & _
                     "       [Storno] [bit] NOT NULL," & _
                     "       [UserOrg] [nvarchar](255) NOT NULL," & _
                     "       [DatumOrg] [datetime] NOT NULL," & _
                     "       [UserLast] [nvarchar](255) NOT NULL," & _
                     "       [DatumLast] [datetime] NOT NULL," & _
                     "       [UserZaklj] [nvarchar](255) NOT NULL," & _
                     "       [DatumZaklj] [datetime] NOT NULL," & _
                     "       [UserStorno] [nvarchar](255) NOT NULL," & _
                     "       [DatumStorno] [datetime] NOT NULL," & _
                     "       [Napomena] [nvarchar](255) NOT NULL," & _
                     "       [SmartCommStatus] [int] NOT NULL," & _
                     "       [SmartIFaceStatus] [int] NOT NULL," & _
                     "       [SmartIFaceID] [int] NOT NULL," & _
                     " CONSTRAINT [PK_NarGlava] PRIMARY KEY CLUSTERED " & _
                     " (" & _
                     "       [ID] ASC" & _
                     " )WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY] " & _
                     ") ON [PRIMARY]"

            myCmd.CommandText = vQuery
            myCmd.ExecuteNonQuery()


            ' The zero defaults on Datum, DatumIsporuke, DatumOrg, DatumLast, DatumZaklj and
            ' DatumStorno convert to 1900-01-01 00:00 in SQL Server, so a row inserted without
            ' those values shows that date. SmartCommStatus is the only column here whose default
            ' is 1 rather than 0.
            vQuery = " ALTER TABLE [dbo].[NarGlava] ADD  CONSTRAINT [DF_NarGlava_Godina]  DEFAULT ((0)) FOR [Godina];" & _
                     " ALTER TABLE [dbo].[NarGlava] ADD  CONSTRAINT [DF_NarGlava_Broj]  DEFAULT ((0)) FOR [Broj];" & _
                     " ALTER TABLE [dbo].[NarGlava] ADD  CONSTRAINT [DF_NarGlava_Datum]  DEFAULT ((0)) FOR [Datum];" & _
                     " ALTER TABLE [dbo].[NarGlava] ADD  CONSTRAINT [DF_NarGlava_DatumIsporuke]  DEFAULT ((0)) FOR [DatumIsporuke];" & _
                     " ALTER TABLE [dbo].[NarGlava] ADD  CONSTRAINT [DF_NarGlava_MT_interno]  DEFAULT ((0)) FOR [MT_interno];" & _
                     " ALTER TABLE [dbo].[NarGlava] ADD  CONSTRAINT [DF_NarGlava_PartnerID]  DEFAULT ((0)) FOR [PartnerID];" & _
                     " ALTER TABLE [dbo].[NarGlava] ADD  CONSTRAINT [DF_NarGlava_Zakljuceno]  DEFAULT ((0)) FOR [Zakljuceno];" & _
                     " ALTER TABLE [dbo].[NarGlava] ADD  CONSTRAINT [DF_NarGlava_Storno]  DEFAULT ((0)) FOR [Storno];" & _
                     " ALTER TABLE [dbo].[NarGlava] ADD  CONSTRAINT [DF_NarGlava_UserOrg]  DEFAULT ('') FOR [UserOrg];" & _
                     " ALTER TABLE [dbo].[NarGlava] ADD  CONSTRAINT [DF_NarGlava_DatumOrg]  DEFAULT ((0)) FOR [DatumOrg];" & _
                     " ALTER TABLE [dbo].[NarGlava] ADD  CONSTRAINT [DF_NarGlava_UserLast]  DEFAULT ('') FOR [UserLast];" & _
                     " ALTER TABLE [dbo].[NarGlava] ADD  CONSTRAINT [DF_NarGlava_DatumLast]  DEFAULT ((0)) FOR [DatumLast];" & _
                     " ALTER TABLE [dbo].[NarGlava] ADD  CONSTRAINT [DF_NarGlava_UserZaklj]  DEFAULT ('') FOR [UserZaklj];" & _
                     " ALTER TABLE [dbo].[NarGlava] ADD  CONSTRAINT [DF_NarGlava_DatumZaklj]  DEFAULT ((0)) FOR [DatumZaklj];" & _
                     " ALTER TABLE [dbo].[NarGlava] ADD  CONSTRAINT [DF_NarGlava_UserStorno]  DEFAULT ('') FOR [UserStorno];" & _
                     " ALTER TABLE [dbo].[NarGlava] ADD  CONSTRAINT [DF_NarGlava_DatumStorno]  DEFAULT ((0)) FOR [DatumStorno];" & _
                     " ALTER TABLE [dbo].[NarGlava] ADD  CONSTRAINT [DF_NarGlava_Napomena]  DEFAULT ('') FOR [Napomena];" & _
                     " ALTER TABLE [dbo].[NarGlava] ADD  CONSTRAINT [DF_NarGlava_SmartCommStatus]  DEFAULT ((1)) FOR [SmartCommStatus];" & _
                     " ALTER TABLE [dbo].[NarGlava] ADD  CONSTRAINT [DF_NarGlava_SmartIFaceStatus]  DEFAULT ((0)) FOR [SmartIFaceStatus];" & _
                     " ALTER TABLE [dbo].[NarGlava] ADD  CONSTRAINT [DF_NarGlava_SmartIFaceID]  DEFAULT ((0)) FOR [SmartIFaceID]"
            myCmd.CommandText = vQuery
            ' This inner Try keeps the error raised when the constraints already exist on a later
            ' run. Execution therefore still reaches the NarStavke creation below; without it, the
            ' outer Catch would skip NarStavke entirely.
            Try
                myCmd.ExecuteNonQuery()
            Catch ex As Exception
            End Try

            ' The clustered key (ID, BrStavke) lets one ID hold many rows, for example (7, 1) and
            ' (7, 2), but rejects a second (7, 1).
            vQuery = " IF NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.TABLES WHERE TABLE_NAME = 'NarStavke' ) " & _
                     " CREATE TABLE [dbo].[NarStavke](" & _
                     "       [ID] [bigint] NOT NULL," & _
                     "       [BrStavke] [int] NOT NULL," & _
                     "       [IDArtikla] [bigint] NOT NULL," & _
                     "       [Kolicina] [numeric](18, 3) NOT NULL," & _
                     "       [EAN] [nvarchar](80) NOT NULL," & _
                     "       [NazivArtikla] [nvarchar](50) NOT NULL," & _
                     "       [Napomena] [nvarchar](255) NOT NULL," & _
                     "       [JMJ] [nvarchar](50) NOT NULL," & _
                     "       [UdioJMJ] [decimal](18, 5) NOT NULL," & _
                     "       [IDArtikla_DOB] [nvarchar](50) NOT NULL," & _
                     "       [NazivArtikla_DOB] [nvarchar](255) NOT NULL," & _
                     "       [JMJ_DOB] [nvarchar](50) NOT NULL," & _
                     "       [UdioJMJ_DOB] [decimal](18, 5) NOT NULL," & _
                     "       [kolicina_DOB] [numeric](18, 3) NOT NULL," & _
                     " CONSTRAINT [PK_NarStavke] PRIMARY KEY CLUSTERED " & _
                     " (" & _
                     "       [ID] ASC," & _
                     "       [BrStavke] ASC" & _
                     " )WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY] " & _
                     ") ON [PRIMARY]"

            myCmd.CommandText = vQuery
            myCmd.ExecuteNonQuery()

            ' UdioJMJ and UdioJMJ_DOB default to 1 and the other numeric columns to 0. The
            ' constraint for IDArtikla_DOB is named DF_Table_1_IDArtikla_dobavljac, so dropping or
            ' replacing that default must use this name rather than the DF_NarStavke_ pattern. On
            ' later runs this batch's error goes to the outer Catch, which ends the routine, since
            ' nothing follows it.
            vQuery = " ALTER TABLE [dbo].[NarStavke] ADD  CONSTRAINT [DF_NarStavke_ID]  DEFAULT ((0)) FOR [ID];" & _
                     " ALTER TABLE [dbo].[NarStavke] ADD  CONSTRAINT [DF_NarStavke_BrStavke]  DEFAULT ((0)) FOR [BrStavke];" & _
                     " ALTER TABLE [dbo].[NarStavke] ADD  CONSTRAINT [DF_NarStavke_IDArtikla]  DEFAULT ((0)) FOR [IDArtikla];" & _
                     " ALTER TABLE [dbo].[NarStavke] ADD  CONSTRAINT [DF_NarStavke_Kolicina]  DEFAULT ((0)) FOR [Kolicina];" & _
                     " ALTER TABLE [dbo].[NarStavke] ADD  CONSTRAINT [DF_NarStavke_EAN]  DEFAULT ('') FOR [EAN];" & _
                     " ALTER TABLE [dbo].[NarStavke] ADD  CONSTRAINT [DF_NarStavke_NazivArtikla]  DEFAULT ('') FOR [NazivArtikla];" & _
                     " ALTER TABLE [dbo].[NarStavke] ADD  CONSTRAINT [DF_NarStavke_Napomena]  DEFAULT ('') FOR [Napomena];" & _
                     " ALTER TABLE [dbo].[NarStavke] ADD  CONSTRAINT [DF_NarStavke_JMJ]  DEFAULT ('') FOR [JMJ];" & _
                     " ALTER TABLE [dbo].[NarStavke] ADD  CONSTRAINT [DF_Table_1_IDArtikla_dobavljac]  DEFAULT ('') FOR [IDArtikla_DOB];" & _
                     " ALTER TABLE [dbo].[NarStavke] ADD  CONSTRAINT [DF_NarStavke_NazivArtikla_DOB]  DEFAULT ('') FOR [NazivArtikla_DOB];" & _
                     " ALTER TABLE [dbo].[NarStavke] ADD  CONSTRAINT [DF_NarStavke_JMJ_DOB]  DEFAULT ('') FOR [JMJ_DOB];" & _
                     " ALTER TABLE [dbo].[NarStavke] ADD  CONSTRAINT [DF_NarStavke_UdioJMJ_DOB]  DEFAULT ((1)) FOR [UdioJMJ_DOB];" & _
                     " ALTER TABLE [dbo].[NarStavke] ADD  CONSTRAINT [DF_NarStavke_UdioJMJ]  DEFAULT ((1)) FOR [UdioJMJ];" & _
                     " ALTER TABLE [dbo].[NarStavke] ADD  CONSTRAINT [DF_NarStavke_kolicina_DOB]  DEFAULT ((0)) FOR [kolicina_DOB]"
            myCmd.CommandText = vQuery
            myCmd.ExecuteNonQuery()

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Adds MTFakture, bigint with default 0, to MPRGlava, so existing MPRGlava rows read 0.
    ''' </summary>
    Private Sub mprglava_MTFakture(Optional ByVal myConnection As SqlClient.SqlConnection = Nothing)

        Dim myCmd As SqlClient.SqlCommand
        Dim vQuery As String = ""
        myCmd = New SqlClient.SqlCommand("", myConnection, mTransaction)
        myCmd.CommandTimeout = 0

        Try

            '########################################################################################

            vQuery = "IF NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS " & _
                     "WHERE TABLE_NAME = 'MPRGlava' AND COLUMN_NAME = 'MTFakture') " & _
                     "ALTER TABLE MPRGlava ADD MTFakture bigint NOT NULL DEFAULT 0"
            myCmd.CommandText = vQuery
            myCmd.ExecuteNonQuery()

        Catch ex As Exception

        End Try
    End Sub

End Module
