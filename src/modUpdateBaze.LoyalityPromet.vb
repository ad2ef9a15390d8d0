' Brings a SQL Server schema up to date: each public method adds columns, creates tables, rebuilds
' a key or fixes rows. Each method builds one SqlCommand on the given connection and on the
' module-level mTransaction, then reuses it by replacing CommandText before each execute. Most
' statements check INFORMATION_SCHEMA first, so calling a method again skips what already exists.
' Unguarded CREATE TABLE statements instead fail on repeat calls, and an empty Catch discards the
' error. Separate Try blocks keep one step's failure from stopping the next group, while
' statements sharing a Try stop at the first one that throws.
Imports System.Data.SqlClient
Imports DevExpress.XtraEditors
Partial Module modUpdateBaze

    ''' <summary>
    ''' Adds DatumOtklj and UserOtklj to ProizvodnjaG, each only when INFORMATION_SCHEMA.COLUMNS
    ''' lacks it, so a second call changes nothing. Each ALTER has its own Try, so a failure on the
    ''' first column still lets the second be attempted.
    ''' </summary>
    Public Sub DatumOtkljUserOtkljProizvodnja(Optional ByVal myConnection As System.Data.SqlClient.SqlConnection = Nothing)
        Dim sSQL As String = "", mySQLUpdate As SqlCommand
        ' The command joins whatever transaction mTransaction holds on this connection. If
        ' myConnection is left as Nothing, ExecuteNonQuery throws, the empty Catch hides it, and
        ' no column is added.
        mySQLUpdate = New SqlCommand("", myConnection, mTransaction)
        ' Zero removes the ADO.NET time limit. Adding a NOT NULL column with a default fills every
        ' existing row, which can take long on a large table.
        mySQLUpdate.CommandTimeout = 0
        Try
            ' NOT NULL is allowed on a populated table only because of the DEFAULT. For datetime,
            ' the value 0 converts to the SQL Server base date 1900-01-01, and every existing row
            ' receives that date.
            sSQL = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'ProizvodnjaG' AND COLUMN_NAME = 'DatumOtklj') " & _
                     " ALTER TABLE ProizvodnjaG ADD DatumOtklj datetime NOT NULL DEFAULT (0)"
            mySQLUpdate.CommandText = sSQL
            mySQLUpdate.ExecuteNonQuery()
        Catch ex As Exception

        End Try
        Try
            ' Existing rows get an empty string, so readers of UserOtklj never see NULL.
            sSQL = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'ProizvodnjaG' AND COLUMN_NAME = 'UserOtklj') " & _
                     " ALTER TABLE ProizvodnjaG ADD UserOtklj nvarchar(255) NOT NULL DEFAULT ('')"
            mySQLUpdate.CommandText = sSQL
            mySQLUpdate.ExecuteNonQuery()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Adds three PovratG columns, each guarded and in its own Try, so columns already present are
    ''' skipped and the others are still added.
    ''' </summary>
    Public Sub OdjavaKonsignacijeProdaja(Optional ByVal myConnection As System.Data.SqlClient.SqlConnection = Nothing)
        Dim sSQL As String = "", mySQLUpdate As SqlCommand
        mySQLUpdate = New SqlCommand("", myConnection, mTransaction)
        mySQLUpdate.CommandTimeout = 0
        Try
            ' Every existing PovratG row starts with OdjavaProdaje = 0.
            sSQL = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'PovratG' AND COLUMN_NAME = 'OdjavaProdaje') " & _
                     " ALTER TABLE PovratG ADD OdjavaProdaje bit NOT NULL DEFAULT (0)"
            mySQLUpdate.CommandText = sSQL
            mySQLUpdate.ExecuteNonQuery()
        Catch ex As Exception

        End Try
        Try
            ' Both period bounds default to datetime 0, the base date, so an existing row has Od
            ' equal to Do until other code sets them.
            sSQL = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'PovratG' AND COLUMN_NAME = 'PeriodOdjaveProdajeOd') " & _
                     " ALTER TABLE PovratG ADD PeriodOdjaveProdajeOd datetime NOT NULL DEFAULT (0)"
            mySQLUpdate.CommandText = sSQL
            mySQLUpdate.ExecuteNonQuery()
        Catch ex As Exception

        End Try
        Try
            sSQL = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'PovratG' AND COLUMN_NAME = 'PeriodOdjaveProdajeDo') " & _
                     " ALTER TABLE PovratG ADD PeriodOdjaveProdajeDo datetime NOT NULL DEFAULT (0)"
            mySQLUpdate.CommandText = sSQL
            mySQLUpdate.ExecuteNonQuery()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' A one-off data correction rather than a schema change.
    ''' </summary>
    Public Sub PPDA_NE(Optional ByVal myConnection As System.Data.SqlClient.SqlConnection = Nothing)
        Dim sSQL As String = "", mySQLUpdate As SqlCommand
        mySQLUpdate = New SqlCommand("", myConnection, mTransaction)
        mySQLUpdate.CommandTimeout = 0
        Try
            ' Clears ppda only on rows where pp is 0. After one run no row matches, so repeating
            ' the statement updates zero rows.
            mySQLUpdate.CommandText = "update artikli set ppda=0 where ppda=1 and pp=0"
            mySQLUpdate.ExecuteNonQuery()
        Catch ex As Exception
            ' This is the only method that reports a failure to the user; the message quotes the
            ' failed statement.
            XtraMessageBox.Show("GREŠKA PRI ( update artikli set ppda=0 where ppda=1 and pp=0 ).", "UPDATE DB", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Creates LoyalityGratis and adds the Gratis and nGratis columns to CjenikLoyality.
    ''' </summary>
    Public Sub LoyalityGratis(Optional ByVal myConnection As System.Data.SqlClient.SqlConnection = Nothing)
        Dim sSQL As String = "", mySQLUpdate As SqlCommand
        mySQLUpdate = New SqlCommand("", myConnection, mTransaction)
        mySQLUpdate.CommandTimeout = 0
        Try
            ' There is no existence guard. Once LoyalityGratis exists, this CREATE fails and the
            ' Catch hides it, which is why the column adds sit in a separate Try. The table has no
            ' key or unique constraint, so identical rows can be stored.
            sSQL = " CREATE TABLE [dbo].[LoyalityGratis](" & _
                " [Kartica] [nvarchar](100) NOT NULL," & _
                " [MT] [bigint] NOT NULL," & _
                " [Datum] [datetime] NOT NULL," & _
                " [Operater] [int] NOT NULL," & _
                " [IDArtikla] [bigint] NOT NULL," & _
                " [Gratis] [bit] NOT NULL," & _
                " [nGratis] [int] NOT NULL" & _
                " ) ON [PRIMARY]"
            mySQLUpdate.CommandText = sSQL
            mySQLUpdate.ExecuteNonQuery()
        Catch ex As Exception

        End Try
        ' Gratis and nGratis share one Try, so if the first ALTER throws, nGratis is not
        ' attempted. On a later call the guard skips Gratis and nGratis is added.
        Try
            sSQL = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'CjenikLoyality' AND COLUMN_NAME = 'Gratis') " & _
                     " ALTER TABLE CjenikLoyality ADD Gratis bit NOT NULL DEFAULT 0"
            mySQLUpdate.CommandText = sSQL
            mySQLUpdate.ExecuteNonQuery()
            sSQL = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'CjenikLoyality' AND COLUMN_NAME = 'nGratis') " & _
                     " ALTER TABLE CjenikLoyality ADD nGratis int NOT NULL DEFAULT 0"
            mySQLUpdate.CommandText = sSQL
            mySQLUpdate.ExecuteNonQuery()
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Adds Iban and Swift text columns to Config, with existing rows getting empty strings.
    ''' </summary>
    Public Sub IbanSwift(Optional ByVal myConnection As System.Data.SqlClient.SqlConnection = Nothing)
        Dim sSQL As String = "", mySQLUpdate As SqlCommand
        mySQLUpdate = New SqlCommand("", myConnection, mTransaction)
        mySQLUpdate.CommandTimeout = 0
        Try
            ' Both ALTERs share one Try, so a failure adding Iban leaves Swift unadded until a
            ' later call. The guards then skip whichever column already exists.
            sSQL = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'Config' AND COLUMN_NAME = 'Iban') " & _
                   " ALTER TABLE Config ADD Iban nvarchar(100) NOT NULL DEFAULT ('')"
            mySQLUpdate.CommandText = sSQL
            mySQLUpdate.ExecuteNonQuery()
            sSQL = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'Config' AND COLUMN_NAME = 'Swift') " & _
                   " ALTER TABLE Config ADD Swift nvarchar(100) NOT NULL DEFAULT ('')"
            mySQLUpdate.CommandText = sSQL
            mySQLUpdate.ExecuteNonQuery()
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Creates PovratPoreza once, keyed on MT and IDRacuna.
    ''' </summary>
    Public Sub PovratPoreza(Optional ByVal myConnection As System.Data.SqlClient.SqlConnection = Nothing)
        Dim sSQL As String = "", mySQLUpdate As SqlCommand
        mySQLUpdate = New SqlCommand("", myConnection, mTransaction)
        mySQLUpdate.CommandTimeout = 0
        Try
            ' The guard queries INFORMATION_SCHEMA.COLUMNS rather than TABLES. That view has a row
            ' for each column of an existing table, so any row for PovratPoreza means the table
            ' exists and CREATE is skipped. The clustered key allows one row per MT and IDRacuna
            ' pair, and because IGNORE_DUP_KEY is OFF, a second insert of the same pair raises an
            ' error.
            sSQL = "IF NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'PovratPoreza') CREATE TABLE [dbo].[PovratPoreza](" & _
                    "[MT] [int] NOT NULL," & _
                    "[Kasa] [int] NULL," & _
                    "[IDRacuna] [bigint] NOT NULL," & _
                    "[Godina] [int] NULL," & _
                    "[RBPovrata] [int] NULL," & _
                    "[Z] [int] NULL," & _
                    "[Datum] [datetime] NULL," & _
                    "[IznosPovrata] [numeric](18, 2) NULL," & _
                    "[Operater] [int] NULL," & _
                    "[Napomena] [nvarchar](100) NULL," & _
                    "CONSTRAINT [PK_PovratPoreza] PRIMARY KEY CLUSTERED " & _
    " " & _
                    "([MT] ASC, " & _
                    "[IDRacuna] Asc  " & _
                    ")WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY]" & _
                    " ) ON [PRIMARY]"

            mySQLUpdate.CommandText = sSQL
            mySQLUpdate.ExecuteNonQuery()
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Adds SkupljaBodove to LoyalityCard and creates LoyalityPostavkeBodovi.
    ''' </summary>
    Public Sub LoyalityCardBodovi(Optional ByVal myConnection As System.Data.SqlClient.SqlConnection = Nothing)
        Dim sSQL As String = "", mySQLUpdate As SqlCommand
        mySQLUpdate = New SqlCommand("", myConnection, mTransaction)
        mySQLUpdate.CommandTimeout = 0
        Try
            ' Its own Try keeps this column add independent of the CREATE below, which fails on
            ' every call after the first.
            sSQL = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'LoyalityCard' AND COLUMN_NAME = 'SkupljaBodove') " & _
                    " ALTER TABLE LoyalityCard ADD SkupljaBodove bit NOT NULL DEFAULT ((0))"
            mySQLUpdate.CommandText = sSQL
            mySQLUpdate.ExecuteNonQuery()
        Catch ex As Exception

        End Try
        Try
            ' This CREATE is unguarded. ID is IDENTITY(1,1) and the clustered key, so rows are
            ' numbered 1, 2, 3 and so on, and inserts omit ID unless IDENTITY_INSERT is on.
            sSQL = " CREATE TABLE [dbo].[LoyalityPostavkeBodovi](" & _
                    " [ID] [bigint] IDENTITY(1,1) NOT NULL," & _
                    " [Kartica] [nvarchar](100) NOT NULL," & _
                    " [BodUlaz] [int] NOT NULL," & _
                    " [BodIzlaz] [int] NOT NULL," & _
                    " [MinPotrosnja] [int] NOT NULL," & _
                    " [VrijediOd] [datetime] NOT NULL," & _
                    " [VrijediDo] [datetime] NOT NULL," & _
                    " CONSTRAINT [PK_LoyalityPostavkeBodovi] PRIMARY KEY CLUSTERED " & _
    " " & _
                    "( [ID] ASC )WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY] )" & _
                     " ON [PRIMARY]"
            mySQLUpdate.CommandText = sSQL
            mySQLUpdate.ExecuteNonQuery()
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Replaces the Placanja primary key with a clustered key over MT, Godina, Ura, Broj, RB and
    ''' VrstaDokumenta.
    ''' </summary>
    Public Sub PlacanjaIndexi(Optional ByVal myConnection As System.Data.SqlClient.SqlConnection = Nothing)
        Dim sSQL As String = "", mySQLUpdate As SqlCommand
        mySQLUpdate = New SqlCommand("", myConnection, mTransaction)
        mySQLUpdate.CommandTimeout = 0
        Try
            ' The guard lets the drop be skipped when no PK_Placanja exists, so the add below
            ' still runs. The drop is also skipped when a key column is nullable or a
            ' combination of the six columns repeats, so the old key stays in place.
            sSQL = " IF  EXISTS (SELECT * FROM sys.indexes WHERE object_id = OBJECT_ID(N'[dbo].[Placanja]') AND name = N'PK_Placanja')" & _
                    " AND NOT EXISTS (SELECT * FROM sys.columns WHERE object_id = OBJECT_ID(N'[dbo].[Placanja]') AND is_nullable = 1" & _
                    " AND name IN (N'MT', N'Godina', N'Ura', N'Broj', N'RB', N'VrstaDokumenta'))" & _
                    " AND NOT EXISTS (SELECT 1 FROM [dbo].[Placanja] GROUP BY [MT], [Godina], [Ura], [Broj], [RB], [VrstaDokumenta] HAVING COUNT(*) > 1)" & _
                    " ALTER TABLE [dbo].[Placanja] DROP CONSTRAINT [PK_Placanja]"
            ' The guard does not compare the current key's columns. When PK_Placanja already
            ' covers these six columns, every call still drops it and rebuilds it below. Because
            ' the drop and the add share one Try, an exception from the drop means the add is
            ' never attempted.
            mySQLUpdate.CommandText = sSQL
            mySQLUpdate.ExecuteNonQuery()
            ' Adding the key needs all six columns NOT NULL and every combination unique. When
            ' they are not, the drop above was skipped, so the add fails against the existing
            ' key and the error is hidden.
            sSQL = " ALTER TABLE [dbo].[Placanja] ADD  CONSTRAINT [PK_Placanja] PRIMARY KEY CLUSTERED " & _
                    "( [MT] ASC," & _
                    " [Godina] ASC," & _
                    " [Ura] ASC," & _
                    " [Broj] ASC," & _
                    " [RB] ASC," & _
                    " [VrstaDokumenta] ASC" & _
                    " )WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, SORT_IN_TEMPDB = OFF, IGNORE_DUP_KEY = OFF, ONLINE = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY]"

            ' Example: two rows share MT 1, Godina 5, Ura 2, Broj 10, RB 1 and the same
            ' VrstaDokumenta. COUNT is 2, so the drop was skipped and this ADD fails because the
            ' name PK_Placanja is still taken. With all combinations distinct and no nullable key
            ' column, the old key is gone and this creates the new one. A zero timeout matters
            ' here because building a clustered key rewrites the whole table.
            mySQLUpdate.CommandText = sSQL
            mySQLUpdate.ExecuteNonQuery()
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Creates the loyalty turnover tables (header, items, point totals, used points) and then
    ''' widens the header and item tables. The column adds come last because they need both turnover
    ''' tables to exist.
    ''' </summary>
    Public Sub Loyality_Promet(Optional ByVal myConnection As System.Data.SqlClient.SqlConnection = Nothing)
        Dim sSQL As String = "", mySQLUpdate As SqlCommand
        mySQLUpdate = New SqlCommand("", myConnection, mTransaction)
        mySQLUpdate.CommandTimeout = 0
        Try
            ' ID has no IDENTITY, so whoever inserts header rows supplies the value.
            sSQL = " IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.TABLES WHERE TABLE_NAME = 'LoyalityPrometG' ) " & _
                    " CREATE TABLE [dbo].[LoyalityPrometG](" & _
                    " [ID] [bigint] NOT NULL," & _
                    " [Kartica] [nvarchar](100) NOT NULL," & _
                    " [MT] [bigint] NOT NULL," & _
                    " [Datum] [datetime] NOT NULL," & _
                    " [Operater] [int] NOT NULL," & _
                    " CONSTRAINT [PK_LoyalityPrometG] PRIMARY KEY CLUSTERED " & _
            " " & _
                    "( " & vbTab & "[ID] ASC )WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY]" & _
                    " ) ON [PRIMARY]"
            mySQLUpdate.CommandText = sSQL
            mySQLUpdate.ExecuteNonQuery()
            ' This shares the Try with LoyalityPrometG; both CREATEs run only for a missing table,
            ' so a later run creates it when LoyalityPrometG already exists. It has no key.
            sSQL = " IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.TABLES WHERE TABLE_NAME = 'LoyalityPrometS' ) " & _
                    " CREATE TABLE [dbo].[LoyalityPrometS](" & _
                    " [ID] [bigint] NOT NULL," & _
                    " [IDArtikla] [bigint] NOT NULL," & _
                    " [Kolicina] [numeric](18, 3) NOT NULL," & _
                    " [MPC] [numeric](18, 2) NOT NULL," & _
                    " [Popust] [numeric](18, 2) NOT NULL" & _
                     " ) ON [PRIMARY]"
            ' Kolicina keeps three decimals, while MPC and Popust keep two.
            mySQLUpdate.CommandText = sSQL
            mySQLUpdate.ExecuteNonQuery()
        Catch ex As Exception

        End Try
        Try
            ' This CREATE is unguarded. LoyalityBodovi has no key, so nothing stops two total rows
            ' for the same Kartica and MT.
            sSQL = " CREATE TABLE [dbo].[LoyalityBodovi](" & _
                   " [Kartica] [nvarchar](100) NOT NULL," & _
                   " [MT] [bigint] NOT NULL," & _
                   " [UkupnoBodova] [bigint] NOT NULL" & _
                   " ) ON [PRIMARY]"
            mySQLUpdate.CommandText = sSQL
            mySQLUpdate.ExecuteNonQuery()
            ' The defaults run in the same Try right after CREATE. On later calls the failed
            ' CREATE skips them, so the fixed constraint names are never added twice. Two ALTERs
            ' go in one batch, separated by a semicolon.
            sSQL = " ALTER TABLE [dbo].[LoyalityBodovi] ADD  CONSTRAINT [DF_LoyalityBodovi_Kartica]  DEFAULT ('') FOR [Kartica] ;" & _
                   " ALTER TABLE [dbo].[LoyalityBodovi] ADD  CONSTRAINT [DF_LoyalityBodovi_UkupnoBodova]  DEFAULT ((0)) FOR [UkupnoBodova]"
            mySQLUpdate.CommandText = sSQL
            mySQLUpdate.ExecuteNonQuery()
        Catch ex As Exception

        End Try
        Try
            ' This CREATE is unguarded and the table has no key. From the second call on, it fails
            ' and the Catch discards the error.
            sSQL = " CREATE TABLE [dbo].[LoyalityIskoristeniBodovi](" & _
                     " [Kartica] [nvarchar](100) NOT NULL," & _
                     " [MT] [bigint] NOT NULL," & _
                     " [DatumKoristenjaBodova] [datetime] NOT NULL," & _
                     " [IskoristenoBodova] [int] NOT NULL," & _
                     " [OperaterKoristenja] [int] NOT NULL" & _
                     " ) ON [PRIMARY]"
            mySQLUpdate.CommandText = sSQL
            mySQLUpdate.ExecuteNonQuery()
        Catch ex As Exception

        End Try
        Try
            ' All these column adds share one Try. If LoyalityPrometG or LoyalityPrometS is
            ' missing, its ALTER throws and every later add in the block is skipped. Because each
            ' add is guarded, a later call skips the columns already present and resumes at the
            ' first one that failed.
            sSQL = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'LoyalityPrometG' AND COLUMN_NAME = 'Popust') " & _
                    " ALTER TABLE LoyalityPrometG ADD Popust numeric(18,2) NOT NULL DEFAULT ((0))"
            mySQLUpdate.CommandText = sSQL
            mySQLUpdate.ExecuteNonQuery()
            ' Five numbered pairs follow, OpcijaIDGrupeN and OpcijaIDN for N from 1 to 5, each an
            ' int that defaults to 0 on existing item rows.
            sSQL = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'LoyalityPrometS' AND COLUMN_NAME = 'OpcijaIDGrupe1') " & _
                    " ALTER TABLE LoyalityPrometS ADD OpcijaIDGrupe1 int NOT NULL DEFAULT ((0))"
            mySQLUpdate.CommandText = sSQL
            mySQLUpdate.ExecuteNonQuery()
            sSQL = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'LoyalityPrometS' AND COLUMN_NAME = 'OpcijaID1') " & _
                    " ALTER TABLE LoyalityPrometS ADD OpcijaID1 int NOT NULL DEFAULT ((0))"
            mySQLUpdate.CommandText = sSQL
            mySQLUpdate.ExecuteNonQuery()
            sSQL = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'LoyalityPrometS' AND COLUMN_NAME = 'OpcijaIDGrupe2') " & _
                    " ALTER TABLE LoyalityPrometS ADD OpcijaIDGrupe2 int NOT NULL DEFAULT ((0))"
            mySQLUpdate.CommandText = sSQL
            mySQLUpdate.ExecuteNonQuery()
            sSQL = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'LoyalityPrometS' AND COLUMN_NAME = 'OpcijaID2') " & _
                    " ALTER TABLE LoyalityPrometS ADD OpcijaID2 int NOT NULL DEFAULT ((0))"
            mySQLUpdate.CommandText = sSQL
            mySQLUpdate.ExecuteNonQuery()
            sSQL = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'LoyalityPrometS' AND COLUMN_NAME = 'OpcijaIDGrupe3') " & _
                    " ALTER TABLE LoyalityPrometS ADD OpcijaIDGrupe3 int NOT NULL DEFAULT ((0))"
            mySQLUpdate.CommandText = sSQL
            mySQLUpdate.ExecuteNonQuery()
            sSQL = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'LoyalityPrometS' AND COLUMN_NAME = 'OpcijaID3') " & _
                    " ALTER TABLE LoyalityPrometS ADD OpcijaID3 int NOT NULL DEFAULT ((0))"
            mySQLUpdate.CommandText = sSQL
            mySQLUpdate.ExecuteNonQuery()
            sSQL = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'LoyalityPrometS' AND COLUMN_NAME = 'OpcijaIDGrupe4') " & _
                    " ALTER TABLE LoyalityPrometS ADD OpcijaIDGrupe4 int NOT NULL DEFAULT ((0))"
            mySQLUpdate.CommandText = sSQL
            mySQLUpdate.ExecuteNonQuery()
            sSQL = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'LoyalityPrometS' AND COLUMN_NAME = 'OpcijaID4') " & _
                    " ALTER TABLE LoyalityPrometS ADD OpcijaID4 int NOT NULL DEFAULT ((0))"
            mySQLUpdate.CommandText = sSQL
            mySQLUpdate.ExecuteNonQuery()
            sSQL = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'LoyalityPrometS' AND COLUMN_NAME = 'OpcijaIDGrupe5') " & _
                    " ALTER TABLE LoyalityPrometS ADD OpcijaIDGrupe5 int NOT NULL DEFAULT ((0))"
            mySQLUpdate.CommandText = sSQL
            mySQLUpdate.ExecuteNonQuery()
            sSQL = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'LoyalityPrometS' AND COLUMN_NAME = 'OpcijaID5') " & _
                    " ALTER TABLE LoyalityPrometS ADD OpcijaID5 int NOT NULL DEFAULT ((0))"
            mySQLUpdate.CommandText = sSQL
            mySQLUpdate.ExecuteNonQuery()
            ' Ambalaza and Iznos use numeric(18,2), the same scale as MPC and Popust, and existing
            ' rows start at 0.
            sSQL = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'LoyalityPrometS' AND COLUMN_NAME = 'Ambalaza') " & _
                    " ALTER TABLE LoyalityPrometS ADD Ambalaza numeric(18,2) NOT NULL DEFAULT ((0))"
            mySQLUpdate.CommandText = sSQL
            mySQLUpdate.ExecuteNonQuery()
            sSQL = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'LoyalityPrometS' AND COLUMN_NAME = 'Iznos') " & _
                    " ALTER TABLE LoyalityPrometS ADD Iznos numeric(18,2) NOT NULL DEFAULT ((0))"
            mySQLUpdate.CommandText = sSQL
            mySQLUpdate.ExecuteNonQuery()
        Catch ex As Exception

        End Try
    End Sub

End Module
