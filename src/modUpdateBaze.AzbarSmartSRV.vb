' Upgrades a SQL Server database schema in place. Each private Sub sends one or more T-SQL batches
' that create a table, add a column or rebind a default, and INFORMATION_SCHEMA lookups make a
' repeated run skip most of the work already done. Every Sub builds its SqlCommand on the caller's
' connection and the shared mTransaction, so all steps join whatever transaction that field holds.
' Errors are caught and discarded, so a failing step leaves the schema as it was and the caller is
' never told. AzurirajLoyKorisnici reads LoyalityCard and LoyalityCardOwner and needs
' LoyalityCard.KorisnikID, none of which are created here, to already exist.
Imports SmartOffice.modSQL
Imports SmartOffice.modSmartOffice
Imports ADODB
Imports System.Data.SqlClient
Imports System.Data.SqlServerCe
Imports System.Linq
Imports System.ServiceModel
Imports System.ServiceModel.Description

Partial Friend Module modUpdateBaze



    ''' <summary>
    ''' Creates the AzbarSN table if it is missing, then binds named defaults to its columns in a
    ''' second command. The CREATE is guarded but the ALTER batch is not, so where the constraints
    ''' already exist the second batch raises an error that the empty Catch absorbs, and the table
    ''' is left untouched. If myConnection is Nothing, ExecuteNonQuery throws and the Sub silently
    ''' does nothing.
    ''' </summary>
    Private Sub AzbarSN(Optional ByVal myConnection As SqlConnection = Nothing)
        Dim SQL As String = ""
        ' Passing mTransaction ties the command to the caller's transaction. When it is Nothing,
        ' the command runs outside any transaction. When it belongs to another connection,
        ' ExecuteNonQuery throws and the Catch skips the step.
        Dim myCommand As SqlCommand = New SqlCommand("", myConnection, mTransaction)
        ' Zero removes the client-side time limit, so a DDL statement on a large table waits as
        ' long as the server needs instead of failing after the default 30 seconds.
        myCommand.CommandTimeout = 0
        Try
            ' Only TABLE_NAME is matched, so a table of this name in any schema counts as existing
            ' and the CREATE is skipped. ID is an identity starting at 1 with step 1 and is the
            ' clustered primary key.
            SQL = " IF NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.TABLES WHERE TABLE_NAME = 'AzbarSN' ) " & _
                                " CREATE TABLE [dbo].[AzbarSN](" & _
                                " 	[ID] [bigint] IDENTITY(1,1) NOT NULL," & _
                                " 	[MT] [int] NOT NULL," & _
                                " 	[Kasa] [int] NOT NULL," & _
                                " 	[Port] [int] NOT NULL," & _
                                " 	[Datum] [datetime] NOT NULL," & _
                                " 	[IDArtikla] [bigint] NOT NULL," & _
                                " 	[azNlu] [int] NOT NULL," & _
                                " 	[azSize] [int] NOT NULL," & _
                                " 	[Status] [nvarchar](255) NOT NULL," & _
                                " 	[Istoceno] [bit] NOT NULL, " & _
                                " CONSTRAINT [PK_Azbar] PRIMARY KEY CLUSTERED " & _
                                " ( " & _
                                " 	[ID] ASC" & _
                                " )WITH (PAD_INDEX = OFF, STATISTICS_NORECOMPUTE = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS = ON, ALLOW_PAGE_LOCKS = ON) ON [PRIMARY]" & _
                                " ) ON [PRIMARY]"

            myCommand.CommandText = SQL
            myCommand.ExecuteNonQuery()

            ' DEFAULT ((0)) on the datetime Datum converts to 1900-01-01 00:00, while azNlu and
            ' azSize default to -1 rather than 0. All nine statements run as one batch, and each
            ' constraint name must be unique in the database, which is why a second run errors
            ' here.
            SQL = " ALTER TABLE [dbo].[AzbarSN] ADD  CONSTRAINT [DF_Azbar_MT]  DEFAULT ((0)) FOR [MT];" & _
                                  " ALTER TABLE [dbo].[AzbarSN] ADD  CONSTRAINT [DF_Azbar_Kasa]  DEFAULT ((0)) FOR [Kasa];" & _
                                  " ALTER TABLE [dbo].[AzbarSN] ADD  CONSTRAINT [DF_AzbarS_Port]  DEFAULT ((0)) FOR [Port];" & _
                                  " ALTER TABLE [dbo].[AzbarSN] ADD  CONSTRAINT [DF_Azbar_Datum]  DEFAULT ((0)) FOR [Datum];" & _
                                  " ALTER TABLE [dbo].[AzbarSN] ADD  CONSTRAINT [DF_Azbar_IDArtikla]  DEFAULT ((0)) FOR [IDArtikla];" & _
                                  " ALTER TABLE [dbo].[AzbarSN] ADD  CONSTRAINT [DF_Azbar_azNlu]  DEFAULT ((-1)) FOR [azNlu];" & _
                                  " ALTER TABLE [dbo].[AzbarSN] ADD  CONSTRAINT [DF_Azbar_azSize]  DEFAULT ((-1)) FOR [azSize];" & _
                                  " ALTER TABLE [dbo].[AzbarSN] ADD  CONSTRAINT [DF_Azbar_Status]  DEFAULT ('') FOR [Status];" & _
                                  " ALTER TABLE [dbo].[AzbarSN] ADD  CONSTRAINT [DF_AzbarSN_Istoceno]  DEFAULT ((0)) FOR [Istoceno]"


            ' Runs only after the CREATE command has returned, so the ALTERs find the table that
            ' was just created.
            myCommand.CommandText = SQL
            myCommand.ExecuteNonQuery()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Creates Artikli_Azbar with every default declared inline, so one guarded statement builds
    ''' the whole table and a repeated call does nothing.
    ''' </summary>
    Private Sub Artikli_Azbar(Optional ByVal myConnection As SqlConnection = Nothing)
        Dim SQL As String = ""
        Dim myCommand As SqlCommand = New SqlCommand("", myConnection, mTransaction)
        myCommand.CommandTimeout = 0
        Try
            ' The primary key allows one row per IDArtikla for each MT, Kasa and Port.
            ' IX_Artikli_Azbar forbids two rows on the same MT, Kasa and Port from sharing an
            ' azNlu and azSize pair. For example, two articles inserted for MT 1, Kasa 1, Port 0
            ' that both take the defaults -1 and -1 would collide on the unique constraint, so
            ' callers must supply distinct pairs.
            SQL = " IF NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.TABLES WHERE TABLE_NAME = 'Artikli_Azbar' ) " & _
                                " CREATE TABLE [dbo].[Artikli_Azbar](" & _
                                " 	[MT] [int] NOT NULL CONSTRAINT [DF_Artikli_Azbar_MT]  DEFAULT ((0))," & _
                                " 	[Kasa] [int] NOT NULL CONSTRAINT [DF_Artikli_Azbar_Kasa]  DEFAULT ((0))," & _
                                " 	[Port] [int] NOT NULL CONSTRAINT [DF_Artikli_Azbar_Port]  DEFAULT ((0))," & _
                                " 	[IDArtikla] [bigint] NOT NULL CONSTRAINT [DF_Artikli_Azbar_IDArtikla]  DEFAULT ((0))," & _
                                " 	[azNlu] [int] NOT NULL CONSTRAINT [DF_Artikli_Azbar_azNlu]  DEFAULT ((-1))," & _
                                " 	[azSize] [int] NOT NULL CONSTRAINT [DF_Artikli_Azbar_azSize]  DEFAULT ((-1))," & _
                                "  CONSTRAINT [PK_Artikli_Azbar] PRIMARY KEY CLUSTERED " & _
                                " ( " & _
                                " 	[MT] ASC," & _
                                " 	[Kasa] ASC," & _
                                " 	[Port] ASC," & _
                                " 	[IDArtikla] ASC" & _
                                " )WITH (PAD_INDEX = OFF, STATISTICS_NORECOMPUTE = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS = ON, ALLOW_PAGE_LOCKS = ON) ON [PRIMARY]," & _
                                "  CONSTRAINT [IX_Artikli_Azbar] UNIQUE NONCLUSTERED " & _
                                " ( " & _
                                " 	[MT] ASC," & _
                                " 	[Kasa] ASC," & _
                                " 	[Port] ASC," & _
                                " 	[azNlu] ASC," & _
                                " 	[azSize] ASC" & _
                                " )WITH (PAD_INDEX = OFF, STATISTICS_NORECOMPUTE = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS = ON, ALLOW_PAGE_LOCKS = ON) ON [PRIMARY]" & _
                                " ) ON [PRIMARY]"

            myCommand.CommandText = SQL
            myCommand.ExecuteNonQuery()

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Adds LoyAuthorCode to LoyalityPrometG only once, because the IF NOT EXISTS check turns
    ''' repeated calls into no-ops.
    ''' </summary>
    Private Sub LoyPromet_LoyAuthorCode(Optional ByVal myConnection As SqlConnection = Nothing)
        Dim SQL As String = ""
        Dim myCommand As SqlCommand = New SqlCommand("", myConnection, mTransaction)
        myCommand.CommandTimeout = 0
        Try
            ' Adding a NOT NULL column with a DEFAULT makes SQL Server fill every existing row
            ' with that default, here ''. Since no constraint name is given, the default gets a
            ' system-generated name.
            SQL = "IF NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'LoyalityPrometG' AND COLUMN_NAME = 'LoyAuthorCode')" & _
                  " ALTER TABLE LoyalityPrometG ADD LoyAuthorCode nvarchar(255) NOT NULL DEFAULT ''"
            myCommand.CommandText = SQL
            myCommand.ExecuteNonQuery()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Adds SmartSRVStatus to LoyalityPrometG and sets existing rows to 0. Unlike RacuniG and
    ''' MPRGlava in Racuni_SmartSRVStatus, this column's system-named default is left as it is.
    ''' </summary>
    Private Sub LoyPromet_SmartSRVStatus(Optional ByVal myConnection As SqlConnection = Nothing)
        Dim SQL As String = ""
        Dim myCommand As SqlCommand = New SqlCommand("", myConnection, mTransaction)
        myCommand.CommandTimeout = 0
        Try
            SQL = "IF NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'LoyalityPrometG' AND COLUMN_NAME = 'SmartSRVStatus')" & _
                  " ALTER TABLE LoyalityPrometG ADD SmartSRVStatus INT NOT NULL DEFAULT 0"
            myCommand.CommandText = SQL
            myCommand.ExecuteNonQuery()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Adds Aktivno with default 1, so every row already in AdresarEvidencijski becomes active when
    ''' the column appears.
    ''' </summary>
    Private Sub AdresarEvidencijski_Aktivno(Optional ByVal myConnection As SqlConnection = Nothing)
        Dim SQL As String = ""
        Dim myCommand As SqlCommand = New SqlCommand("", myConnection, mTransaction)
        myCommand.CommandTimeout = 0
        Try
            SQL = "IF NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'AdresarEvidencijski' AND COLUMN_NAME = 'Aktivno')" & _
                  " ALTER TABLE AdresarEvidencijski ADD Aktivno bit NOT NULL DEFAULT 1"
            myCommand.CommandText = SQL
            myCommand.ExecuteNonQuery()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Adds two bit flags to Config, and both default to 0 for existing rows.
    ''' </summary>
    Private Sub Config_SmartSRV(Optional ByVal myConnection As SqlConnection = Nothing)
        Dim SQL As String = ""
        Dim myCommand As SqlCommand = New SqlCommand("", myConnection, mTransaction)
        myCommand.CommandTimeout = 0
        Try
            SQL = "IF NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'Config' AND COLUMN_NAME = 'SmartLoySRV')" & _
                  " ALTER TABLE Config ADD SmartLoySRV bit NOT NULL DEFAULT 0 "
            myCommand.CommandText = SQL
            myCommand.ExecuteNonQuery()

            ' Shares the Try with the first flag, so if adding SmartLoySRV throws, SmartCommSRV is
            ' not attempted on this call.
            SQL = "IF NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'Config' AND COLUMN_NAME = 'SmartCommSRV')" & _
                  " ALTER TABLE Config ADD SmartCommSRV bit NOT NULL DEFAULT 0 "
            myCommand.CommandText = SQL
            myCommand.ExecuteNonQuery()

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Each column gets its own Try, so a failure while adding IspisBonova does not stop
    ''' TekstIspisBonova from being added.
    ''' </summary>
    Private Sub Artikli_IspisBonova(Optional ByVal myConnection As SqlConnection = Nothing)
        Dim SQL As String = ""
        Dim myCommand As SqlCommand = New SqlCommand("", myConnection, mTransaction)
        myCommand.CommandTimeout = 0
        Try
            SQL = "IF NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'Artikli' AND COLUMN_NAME = 'IspisBonova')" & _
                  " ALTER TABLE Artikli ADD IspisBonova bit NOT NULL DEFAULT 0"
            myCommand.CommandText = SQL
            myCommand.ExecuteNonQuery()
        Catch ex As Exception

        End Try

        ' Reuses the same command object and changes only CommandText between the two statements.
        Try
            SQL = "IF NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'Artikli' AND COLUMN_NAME = 'TekstIspisBonova')" & _
                  " ALTER TABLE Artikli ADD TekstIspisBonova nvarchar(255) NOT NULL DEFAULT ''"
            myCommand.CommandText = SQL
            myCommand.ExecuteNonQuery()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Adds the ArtikliPOVRAT flag to Artikli, Narudzbe and NarudzbeCook. The three separate Try
    ''' blocks let the other tables still get the column when one table is missing or its ALTER
    ''' fails.
    ''' </summary>
    Private Sub ArtikliPOVRAT(Optional ByVal myConnection As SqlConnection = Nothing)
        Dim SQL As String = ""
        Dim myCommand As SqlCommand = New SqlCommand("", myConnection, mTransaction)
        myCommand.CommandTimeout = 0

        Try
            SQL = "IF NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'Artikli' AND COLUMN_NAME = 'ArtikliPOVRAT')" & _
                                  " ALTER TABLE Artikli ADD ArtikliPOVRAT bit NOT NULL DEFAULT 0"
            myCommand.CommandText = SQL
            myCommand.ExecuteNonQuery()
        Catch ex As Exception

        End Try

        ' Narudzbe and NarudzbeCook get the same column name, type and default as Artikli.
        Try
            SQL = "IF NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'Narudzbe' AND COLUMN_NAME = 'ArtikliPOVRAT')" & _
                  " ALTER TABLE Narudzbe ADD ArtikliPOVRAT bit NOT NULL DEFAULT 0"
            myCommand.CommandText = SQL
            myCommand.ExecuteNonQuery()
        Catch ex As Exception

        End Try

        Try
            SQL = "IF NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'NarudzbeCook' AND COLUMN_NAME = 'ArtikliPOVRAT')" & _
                  " ALTER TABLE NarudzbeCook ADD ArtikliPOVRAT bit NOT NULL DEFAULT 0"
            myCommand.CommandText = SQL
            myCommand.ExecuteNonQuery()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Ensures RacuniG and MPRGlava have an int SmartSRVStatus column, then replaces whatever
    ''' default constraint it carries with one of a fixed name. The first two blocks add the column
    ''' with a system-named default. The last two look that name up, drop it, re-assert the type and
    ''' bind DF_..._SmartSRVStatus10.
    ''' </summary>
    Private Sub Racuni_SmartSRVStatus(Optional ByVal myConnection As SqlConnection = Nothing)
        Dim SQL As String = ""
        Dim myCommand As SqlCommand = New SqlCommand("", myConnection, mTransaction)
        myCommand.CommandTimeout = 0

        ' When the column is new, every existing RacuniG row is set to 0.
        Try
            SQL = "IF NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'RacuniG' AND COLUMN_NAME = 'SmartSRVStatus')" & _
                                  " ALTER TABLE RacuniG ADD SmartSRVStatus int NOT NULL DEFAULT 0"
            myCommand.CommandText = SQL
            myCommand.ExecuteNonQuery()
        Catch ex As Exception

        End Try

        Try
            SQL = "IF NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'MPRGlava' AND COLUMN_NAME = 'SmartSRVStatus')" & _
                  " ALTER TABLE MPRGlava ADD SmartSRVStatus int NOT NULL DEFAULT 0"
            myCommand.CommandText = SQL
            myCommand.ExecuteNonQuery()
        Catch ex As Exception

        End Try

        ' The default's name is read from sys.default_constraints because a default created by ADD
        ' ... DEFAULT has a generated name that cannot be written into the script. The drop must
        ' come before ALTER COLUMN, since SQL Server refuses to alter a column that a default
        ' constraint depends on. On later calls the name found is DF_RacuniG_SmartSRVStatus10
        ' itself, so it is dropped and recreated each time.
        Try
            SQL = " IF EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'RacuniG' AND COLUMN_NAME = 'SmartSRVStatus') " & _
                  " declare @default_name varchar(256)" & _
                  " (select @default_name = [name] from sys.default_constraints  where parent_object_id = object_id('RacuniG')  and col_name(parent_object_id, parent_column_id) = 'SmartSRVStatus') " & _
                  " IF  EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'RacuniG' AND COLUMN_NAME = 'SmartSRVStatus') " & _
                  " exec('alter table RacuniG drop constraint ' + @default_name) " & _
                  " IF  EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'RacuniG' AND COLUMN_NAME = 'SmartSRVStatus') " & _
                  " ALTER TABLE RacuniG ALTER COLUMN SmartSRVStatus int NOT NULL "
            myCommand.CommandText = SQL
            myCommand.ExecuteNonQuery()
            ' Sent as its own command once the drop and alter have returned. If the previous
            ' command threw, the Catch skips this rebinding, and the rebinding is attempted again
            ' on the next call.
            SQL = " IF EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'RacuniG' AND COLUMN_NAME = 'SmartSRVStatus')" & _
                      " BEGIN ALTER TABLE RacuniG ADD  CONSTRAINT [DF_RacuniG_SmartSRVStatus10]  DEFAULT (0) FOR [SmartSRVStatus] END"
            myCommand.CommandText = SQL
            myCommand.ExecuteNonQuery()
        Catch ex As Exception

        End Try

        ' Runs the same drop, alter and rebind sequence for MPRGlava, in its own Try so that a
        ' failure on RacuniG does not block it.
        Try
            SQL = " IF EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'MPRGlava' AND COLUMN_NAME = 'SmartSRVStatus') " & _
                            " declare @default_name varchar(256)" & _
                            " (select @default_name = [name] from sys.default_constraints  where parent_object_id = object_id('MPRGlava')  and col_name(parent_object_id, parent_column_id) = 'SmartSRVStatus') " & _
                            " IF  EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'MPRGlava' AND COLUMN_NAME = 'SmartSRVStatus') " & _
                            " exec('alter table MPRGlava drop constraint ' + @default_name) " & _
                            " IF  EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'MPRGlava' AND COLUMN_NAME = 'SmartSRVStatus') " & _
                            " ALTER TABLE MPRGlava ALTER COLUMN SmartSRVStatus int NOT NULL "
            myCommand.CommandText = SQL
            myCommand.ExecuteNonQuery()
            ' Binds DF_MPRGlava_SmartSRVStatus10 with value 0, so the default has a predictable
            ' name that the lookup above finds on the next call.
            SQL = " IF EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'MPRGlava' AND COLUMN_NAME = 'SmartSRVStatus')" & _
                  " BEGIN ALTER TABLE MPRGlava ADD  CONSTRAINT [DF_MPRGlava_SmartSRVStatus10]  DEFAULT (0) FOR [SmartSRVStatus] END"
            myCommand.CommandText = SQL
            myCommand.ExecuteNonQuery()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Creates LoyalityCardHistory, which holds card holder data, price and discount flags, limits,
    ''' and DatumHistory and UserHistory. It is keyed by the identity column LoyCardHistoryID.
    ''' </summary>
    Private Sub LoyCardHistory(Optional ByVal myConnection As SqlConnection = Nothing)
        Dim SQL As String = ""
        Dim myCommand As SqlCommand = New SqlCommand("", myConnection, mTransaction)
        myCommand.CommandTimeout = 0
        Try
            ' The IF NOT EXISTS governs only the CREATE TABLE statement. The ALTER ... DEFAULT
            ' statements after the semicolons run on every call, and once the table already has
            ' its defaults they raise an error that the Catch discards. Apart from the identity
            ' key, Kartica is the only column without a default, so every insert must supply it.
            ' Datetime defaults of 0 resolve to 1900-01-01, and BrojCjenika defaults to 2.
            SQL = " IF NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.TABLES WHERE TABLE_NAME = 'LoyalityCardHistory' )" & _
                  " CREATE TABLE [dbo].[LoyalityCardHistory](" & _
                  " 	[Kartica] [nvarchar](100) NOT NULL," & _
                  " 	[NazivKorisnika] [nvarchar](100) NOT NULL," & _
                  " 	[PTT] [int] NOT NULL," & _
                  " 	[Grad] [nvarchar](50) NOT NULL," & _
                  " 	[AdresaKorisnika] [nvarchar](100) NOT NULL," & _
                  " 	[EmailKorisnika] [nvarchar](100) NOT NULL," & _
                  " 	[OIBKorisnika] [nvarchar](100) NOT NULL," & _
                  " 	[KorisnikOd] [datetime] NOT NULL," & _
                  " 	[VrijediDo] [datetime] NOT NULL," & _
                  " 	[Aktivan] [bit] NOT NULL," & _
                  " 	[RazlogNeaktivnosti] [nvarchar](255) NOT NULL," & _
                  " 	[Napomena] [nvarchar](255) NOT NULL," & _
                  " 	[DopustenaPlacanja] [nvarchar](200) NOT NULL," & _
                  " 	[Cjenik] [bit] NOT NULL," & _
                  " 	[Popust] [bit] NOT NULL," & _
                  " 	[BrojCjenika] [int] NOT NULL," & _
                  " 	[IznosPopusta] [numeric](18, 2) NOT NULL," & _
                  " 	[SviArtikli] [bit] NOT NULL," & _
                  " 	[SkupljaBodove] [bit] NOT NULL," & _
                  " 	[RucniOdabir] [bit] NOT NULL," & _
                  " 	[UnosBrojKartice] [bit] NOT NULL," & _
                  " 	[UnosIme] [bit] NOT NULL," & _
                  " 	[UnosOsobniBroj] [bit] NOT NULL," & _
                  " 	[UnosDrzava] [bit] NOT NULL," & _
                  " 	[DodatniPopustDana] [int] NOT NULL," & _
                  " 	[LoyCardHistoryID] [int] IDENTITY(1,1) NOT NULL," & _
                  " 	[KorisnikID] [int] NOT NULL," & _
                  " 	[GrupaID] [int] NOT NULL," & _
                  " 	[LimitIznos] [decimal](18, 2) NOT NULL," & _
                  " 	[LimitIznosM] [decimal](18, 2) NOT NULL," & _
                  " 	[LimitTip] [int] NOT NULL," & _
                  " 	[DatumHistory] [datetime] NOT NULL," & _
                  " 	[UserHistory] [nvarchar](100) NOT NULL," & _
                  "  CONSTRAINT [PK_LoyalityCardHistory_1] PRIMARY KEY CLUSTERED " & _
                  " (" & _
                  "             [LoyCardHistoryID] Asc" & _
                  " )WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY]" & _
                  " ) ON [PRIMARY]" & _
                  " ; ALTER TABLE [dbo].[LoyalityCardHistory] ADD  CONSTRAINT [DF_LoyalityCardHistory_NazivKorisnika]  DEFAULT ('') FOR [NazivKorisnika]" & _
                  " ; ALTER TABLE [dbo].[LoyalityCardHistory] ADD  CONSTRAINT [DF_LoyalityCardHistory_PTT]  DEFAULT ((0)) FOR [PTT]" & _
                  " ; ALTER TABLE [dbo].[LoyalityCardHistory] ADD  CONSTRAINT [DF_LoyalityCardHistory_Grad]  DEFAULT ('') FOR [Grad]" & _
                  " ; ALTER TABLE [dbo].[LoyalityCardHistory] ADD  CONSTRAINT [DF_LoyalityCardHistory_AdresaKorisnika]  DEFAULT ('') FOR [AdresaKorisnika]" & _
                  " ; ALTER TABLE [dbo].[LoyalityCardHistory] ADD  CONSTRAINT [DF_LoyalityCardHistory_EmailKorisnika]  DEFAULT ('') FOR [EmailKorisnika]" & _
                  " ; ALTER TABLE [dbo].[LoyalityCardHistory] ADD  CONSTRAINT [DF_LoyalityCardHistory_OIBKorisnika]  DEFAULT ('') FOR [OIBKorisnika]" & _
                  " ; ALTER TABLE [dbo].[LoyalityCardHistory] ADD  CONSTRAINT [DF_LoyalityCardHistory_KorisnikOd]  DEFAULT ((0)) FOR [KorisnikOd]" & _
                  " ; ALTER TABLE [dbo].[LoyalityCardHistory] ADD  CONSTRAINT [DF_LoyalityCardHistory_VrijediDo]  DEFAULT ((0)) FOR [VrijediDo]" & _
                  " ; ALTER TABLE [dbo].[LoyalityCardHistory] ADD  CONSTRAINT [DF_LoyalityCardHistory_Aktivan]  DEFAULT ((1)) FOR [Aktivan]" & _
                  " ; ALTER TABLE [dbo].[LoyalityCardHistory] ADD  CONSTRAINT [DF_LoyalityCardHistory_RazlogNeaktivnosti]  DEFAULT ('') FOR [RazlogNeaktivnosti]" & _
                  " ; ALTER TABLE [dbo].[LoyalityCardHistory] ADD  CONSTRAINT [DF_LoyalityCardHistory_Napomena]  DEFAULT ('') FOR [Napomena]" & _
                  " ; ALTER TABLE [dbo].[LoyalityCardHistory] ADD  DEFAULT ('0') FOR [DopustenaPlacanja]" & _
                  " ; ALTER TABLE [dbo].[LoyalityCardHistory] ADD  DEFAULT ((0)) FOR [Cjenik]" & _
                  " ; ALTER TABLE [dbo].[LoyalityCardHistory] ADD  DEFAULT ((0)) FOR [Popust]" & _
                  " ; ALTER TABLE [dbo].[LoyalityCardHistory] ADD  DEFAULT ((2)) FOR [BrojCjenika]" & _
                  " ; ALTER TABLE [dbo].[LoyalityCardHistory] ADD  DEFAULT ((0)) FOR [IznosPopusta]" & _
                  " ; ALTER TABLE [dbo].[LoyalityCardHistory] ADD  DEFAULT ((0)) FOR [SviArtikli]" & _
                  " ; ALTER TABLE [dbo].[LoyalityCardHistory] ADD  DEFAULT ((0)) FOR [SkupljaBodove]" & _
                  " ; ALTER TABLE [dbo].[LoyalityCardHistory] ADD  DEFAULT ((0)) FOR [RucniOdabir]" & _
                  " ; ALTER TABLE [dbo].[LoyalityCardHistory] ADD  DEFAULT ((0)) FOR [UnosBrojKartice]" & _
                  " ; ALTER TABLE [dbo].[LoyalityCardHistory] ADD  DEFAULT ((0)) FOR [UnosIme]" & _
                  " ; ALTER TABLE [dbo].[LoyalityCardHistory] ADD  DEFAULT ((0)) FOR [UnosOsobniBroj]" & _
                  " ; ALTER TABLE [dbo].[LoyalityCardHistory] ADD  DEFAULT ((0)) FOR [UnosDrzava]" & _
                  " ; ALTER TABLE [dbo].[LoyalityCardHistory] ADD  DEFAULT ((0)) FOR [DodatniPopustDana]" & _
                  " ; ALTER TABLE [dbo].[LoyalityCardHistory] ADD  DEFAULT ((0)) FOR [KorisnikID]" & _
                  " ; ALTER TABLE [dbo].[LoyalityCardHistory] ADD  DEFAULT ((0)) FOR [GrupaID]" & _
                  " ; ALTER TABLE [dbo].[LoyalityCardHistory] ADD  DEFAULT ((0)) FOR [LimitIznos]" & _
                  " ; ALTER TABLE [dbo].[LoyalityCardHistory] ADD  DEFAULT ((0)) FOR [LimitIznosM]" & _
                  " ; ALTER TABLE [dbo].[LoyalityCardHistory] ADD  DEFAULT ((0)) FOR [LimitTip]" & _
                  " ; ALTER TABLE [dbo].[LoyalityCardHistory] ADD  CONSTRAINT [DF_LoyalityCardHistory_DatumOrg]  DEFAULT ((0)) FOR [DatumHistory]" & _
                  " ; ALTER TABLE [dbo].[LoyalityCardHistory] ADD  CONSTRAINT [DF_LoyalityCardHistory_UserOrg]  DEFAULT ('') FOR [UserHistory] " & _
                  " ; "


            myCommand.CommandText = SQL
            myCommand.ExecuteNonQuery()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Adds the ArtikliBON flag to Artikli, Narudzbe and NarudzbeCook in the same per-table pattern
    ''' as ArtikliPOVRAT, with each table in its own Try.
    ''' </summary>
    Private Sub ArtikliBON(Optional ByVal myConnection As SqlConnection = Nothing)
        Dim SQL As String = ""
        Dim myCommand As SqlCommand = New SqlCommand("", myConnection, mTransaction)
        myCommand.CommandTimeout = 0

        Try
            SQL = "IF NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'Artikli' AND COLUMN_NAME = 'ArtikliBON')" & _
                                  " ALTER TABLE Artikli ADD ArtikliBON bit NOT NULL DEFAULT 0"
            myCommand.CommandText = SQL
            myCommand.ExecuteNonQuery()
        Catch ex As Exception

        End Try

        Try
            SQL = "IF NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'Narudzbe' AND COLUMN_NAME = 'ArtikliBON')" & _
                  " ALTER TABLE Narudzbe ADD ArtikliBON bit NOT NULL DEFAULT 0"
            myCommand.CommandText = SQL
            myCommand.ExecuteNonQuery()
        Catch ex As Exception

        End Try

        Try
            SQL = "IF NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'NarudzbeCook' AND COLUMN_NAME = 'ArtikliBON')" & _
                  " ALTER TABLE NarudzbeCook ADD ArtikliBON bit NOT NULL DEFAULT 0"
            myCommand.CommandText = SQL
            myCommand.ExecuteNonQuery()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Seeds LoyalityCardOwner from LoyalityCard and links every card to its owner. Because the
    ''' batch is guarded on an empty owner table, the insert and update run only on a call that
    ''' finds no owners, and later calls skip the whole batch.
    ''' </summary>
    Private Sub AzurirajLoyKorisnici(Optional ByVal myConnection As SqlConnection = Nothing)
        Try
            Dim SQL As String = ""
            Dim myCommand As SqlCommand = New SqlCommand("", myConnection, mTransaction)
            myCommand.CommandTimeout = 0

            ' Cards are grouped by OIBKorisnika, NazivKorisnika and Aktivan. Each group yields one
            ' owner row holding the MAX of the remaining fields and VlasnikID 0, with PTT's
            ' maximum cast to varchar(50). For example, two active cards with the same OIB and
            ' name produce one owner, while a third card with that OIB and name but Aktivan 0
            ' produces a second owner. The UPDATE then sets each card's KorisnikID to the
            ' LoyKorisnikID of the owner matching those three values, so it must follow the INSERT
            ' inside the same BEGIN block.
            SQL = "if not exists (Select * from LoyalityCardOwner) BEGIN " & _
                  "INSERT INTO dbo.LoyalityCardOwner" & _
                  "( NazivLoyKorisnik ,PTT ,Grad ,Adresakorisnika ,EmailKorisnika" & _
                  " ,OIBKorisnika ,Aktivan ,RazlogNeaktivnosti ,Napomena ,VlasnikID)" & _
                  " SELECT NazivKorisnika,CAST(MAX(ptt) AS VARCHAR(50)) ptt,MAX(grad) grad," & _
                  "MAX(AdresaKorisnika) AdresaKorisnika,MAX(EmailKorisnika)EmailKorisnika," & _
                  "OIBKorisnika,aktivan,MAX(RazlogNeaktivnosti),MAX(Napomena),0 FROM" & _
                  " dbo.LoyalityCard GROUP BY OIBKorisnika,NazivKorisnika,Aktivan ; UPDATE dbo.LoyalityCard" & _
                  " SET KorisnikID=lco.LoyKorisnikID FROM dbo.LoyalityCard lc LEFT JOIN dbo.LoyalityCardOwner lco" & _
                  " ON lc.OIBKorisnika=lco.OIBKorisnika AND lc.NazivKorisnika=lco.NazivLoyKorisnik AND lc.Aktivan=lco.Aktivan END "
            ' Once any owner row exists, the guard skips the whole batch. The UPDATE is therefore
            ' not retried on later calls, even if it failed after the INSERT succeeded outside a
            ' transaction.
            myCommand.CommandText = SQL
            myCommand.ExecuteNonQuery()
        Catch ex As Exception

        End Try
    End Sub


End Module
