Imports Microsoft.Win32
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports Microsoft.VisualBasic.FileIO
Imports Microsoft.VisualBasic.PowerPacks

Partial Module modUpdateBazeStaro

    ''' <summary>
    ''' With myConnection Nothing or closed, ExecuteNonQuery throws. Each catch swallows that, so
    ''' the routine changes nothing and reports nothing. The same applies to every routine in this
    ''' module.
    ''' </summary>
    Sub PredefPoruke(Optional ByVal myConnection As SqlConnection = Nothing)
        Dim sSQL As String = ""
        Dim myUpdate As New SqlClient.SqlCommand("", myConnection)

        ' 0 removes the command timeout. Adding a NOT NULL column to a large table fills every
        ' existing row and can take long.
        myUpdate.CommandTimeout = 0

        Try
            ' TABLE_NAME is checked without a schema, so a PredefPoruke in any schema counts as
            ' present and prevents the create.
            sSQL = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.TABLES WHERE " & _
                    "TABLE_NAME = 'PredefPoruke' ) CREATE TABLE [dbo].[PredefPoruke](" & _
                    " [ID] [int] IDENTITY(1,1) NOT NULL," & _
                    " [Poruka] [nvarchar](50) NOT NULL," & _
                    " [Hrana] [bit] NOT NULL," & _
                    " [Pice] [bit] NOT NULL," & _
                    " [Ostalo] [bit] NOT NULL," & _
                    " CONSTRAINT [PK_PredefPoruke] PRIMARY KEY CLUSTERED " & _
                    " (       [ID] ASC )WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, " & _
                    "IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY]" & _
                    " ) ON [PRIMARY]"
            myUpdate.CommandText = sSQL
            myUpdate.ExecuteNonQuery()
        Catch ex1 As Exception

        End Try

        ' The four defaults go in one batch with no existence check. On later runs the constraint
        ' names already exist and the error is discarded.
        Try
            sSQL = "ALTER TABLE [dbo].[PredefPoruke] ADD  CONSTRAINT [DF_PredefPoruke_Poruka]  " & _
                   "DEFAULT ('') FOR [Poruka] ; ALTER TABLE [dbo].[PredefPoruke] ADD  " & _
                   "CONSTRAINT [DF_PredefPoruke_Hrana]  DEFAULT ((0)) FOR [Hrana] ; " & _
                   "ALTER TABLE [dbo].[PredefPoruke] ADD  CONSTRAINT [DF_PredefPoruke_Pice]  " & _
                   "DEFAULT ((0)) FOR [Pice] ; ALTER TABLE [dbo].[PredefPoruke] ADD " & _
                   " CONSTRAINT [DF_PredefPoruke_Ostalo]  DEFAULT ((0)) FOR [Ostalo]"
            myUpdate.CommandText = sSQL
            myUpdate.ExecuteNonQuery()
        Catch ex As Exception

        End Try

    End Sub
    Sub TSDCU_Lokacije3(Optional ByVal myConnection As SqlConnection = Nothing)
        Dim sSQL As String = ""
        Dim myUpdate As New SqlClient.SqlCommand("", myConnection)

        myUpdate.CommandTimeout = 0
        Try
            ' Existing rows get '3'. A NOT NULL column can be added to a table that holds rows
            ' only because a default is supplied.
            sSQL = "IF NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'TSDCU_Lokacije' " & _
                   "AND COLUMN_NAME = 'TimeTODailyClosure') ALTER TABLE TSDCU_Lokacije " & _
                   "ADD TimeTODailyClosure [nvarchar](10) NOT NULL DEFAULT ('3')"
            myUpdate.CommandText = sSQL
            myUpdate.ExecuteNonQuery()
        Catch
        End Try

        Try
            ' Added in its own Try, so it is still added when the TimeTODailyClosure step fails.
            sSQL = "IF NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'TSDCU_Lokacije' " & _
                   "AND COLUMN_NAME = 'DailyClosure') ALTER TABLE TSDCU_Lokacije " & _
                   "ADD DailyClosure bit NOT NULL DEFAULT 0"
            myUpdate.CommandText = sSQL
            myUpdate.ExecuteNonQuery()
        Catch
        End Try

    End Sub
    Sub Popis(Optional ByVal myConnection As SqlConnection = Nothing)
        Dim sSQL As String = ""
        Dim myUpdate As New SqlClient.SqlCommand("", myConnection)

        myUpdate.CommandTimeout = 0
        Try
            ' numeric(18, 5) holds up to 13 integer digits and 5 decimals, for example
            ' 12345.67891. Existing archive rows get 0.
            sSQL = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'ZalihaArhiva' AND COLUMN_NAME = 'Popis') " & _
                   "ALTER TABLE ZalihaArhiva ADD " & _
                   "Popis [numeric](18, 5) NOT NULL DEFAULT 0"
            myUpdate.CommandText = sSQL
            myUpdate.ExecuteNonQuery()
        Catch
        End Try
        Try
            ' Zaliha is handled in its own Try, so it still gets Popis when the ZalihaArhiva
            ' change fails.
            sSQL = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'Zaliha' AND COLUMN_NAME = 'Popis') " & _
                   "ALTER TABLE Zaliha ADD " & _
                   "Popis [numeric](18, 5) NOT NULL DEFAULT 0"
            myUpdate.CommandText = sSQL
            myUpdate.ExecuteNonQuery()
        Catch
        End Try
    End Sub
    Sub Sortiranje(Optional ByVal myConnection As SqlConnection = Nothing)
        Dim sSQL As String = ""
        Dim myUpdate As New SqlClient.SqlCommand("", myConnection)

        myUpdate.CommandTimeout = 0

        Try
            ' The key covers every column, RB included. The same item can appear several times
            ' under one register and department if each row has a different RB, but fully
            ' identical rows are rejected.
            sSQL = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.TABLES WHERE " & _
                    "TABLE_NAME = 'Sortiranje' ) CREATE TABLE [dbo].[Sortiranje](" & _
                    "[MT] [int] NOT NULL," & _
                    "[BrBrivovik] [int] NOT NULL," & _
                    "[PodBrBrivovik] [int] NOT NULL," & _
                    "[Vrsta] [int] NOT NULL," & _
                    "[IDOdjela] [int] NOT NULL," & _
                    "[IDArtikla] [bigint] NOT NULL," & _
                    "[RB] [int] NOT NULL," & _
                    "CONSTRAINT [PK_Sortiranje] PRIMARY KEY CLUSTERED " & _
                    " ([MT] ASC,[BrBrivovik] ASC,[PodBrBrivovik] ASC,[Vrsta] ASC, [IDOdjela] ASC, [IDArtikla] ASC, " & _
                    "[RB] Asc ) WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, " & _
                    "IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY]" & _
                    " ) ON [PRIMARY]"
            myUpdate.CommandText = sSQL
            myUpdate.ExecuteNonQuery()
        Catch ex1 As Exception

        End Try

        ' These constraints have no existence check and fail on every run after the first. Each
        ' one has its own Try so that one failure does not skip the rest.
        Try
            sSQL = "ALTER TABLE [dbo].[Sortiranje] ADD  CONSTRAINT [DF_Sortiranje_MT]  DEFAULT ((0)) FOR [MT]"
            myUpdate.CommandText = sSQL
            myUpdate.ExecuteNonQuery()
        Catch ex As Exception

        End Try
        Try
            sSQL = "ALTER TABLE [dbo].[Sortiranje] ADD  CONSTRAINT [DF_Sortiranje_BrBrivovik]  DEFAULT ((0)) FOR [BrBrivovik]"
            myUpdate.CommandText = sSQL
            myUpdate.ExecuteNonQuery()
        Catch ex As Exception

        End Try

        Try
            sSQL = "ALTER TABLE [dbo].[Sortiranje] ADD  CONSTRAINT [DF_Sortiranje_PodBrBrivovik]  DEFAULT ((0)) FOR [PodBrBrivovik]"
            myUpdate.CommandText = sSQL
            myUpdate.ExecuteNonQuery()
        Catch ex As Exception

        End Try

        Try
            sSQL = "ALTER TABLE [dbo].[Sortiranje] ADD  CONSTRAINT [DF_Sortiranje_Vrsta]  DEFAULT ((0)) FOR [Vrsta]"
            myUpdate.CommandText = sSQL
            myUpdate.ExecuteNonQuery()
        Catch ex As Exception

        End Try

        Try
            sSQL = "ALTER TABLE [dbo].[Sortiranje] ADD  CONSTRAINT [DF_Sortiranje_IDOdjela]  DEFAULT ((0)) FOR [IDOdjela]"
            myUpdate.CommandText = sSQL
            myUpdate.ExecuteNonQuery()
        Catch ex As Exception

        End Try

        Try
            sSQL = "ALTER TABLE [dbo].[Sortiranje] ADD  CONSTRAINT [DF_Sortiranje_IDArtikla]  DEFAULT ((0)) FOR [IDArtikla]"
            myUpdate.CommandText = sSQL
            myUpdate.ExecuteNonQuery()
        Catch ex As Exception

        End Try
        Try
            sSQL = "ALTER TABLE [dbo].[Sortiranje] ADD  CONSTRAINT [DF_Sortiranje_RB]  DEFAULT ((0)) FOR [RB]"
            myUpdate.CommandText = sSQL
            myUpdate.ExecuteNonQuery()
        Catch ex As Exception

        End Try
        Try
            ' Existing Orderman rows get PodBrBrivovik 0.
            sSQL = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = " & _
                "'Orderman' AND COLUMN_NAME = 'PodBrBrivovik') " & _
                   "ALTER TABLE Orderman ADD " & _
                   "PodBrBrivovik int NOT NULL DEFAULT 0"
            myUpdate.CommandText = sSQL
            myUpdate.ExecuteNonQuery()
        Catch
        End Try
    End Sub
    Sub DROP_Z_LOG(Optional ByVal myConnection As SqlConnection = Nothing)
        Dim sSQL As String = ""
        Dim myUpdate As New SqlClient.SqlCommand("", myConnection)

        myUpdate.CommandTimeout = 0
        Try
            ' type 'U' limits the drop to a user table, so a view or other object named Z_log is
            ' left alone.
            sSQL = " IF  EXISTS (SELECT * FROM sys.objects " & _
                    "WHERE object_id = OBJECT_ID(N'[dbo].[Z_log]') AND type in (N'U')) " & _
                    "DROP TABLE [dbo].[Z_log]"
            myUpdate.CommandText = sSQL
            myUpdate.ExecuteNonQuery()
        Catch
        End Try
    End Sub
    ''' <summary>
    ''' Creates Z_log only when no table of that name exists, and an existing Z_log keeps its old
    ''' columns. A new layout takes effect only after DROP_Z_LOG removes the table, and that also
    ''' discards its rows.
    ''' </summary>
    Sub Z_LOG2(Optional ByVal myConnection As SqlConnection = Nothing)
        Dim sSQL As String = ""
        Dim myUpdate As New SqlClient.SqlCommand("", myConnection)

        myUpdate.CommandTimeout = 0

        Try
            ' The key is year, location, register and Z number. A second row with the same four
            ' values fails because IGNORE_DUP_KEY is OFF.
            sSQL = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.TABLES WHERE " & _
                    "TABLE_NAME = 'Z_log' ) CREATE TABLE [dbo].[Z_log](" & _
                    "[Godina] [int] NOT NULL," & _
                    "[MT] [int] NOT NULL," & _
                    "[Kasa] [int] NOT NULL," & _
                    "[Z] [int] NOT NULL," & _
                    "[IDOperatera] [int] NOT NULL," & _
                    "[Datum] [datetime] NOT NULL," & _
                    "[Vrsta] [int] NOT NULL," & _
                    "CONSTRAINT [PK_Z_log] PRIMARY KEY CLUSTERED " & _
                    "([Godina] ASC,[MT] ASC,[Kasa] ASC,[z] Asc )WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, " & _
                    "IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY]" & _
                    " ) ON [PRIMARY]"
            myUpdate.CommandText = sSQL
            myUpdate.ExecuteNonQuery()
        Catch ex1 As Exception

        End Try

        ' SQL Server converts '' to 0 for this int column, so a row inserted without an operator
        ' gets IDOperatera 0.
        Try
            sSQL = "ALTER TABLE [dbo].[Z_log] ADD  CONSTRAINT [DF_Z_LOG_IDOperatera1]  DEFAULT ('') FOR [IDOperatera]"
            myUpdate.CommandText = sSQL
            myUpdate.ExecuteNonQuery()
        Catch ex As Exception

        End Try

        ' 0 as a datetime default means 1900-01-01 00:00:00.
        Try
            sSQL = "ALTER TABLE [dbo].[Z_log] ADD  CONSTRAINT [DF_Z_LOG_Datum1]  DEFAULT ((0)) FOR [Datum]"
            myUpdate.CommandText = sSQL
            myUpdate.ExecuteNonQuery()
        Catch ex As Exception

        End Try

        Try
            sSQL = "ALTER TABLE [dbo].[Z_log] ADD  CONSTRAINT [DF_Z_LOG_Vrsta1]  DEFAULT ((0)) FOR [Vrsta]"
            myUpdate.CommandText = sSQL
            myUpdate.ExecuteNonQuery()
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Existing departments get Sort 0, so they all share the same sort value until one is set.
    ''' </summary>
    Sub SortOdjela(Optional ByVal myConnection As SqlConnection = Nothing)
        Dim sSQL As String = ""
        Dim myUpdate As New SqlClient.SqlCommand("", myConnection)

        myUpdate.CommandTimeout = 0
        Try
            sSQL = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = " & _
                "'Odjeli' AND COLUMN_NAME = 'Sort') " & _
                   "ALTER TABLE Odjeli ADD " & _
                   "Sort int NOT NULL DEFAULT 0"
            myUpdate.CommandText = sSQL
            myUpdate.ExecuteNonQuery()
        Catch
        End Try
    End Sub
    ''' <summary>
    ''' Adds Smjena to RacuniG and MprGlava. Existing rows get 0.
    ''' </summary>
    Sub Smjena(Optional ByVal myConnection As SqlConnection = Nothing)
        Dim sSQL As String = ""
        Dim myUpdate As New SqlClient.SqlCommand("", myConnection)

        myUpdate.CommandTimeout = 0
        Try
            ' The default constraint is named here, unlike the unnamed defaults elsewhere, which
            ' get names generated by the server.
            sSQL = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = " & _
               "'RacuniG' AND COLUMN_NAME = 'Smjena') " & _
                   "ALTER TABLE RacuniG ADD " & _
                   "Smjena int NOT NULL CONSTRAINT DF_RacuniG_Smjena  DEFAULT ((0))"
            myUpdate.CommandText = sSQL
            myUpdate.ExecuteNonQuery()
            ' Shares a Try with the RacuniG column. If that ALTER throws, MprGlava never gets
            ' Smjena on this run.
            sSQL = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = " & _
                 "'MprGlava' AND COLUMN_NAME = 'Smjena') " & _
                    "ALTER TABLE MprGlava ADD " & _
                    "Smjena int NOT NULL CONSTRAINT DF_MprGlava_Smjena  DEFAULT ((0))"
            myUpdate.CommandText = sSQL
            myUpdate.ExecuteNonQuery()
        Catch
        End Try
    End Sub
    Sub Artikli_Dodatno2(Optional ByVal myConnection As SqlConnection = Nothing)
        Dim sSQL As String = ""
        Dim myUpdate As New SqlClient.SqlCommand("", myConnection)

        myUpdate.CommandTimeout = 0

        Try
            ' Existing items get 0 for DozvoljenUnosCijeneUsluga.
            sSQL = "IF NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'Artikli_Dodatno' AND COLUMN_NAME = 'DozvoljenUnosCijeneUsluga') " & _
                   "ALTER TABLE Artikli_Dodatno ADD " & _
                   "DozvoljenUnosCijeneUsluga [bit] NOT NULL DEFAULT ((0))"
            myUpdate.CommandText = sSQL
            myUpdate.ExecuteNonQuery()
        Catch
        End Try

    End Sub
    Sub Racuni_Tecaj(Optional ByVal myConnection As SqlConnection = Nothing)
        Dim sSQL As String = ""
        Dim myUpdate As New SqlClient.SqlCommand("", myConnection)

        myUpdate.CommandTimeout = 0
        Try
            ' Tecaj has no existence check, so on every run after the first this CREATE throws and
            ' the catch skips the default batch below. The defaults are therefore added only on
            ' the run that creates the table.
            sSQL = "CREATE TABLE [dbo].[Tecaj]( " & _
                        "[NazivValute] [nvarchar](50) NOT NULL, " & _
                        "[Tecaj] [numeric](18, 6) NOT NULL, " & _
                        "[DatumOrg] [datetime] NOT NULL, " & _
                        "[UserOrg] [nvarchar](255) NOT NULL " & _
                    ") ON [PRIMARY]"
            myUpdate.CommandText = sSQL
            myUpdate.ExecuteNonQuery()

            ' Tecaj defaults to 1 and DatumOrg to 0, which is 1900-01-01.
            sSQL = "ALTER TABLE [dbo].[Tecaj] ADD  CONSTRAINT [DF_Tecaj_NazivValute]  DEFAULT ('') FOR [NazivValute]; " & _
                   "ALTER TABLE [dbo].[Tecaj] ADD  CONSTRAINT [DF_Tecaj_Tecaj]  DEFAULT ((1)) FOR [Tecaj]; " & _
                   "ALTER TABLE [dbo].[Tecaj] ADD  CONSTRAINT [DF_Tecaj_DatumOrg]  DEFAULT ((0)) FOR [DatumOrg]; " & _
                   "ALTER TABLE [dbo].[Tecaj] ADD  CONSTRAINT [DF_Tecaj_UserOrg]  DEFAULT ('') FOR [UserOrg]"
            myUpdate.CommandText = sSQL
            myUpdate.ExecuteNonQuery()

        Catch
        End Try

        Try
            ' numeric(18,6) keeps 6 decimals, for example 1.234567. Existing receipts get 1 and an
            ' empty DrugaValuta.
            sSQL = "IF NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'RacuniG' AND COLUMN_NAME = 'Tecaj') " & _
                   "ALTER TABLE RacuniG ADD " & _
                   "Tecaj [numeric](18,6) NOT NULL DEFAULT ((1))"
            myUpdate.CommandText = sSQL
            myUpdate.ExecuteNonQuery()
            ' Each later ALTER in this Try runs only if every earlier one succeeded. A failure on
            ' RacuniG.Tecaj skips both MPRGlava columns.
            sSQL = "IF NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'RacuniG' AND COLUMN_NAME = 'DrugaValuta') " & _
                   "ALTER TABLE RacuniG ADD " & _
                   "DrugaValuta [nvarchar](25) NOT NULL DEFAULT ('')"
            myUpdate.CommandText = sSQL
            myUpdate.ExecuteNonQuery()
            sSQL = "IF NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'MPRGlava' AND COLUMN_NAME = 'Tecaj') " & _
                   "ALTER TABLE MPRGlava ADD " & _
                   "Tecaj [numeric](18,6) NOT NULL DEFAULT ((1))"
            myUpdate.CommandText = sSQL
            myUpdate.ExecuteNonQuery()
            sSQL = "IF NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'MPRGlava' AND COLUMN_NAME = 'DrugaValuta') " & _
                   "ALTER TABLE MPRGlava ADD " & _
                   "DrugaValuta [nvarchar](25) NOT NULL DEFAULT ('')"
            myUpdate.CommandText = sSQL
            myUpdate.ExecuteNonQuery()
        Catch
        End Try
    End Sub
    Sub TSDCU_Lokacije2(Optional ByVal myConnection As SqlConnection = Nothing)
        Dim sSQL As String = ""
        Dim myUpdate As New SqlClient.SqlCommand("", myConnection)

        myUpdate.CommandTimeout = 0
        Try
            ' Stored as text of at most 10 characters, and existing rows get '17,0,0'. Shares a
            ' Try with Push, so Push is added only if this step does not throw.
            sSQL = "IF NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'TSDCU_Lokacije' " & _
                   "AND COLUMN_NAME = 'TimeTOUpdate') ALTER TABLE TSDCU_Lokacije " & _
                   "ADD TimeTOUpdate [nvarchar](10) NOT NULL DEFAULT ('17,0,0')"
            myUpdate.CommandText = sSQL
            myUpdate.ExecuteNonQuery()

            sSQL = "IF NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'TSDCU_Lokacije' AND COLUMN_NAME = 'Push') " & _
                   "ALTER TABLE TSDCU_Lokacije ADD " & _
                   "Push [bit] NOT NULL DEFAULT ((0))"
            myUpdate.CommandText = sSQL
            myUpdate.ExecuteNonQuery()

        Catch
        End Try
    End Sub
    Sub MT2(Optional ByVal myConnection As SqlConnection = Nothing)
        Dim sSQL As String = ""
        Dim myUpdate As New SqlClient.SqlCommand("", myConnection)

        myUpdate.CommandTimeout = 0
        Try
            ' All five MT columns share one Try, so a failure on one skips every column after it.
            ' Existing rows get empty strings and Port 0.
            sSQL = "IF NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'MT' AND COLUMN_NAME = 'Server') ALTER TABLE MT ADD Server [nvarchar](100) NOT NULL DEFAULT ('')"
            myUpdate.CommandText = sSQL
            myUpdate.ExecuteNonQuery()
            sSQL = "IF NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'MT' AND COLUMN_NAME = 'Baza') ALTER TABLE MT ADD Baza [nvarchar](100) NOT NULL DEFAULT ('')"
            myUpdate.CommandText = sSQL
            myUpdate.ExecuteNonQuery()
            sSQL = "IF NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'MT' AND COLUMN_NAME = 'KorisnickoIme') ALTER TABLE MT ADD KorisnickoIme [nvarchar](100) NOT NULL DEFAULT ('')"
            myUpdate.CommandText = sSQL
            myUpdate.ExecuteNonQuery()
            sSQL = "IF NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'MT' AND COLUMN_NAME = 'Lozinka') ALTER TABLE MT ADD Lozinka [nvarchar](100) NOT NULL DEFAULT ('')"
            myUpdate.CommandText = sSQL
            myUpdate.ExecuteNonQuery()
            sSQL = "IF NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'MT' AND COLUMN_NAME = 'Port') ALTER TABLE MT ADD Port [int] NOT NULL DEFAULT ((0))"
            myUpdate.CommandText = sSQL
            myUpdate.ExecuteNonQuery()
        Catch
        End Try
    End Sub


End Module
