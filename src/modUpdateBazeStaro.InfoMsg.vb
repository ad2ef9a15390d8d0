' Updates a SQL Server database schema through routines that each take the caller's connection and
' run a fixed series of DDL and data statements through one reused SqlCommand. The routines share
' no state apart from that connection, and none of them opens or closes it. Most statements are
' guarded by existence checks or sit in Try blocks with empty catches, so a second run on an
' updated database mostly does nothing or fails quietly. InfoMsg drops the old InfoPorukeTalvenor
' table before it creates InfoMsg. HH2 adds integer and decimal columns to four existing tables.
' Jezici_Drzave creates two lookup tables and refills them inside a transaction, and it is the
' only place where an error is shown to the user.
Imports System.IO.Ports
Imports System.Net.Sockets
Imports System.Data.SqlClient

Imports CrystalDecisions.CrystalReports.Engine

Partial Module modUpdateBazeStaro

    ''' <summary>
    ''' Replaces the old InfoPorukeTalvenor table with InfoMsg. The connection must already be open,
    ''' because ExecuteNonQuery needs an open connection. With the default Nothing, every statement
    ''' throws, the catches swallow it, and nothing changes. The three Try blocks are independent:
    ''' an error skips only the rest of its own block.
    ''' </summary>
    Sub InfoMsg(Optional ByVal myConnection As SqlClient.SqlConnection = Nothing)

        Dim instruction As String = ""

        ' One command object is reused for every statement, and only its CommandText changes, so
        ' the connection and timeout set here apply to all of them.
        Dim SqlKomanda As New SqlClient.SqlCommand("", myConnection)
        ' A timeout of 0 removes the time limit, so long table changes are not stopped by the
        ' default 30-second command timeout.
        SqlKomanda.CommandTimeout = 0

        Try

            ' Each default-constraint drop checks dbo.sysobjects for type 'D' first, so a
            ' constraint that is already gone is skipped instead of throwing. Any throw here would
            ' also skip the table drop below, because all twelve statements share this Try.
            instruction = "IF  EXISTS (SELECT * FROM dbo.sysobjects WHERE id = OBJECT_ID(N'[DF_InfoPorukeTalvenor_MTSalje]') AND type = 'D') BEGIN ALTER TABLE [dbo].[InfoPorukeTalvenor] DROP CONSTRAINT [DF_InfoPorukeTalvenor_MTSalje] END"
            SqlKomanda.CommandText = instruction
            SqlKomanda.ExecuteNonQuery()

            instruction = "IF  EXISTS (SELECT * FROM dbo.sysobjects WHERE id = OBJECT_ID(N'[DF_InfoPorukeTalvenor_MTPrima]') AND type = 'D') BEGIN ALTER TABLE [dbo].[InfoPorukeTalvenor] DROP CONSTRAINT [DF_InfoPorukeTalvenor_MTPrima] END"
            SqlKomanda.CommandText = instruction
            SqlKomanda.ExecuteNonQuery()

            instruction = "IF  EXISTS (SELECT * FROM dbo.sysobjects WHERE id = OBJECT_ID(N'[DF_InfoPorukeTalvenor_KreiraoIDOper]') AND type = 'D') BEGIN ALTER TABLE [dbo].[InfoPorukeTalvenor] DROP CONSTRAINT [DF_InfoPorukeTalvenor_KreiraoIDOper] END"
            SqlKomanda.CommandText = instruction
            SqlKomanda.ExecuteNonQuery()

            instruction = "IF  EXISTS (SELECT * FROM dbo.sysobjects WHERE id = OBJECT_ID(N'[DF_InfoPorukeTalvenor_ProcitaoIDOper]') AND type = 'D') BEGIN ALTER TABLE [dbo].[InfoPorukeTalvenor] DROP CONSTRAINT [DF_InfoPorukeTalvenor_ProcitaoIDOper] END"
            SqlKomanda.CommandText = instruction
            SqlKomanda.ExecuteNonQuery()

            instruction = "IF  EXISTS (SELECT * FROM dbo.sysobjects WHERE id = OBJECT_ID(N'[DF_InfoPorukeTalvenor_DatumKreiranja]') AND type = 'D') BEGIN ALTER TABLE [dbo].[InfoPorukeTalvenor] DROP CONSTRAINT [DF_InfoPorukeTalvenor_DatumKreiranja] END"
            SqlKomanda.CommandText = instruction
            SqlKomanda.ExecuteNonQuery()

            instruction = "IF  EXISTS (SELECT * FROM dbo.sysobjects WHERE id = OBJECT_ID(N'[DF_InfoPorukeTalvenor_DatumSlanja]') AND type = 'D') BEGIN ALTER TABLE [dbo].[InfoPorukeTalvenor] DROP CONSTRAINT [DF_InfoPorukeTalvenor_DatumSlanja] END"
            SqlKomanda.CommandText = instruction
            SqlKomanda.ExecuteNonQuery()

            instruction = "IF  EXISTS (SELECT * FROM dbo.sysobjects WHERE id = OBJECT_ID(N'[DF_InfoPorukeTalvenor_DatumCitanja]') AND type = 'D') BEGIN ALTER TABLE [dbo].[InfoPorukeTalvenor] DROP CONSTRAINT [DF_InfoPorukeTalvenor_DatumCitanja] END"
            SqlKomanda.CommandText = instruction
            SqlKomanda.ExecuteNonQuery()

            instruction = "IF  EXISTS (SELECT * FROM dbo.sysobjects WHERE id = OBJECT_ID(N'[DF_InfoPorukeTalvenor_PredmetPoruke]') AND type = 'D') BEGIN ALTER TABLE [dbo].[InfoPorukeTalvenor] DROP CONSTRAINT [DF_InfoPorukeTalvenor_PredmetPoruke] END"
            SqlKomanda.CommandText = instruction
            SqlKomanda.ExecuteNonQuery()

            instruction = "IF  EXISTS (SELECT * FROM dbo.sysobjects WHERE id = OBJECT_ID(N'[DF_InfoPorukeTalvenor_Poruka]') AND type = 'D') BEGIN ALTER TABLE [dbo].[InfoPorukeTalvenor] DROP CONSTRAINT [DF_InfoPorukeTalvenor_Poruka] END"
            SqlKomanda.CommandText = instruction
            SqlKomanda.ExecuteNonQuery()

            instruction = "IF  EXISTS (SELECT * FROM dbo.sysobjects WHERE id = OBJECT_ID(N'[DF_InfoPorukeTalvenor_Datoteka]') AND type = 'D') BEGIN ALTER TABLE [dbo].[InfoPorukeTalvenor] DROP CONSTRAINT [DF_InfoPorukeTalvenor_Datoteka] END"
            SqlKomanda.CommandText = instruction
            SqlKomanda.ExecuteNonQuery()

            instruction = "IF  EXISTS (SELECT * FROM dbo.sysobjects WHERE id = OBJECT_ID(N'[DF_InfoPorukeTalvenor_Poslano]') AND type = 'D') BEGIN ALTER TABLE [dbo].[InfoPorukeTalvenor] DROP CONSTRAINT [DF_InfoPorukeTalvenor_Poslano] END"
            SqlKomanda.CommandText = instruction
            SqlKomanda.ExecuteNonQuery()

            ' Runs last, after the defaults are removed, and the check on sys.objects type 'U'
            ' limits it to a user table of that name. No rows are copied from InfoPorukeTalvenor
            ' into InfoMsg here, so its data goes with the table.
            instruction = "IF  EXISTS (SELECT * FROM sys.objects WHERE object_id = OBJECT_ID(N'[dbo].[InfoPorukeTalvenor]') AND type in (N'U')) DROP TABLE [dbo].[InfoPorukeTalvenor] "
            SqlKomanda.CommandText = instruction
            SqlKomanda.ExecuteNonQuery()

        Catch ex As Exception

        End Try

        ' Runs whether or not the old table was dropped, since errors in the first block end
        ' there.
        Try
            ' The existence test matches only the table name in INFORMATION_SCHEMA.TABLES, so an
            ' InfoMsg in any schema prevents the create and is left as it is. Every column is NOT
            ' NULL and the clustered key is MTSalje, Godina, RB, so inserting the triple (3, 7, 1)
            ' twice violates PK_InfoMsg_1.
            instruction = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.TABLES WHERE TABLE_NAME = 'InfoMsg' ) CREATE TABLE [dbo].[InfoMsg]([MTSalje] [int] NOT NULL, [Godina] [int] NOT NULL, [RB] [int] NOT NULL, [MTPrima] [int] NOT NULL, [KreiraoIDOper] [int] NOT NULL, [ProcitaoIDOper] [int] NOT NULL, [DatumKreiranja] [datetime] NOT NULL, [DatumSlanja] [datetime] NOT NULL, [DatumCitanja] [datetime] NOT NULL, [PredmetPoruke] [nvarchar](100) NOT NULL, [Poruka] [ntext] NOT NULL, [Datoteka] [nvarchar](255) NOT NULL, [Poslano] [bit] NOT NULL, [Status] [int] NOT NULL, CONSTRAINT [PK_InfoMsg_1] PRIMARY KEY CLUSTERED ([MTSalje] ASC, [Godina] ASC, [RB] Asc) WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY] ) ON [PRIMARY] TEXTIMAGE_ON [PRIMARY]"
            SqlKomanda.CommandText = instruction
            SqlKomanda.ExecuteNonQuery()

        Catch ex As Exception
        End Try

        ' These ADD CONSTRAINT statements have no existence check. On a freshly created table all
        ' fourteen succeed and every column gets a default. On a later run DF_InfoMsg_Godina
        ' already exists and throws first, so none of the others are attempted.
        Try
            instruction = "ALTER TABLE [dbo].[InfoMsg] ADD  CONSTRAINT [DF_InfoMsg_Godina]  DEFAULT ((0)) FOR [Godina]"
            SqlKomanda.CommandText = instruction
            SqlKomanda.ExecuteNonQuery()

            instruction = "ALTER TABLE [dbo].[InfoMsg] ADD  CONSTRAINT [DF_InfoMsg_RB]  DEFAULT ((0)) FOR [RB]"
            SqlKomanda.CommandText = instruction
            SqlKomanda.ExecuteNonQuery()

            instruction = "ALTER TABLE [dbo].[InfoMsg] ADD  CONSTRAINT [DF_InfoMsg_MTSalje]  DEFAULT ((0)) FOR [MTSalje]"
            SqlKomanda.CommandText = instruction
            SqlKomanda.ExecuteNonQuery()

            instruction = "ALTER TABLE [dbo].[InfoMsg] ADD  CONSTRAINT [DF_InfoMsg_MTPrima]  DEFAULT ((0)) FOR [MTPrima]"
            SqlKomanda.CommandText = instruction
            SqlKomanda.ExecuteNonQuery()

            instruction = "ALTER TABLE [dbo].[InfoMsg] ADD  CONSTRAINT [DF_InfoMsg_KreiraoIDOper]  DEFAULT ((0)) FOR [KreiraoIDOper]"
            SqlKomanda.CommandText = instruction
            SqlKomanda.ExecuteNonQuery()

            instruction = "ALTER TABLE [dbo].[InfoMsg] ADD  CONSTRAINT [DF_InfoMsg_ProcitaoIDOper]  DEFAULT ((0)) FOR [ProcitaoIDOper]"
            SqlKomanda.CommandText = instruction
            SqlKomanda.ExecuteNonQuery()

            ' On a datetime column the default 0 converts to 1900-01-01 00:00, which is what rows
            ' inserted without this date receive; DatumSlanja and DatumCitanja below work the same
            ' way.
            instruction = "ALTER TABLE [dbo].[InfoMsg] ADD  CONSTRAINT [DF_InfoMsg_DatumKreiranja]  DEFAULT ((0)) FOR [DatumKreiranja]"
            SqlKomanda.CommandText = instruction
            SqlKomanda.ExecuteNonQuery()

            instruction = "ALTER TABLE [dbo].[InfoMsg] ADD  CONSTRAINT [DF_InfoMsg_DatumSlanja]  DEFAULT ((0)) FOR [DatumSlanja]"
            SqlKomanda.CommandText = instruction
            SqlKomanda.ExecuteNonQuery()

            instruction = "ALTER TABLE [dbo].[InfoMsg] ADD  CONSTRAINT [DF_InfoMsg_DatumCitanja]  DEFAULT ((0)) FOR [DatumCitanja]"
            SqlKomanda.CommandText = instruction
            SqlKomanda.ExecuteNonQuery()

            ' PredmetPoruke, Poruka and Datoteka default to an empty string rather than NULL,
            ' which fits their NOT NULL declarations.
            instruction = "ALTER TABLE [dbo].[InfoMsg] ADD  CONSTRAINT [DF_InfoMsg_PredmetPoruke]  DEFAULT ('') FOR [PredmetPoruke]"
            SqlKomanda.CommandText = instruction
            SqlKomanda.ExecuteNonQuery()

            instruction = "ALTER TABLE [dbo].[InfoMsg] ADD  CONSTRAINT [DF_InfoMsg_Poruka]  DEFAULT ('') FOR [Poruka]"
            SqlKomanda.CommandText = instruction
            SqlKomanda.ExecuteNonQuery()

            instruction = "ALTER TABLE [dbo].[InfoMsg] ADD  CONSTRAINT [DF_InfoMsg_Datoteka]  DEFAULT ('') FOR [Datoteka]"
            SqlKomanda.CommandText = instruction
            SqlKomanda.ExecuteNonQuery()

            ' The default 0 on the bit column Poslano stores false.
            instruction = "ALTER TABLE [dbo].[InfoMsg] ADD  CONSTRAINT [DF_InfoMsg_Poslano]  DEFAULT ((0)) FOR [Poslano]"
            SqlKomanda.CommandText = instruction
            SqlKomanda.ExecuteNonQuery()

            instruction = "ALTER TABLE [dbo].[InfoMsg] ADD  CONSTRAINT [DF_InfoMsg_Status]  DEFAULT ((0)) FOR [Status]"
            SqlKomanda.CommandText = instruction
            SqlKomanda.ExecuteNonQuery()

        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Adds ID_HH to Narudzbe, RacuniS, MPRStavke and NarudzbeArhiva, and Popust to Narudzbe and
    ''' NarudzbeArhiva, each only where INFORMATION_SCHEMA.COLUMNS lacks that column. Every
    ''' statement has its own Try, so a missing table fails only its own statement and the rest
    ''' still run.
    ''' </summary>
    Sub HH2(Optional ByVal myConnection As SqlClient.SqlConnection = Nothing)

        Dim instruction As String = ""

        Dim SqlKomanda As New SqlClient.SqlCommand("", myConnection)
        SqlKomanda.CommandTimeout = 0

        Try
            ' Because the NOT NULL column has a DEFAULT, SQL Server fills it with 0 in every
            ' existing row; without the default the ALTER would fail on a table that already has
            ' rows.
            instruction = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'Narudzbe' AND COLUMN_NAME = 'ID_HH') ALTER TABLE Narudzbe ADD ID_HH [int] NOT NULL DEFAULT ((0))"
            SqlKomanda.CommandText = instruction
            SqlKomanda.ExecuteNonQuery()
        Catch ex As Exception
        End Try

        Try
            instruction = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'RacuniS' AND COLUMN_NAME = 'ID_HH') ALTER TABLE RacuniS ADD ID_HH [int] NOT NULL DEFAULT ((0))"
            SqlKomanda.CommandText = instruction
            SqlKomanda.ExecuteNonQuery()
        Catch ex As Exception
        End Try

        Try
            instruction = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'MPRStavke' AND COLUMN_NAME = 'ID_HH') ALTER TABLE MPRStavke ADD ID_HH [int] NOT NULL DEFAULT ((0))"
            SqlKomanda.CommandText = instruction
            SqlKomanda.ExecuteNonQuery()
        Catch ex As Exception
        End Try

        Try
            instruction = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'NarudzbeArhiva' AND COLUMN_NAME = 'ID_HH') ALTER TABLE NarudzbeArhiva ADD ID_HH [int] NOT NULL DEFAULT ((0))"
            SqlKomanda.CommandText = instruction
            SqlKomanda.ExecuteNonQuery()
        Catch ex As Exception
        End Try

        Try
            ' decimal(18,2) keeps two digits after the point and sixteen before it, so a value
            ' such as 12.345 is stored as 12.35.
            instruction = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'Narudzbe' AND COLUMN_NAME = 'Popust') ALTER TABLE Narudzbe ADD Popust [decimal] (18,2) NOT NULL DEFAULT ((0))"
            SqlKomanda.CommandText = instruction
            SqlKomanda.ExecuteNonQuery()
        Catch ex As Exception
        End Try

        Try
            instruction = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'NarudzbeArhiva' AND COLUMN_NAME = 'Popust') ALTER TABLE NarudzbeArhiva ADD Popust [decimal] (18,2) NOT NULL DEFAULT ((0))"
            SqlKomanda.CommandText = instruction
            SqlKomanda.ExecuteNonQuery()
        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Creates the Jezici and Drzave lookup tables with their defaults, then replaces their
    ''' contents with five fixed rows each. Creating the tables and defaults fails silently when
    ''' they already exist, while the refill runs in a transaction and reports its errors.
    ''' </summary>
    Sub Jezici_Drzave(Optional ByVal myConnection As SqlClient.SqlConnection = Nothing)

        Dim instruction As String = ""
        Dim SqlKomanda As New SqlClient.SqlCommand("", myConnection)
        SqlKomanda.CommandTimeout = 0


        Try
            ' There is no existence check, so on a rerun the CREATE throws, the empty catch
            ' ignores it, and the existing table keeps its rows until the refill below.
            instruction = " CREATE TABLE [dbo].[Jezici](  [ID] [int] NOT NULL, " & _
                          " [Jezik] [nvarchar](100) NOT NULL " & _
                          " CONSTRAINT [PK_Jezici] PRIMARY KEY CLUSTERED   ( " & _
                          " " & vbTab & "[ID] ASC " & _
                          " )WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY] " & _
                          " ) ON [PRIMARY] "
            SqlKomanda.CommandText = instruction
            SqlKomanda.ExecuteNonQuery()

        Catch ex As Exception
        End Try

        Try
            ' Both constraints are sent as one batch separated by a semicolon. On a rerun
            ' DF_Jezici_ID already exists, so the command throws and the catch ignores it.
            instruction = " ALTER TABLE [dbo].[Jezici] ADD  CONSTRAINT [DF_Jezici_ID]  DEFAULT ((0)) FOR [ID] ; " & _
                          " ALTER TABLE [dbo].[Jezici] ADD  CONSTRAINT [DF_Jezici_Jezik]  DEFAULT ('') FOR [Jezik]"
            SqlKomanda.CommandText = instruction
            SqlKomanda.ExecuteNonQuery()

        Catch ex As Exception
        End Try

        Try
            ' Follows the same pattern as Jezici, with its primary key named PK_Drzave1.
            instruction = " CREATE TABLE [dbo].[Drzave](  [ID] [int] NOT NULL, " & _
                          " [Drzava] [nvarchar](100) NOT NULL " & _
                          " CONSTRAINT [PK_Drzave1] PRIMARY KEY CLUSTERED   ( " & _
                          " " & vbTab & "[ID] ASC " & _
                          " )WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY] " & _
                          " ) ON [PRIMARY] "
            SqlKomanda.CommandText = instruction
            SqlKomanda.ExecuteNonQuery()

        Catch ex As Exception
        End Try

        Try
            instruction = " ALTER TABLE [dbo].[Drzave] ADD  CONSTRAINT [DF_Drzave_ID]  DEFAULT ((0)) FOR [ID] ; " & _
                          " ALTER TABLE [dbo].[Drzave] ADD  CONSTRAINT [DF_Drzave_Drzava]  DEFAULT ('') FOR [Drzava] "
            SqlKomanda.CommandText = instruction
            SqlKomanda.ExecuteNonQuery()

        Catch ex As Exception
        End Try

        ' Truncating before inserting makes each run leave exactly the five listed rows, so the
        ' fixed IDs below never collide with old rows. TRUNCATE fails on a table referenced by a
        ' foreign key; then none of the inserts in this block run, the transaction puts back the
        ' rows already removed, and the error is shown.
        Try
            ' The transaction is opened with T-SQL on the session instead of BeginTransaction, so
            ' SqlKomanda needs no Transaction property and its statements on the same connection
            ' join the transaction. With no connection this line throws at once and the catch
            ' shows the message.
            Call New SqlClient.SqlCommand("BEGIN TRAN", myConnection).ExecuteNonQuery()
            instruction = "TRUNCATE TABLE Jezici"
            SqlKomanda.CommandText = instruction
            SqlKomanda.ExecuteNonQuery()

            ' Both tables are emptied before any insert runs, so a later insert failure rolls back
            ' both truncations together.
            instruction = "TRUNCATE TABLE Drzave"
            SqlKomanda.CommandText = instruction
            SqlKomanda.ExecuteNonQuery()

            ' Five statements in one batch assign IDs 0 to 4. The same ID in Drzave names the
            ' country listed in the same position, for example 3 is Srpski here and Srbija below.
            instruction = " INSERT INTO Jezici ( ID, Jezik ) Values ( 0, 'Hrvatski - Croatian'); " & _
                          " INSERT INTO Jezici ( ID, Jezik ) Values ( 1, 'Bosanski - Bosnian'); " & _
                          " INSERT INTO Jezici ( ID, Jezik ) Values ( 2, 'Slovenski - Slovenian'); " & _
                          " INSERT INTO Jezici ( ID, Jezik ) Values ( 3, 'Srpski - Serbian'); " & _
                          " INSERT INTO Jezici ( ID, Jezik ) Values ( 4, 'Engleski - English')"
            SqlKomanda.CommandText = instruction
            SqlKomanda.ExecuteNonQuery()

            instruction = " INSERT INTO Drzave ( ID, Drzava ) Values ( 0, 'Hrvatska - Croatia'); " & _
                          " INSERT INTO Drzave ( ID, Drzava ) Values ( 1, 'Bosna i Hercegovina - Bosnia and Herzegovina'); " & _
                          " INSERT INTO Drzave ( ID, Drzava ) Values ( 2, 'Slovenija - Slovenia'); " & _
                          " INSERT INTO Drzave ( ID, Drzava ) Values ( 3, 'Srbija - Serbia') ;" & _
                          " INSERT INTO Drzave ( ID, Drzava ) Values ( 4, 'US - United States')"
            SqlKomanda.CommandText = instruction
            SqlKomanda.ExecuteNonQuery()
            ' COMMIT runs only after both insert batches succeed; any earlier exception jumps to
            ' the catch with the transaction still open.
            Call New SqlClient.SqlCommand("COMMIT", myConnection).ExecuteNonQuery()

        Catch ex As Exception
            ' A rollback is tried only on an open connection and only when @@TRANCOUNT shows a
            ' transaction, so a failure before BEGIN TRAN took effect does not cause a second
            ' error here.
            If myConnection IsNot Nothing AndAlso myConnection.State = ConnectionState.Open Then Call New SqlClient.SqlCommand("IF @@TRANCOUNT > 0 ROLLBACK", myConnection).ExecuteNonQuery()
            XtraMessageBox.Show("GREŠKA PRI AŽURIRANJU BAZE." & vbCrLf & ex.Message, "UPDATE BAZE", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    ''' <summary>
    ''' Removes the HappyHour table if it exists as a user table. If it is absent nothing happens,
    ''' and any error is swallowed.
    ''' </summary>
    Sub HappyHour_Drop(Optional ByVal myConnection As SqlClient.SqlConnection = Nothing)

        Dim instruction As String = ""

        Dim SqlKomanda As New SqlClient.SqlCommand("", myConnection)
        SqlKomanda.CommandTimeout = 0

        Try

            ' The OBJECT_ID check uses the dbo-qualified name, so only dbo.HappyHour is dropped,
            ' unlike the name-only INFORMATION_SCHEMA checks elsewhere in this module.
            instruction = " IF  EXISTS (SELECT * FROM sys.objects WHERE object_id = OBJECT_ID(N'[dbo].[HappyHour]') AND type in (N'U')) DROP TABLE [dbo].[HappyHour]"
            SqlKomanda.CommandText = instruction
            SqlKomanda.ExecuteNonQuery()

        Catch ex As Exception
        End Try


    End Sub

End Module
