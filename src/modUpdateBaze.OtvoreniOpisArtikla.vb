' Brings an existing SQL Server database up to the schema the program uses: it adds columns to
' existing tables and creates the tables Rezervacije, InventuraSankG and InventuraSankS. Each
' public Sub builds one SqlCommand on the passed connection and the module-level mTransaction,
' then reuses it by swapping CommandText for each DDL statement. Column additions are guarded by
' an INFORMATION_SCHEMA.COLUMNS lookup, so repeated calls leave columns that already exist alone.
' Every error is caught and discarded, so a failing statement silently ends its Try block and the
' caller is never told.
Partial Module modUpdateBaze

    ''' <summary>
    ''' Adds four columns to H_Glava and then eight to H_Stavke, all inside one Try. If any ALTER
    ''' throws, the columns after it are skipped on this call. A later call adds them, because each
    ''' step checks first whether its column exists.
    ''' </summary>
    Public Sub Hotel_1(Optional ByVal myConnection As SqlClient.SqlConnection = Nothing)
        Dim mySQL As String = ""
        Dim myCommand As SqlClient.SqlCommand
        ' The command is bound to myConnection and to mTransaction. When myConnection is left at
        ' its Nothing default, ExecuteNonQuery throws because no connection is set, the Catch
        ' discards the error, and no column is added.
        myCommand = New SqlClient.SqlCommand("", myConnection, mTransaction)
        ' A timeout of 0 removes the time limit, so an ALTER on a large table is not cut off
        ' partway.
        myCommand.CommandTimeout = 0
        Try
            ' A NOT NULL column can be added to a table that already has rows only because a
            ' DEFAULT is given, and SQL Server fills existing rows with it, so every existing
            ' H_Glava row gets Tecaj 1. numeric(18,6) holds 6 decimals and up to 12 integer
            ' digits, e.g. 7.534500. The lookup matches TABLE_NAME without a schema, so a
            ' same-named table in any schema counts as already having the column.
            mySQL = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS" & _
            " WHERE TABLE_NAME = 'H_Glava' AND COLUMN_NAME = 'Tecaj')" & _
            "  ALTER TABLE H_Glava ADD Tecaj numeric(18,6) NOT NULL DEFAULT (1)"
            ' The same command object is reused for every statement; only its text changes, and no
            ' parameters are needed because every statement is a fixed string.
            myCommand.CommandText = mySQL
            ' The row count returned by ExecuteNonQuery is ignored; these statements change
            ' schema, not rows.
            myCommand.ExecuteNonQuery()

            ' Existing rows get an empty text rather than NULL, so readers of DrugaValuta never
            ' see NULL.
            mySQL = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS" & _
            " WHERE TABLE_NAME = 'H_Glava' AND COLUMN_NAME = 'DrugaValuta')" & _
            "  ALTER TABLE H_Glava ADD DrugaValuta nvarchar(25) NOT NULL DEFAULT ('')"
            myCommand.CommandText = mySQL
            myCommand.ExecuteNonQuery()

            mySQL = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS" & _
            " WHERE TABLE_NAME = 'H_Glava' AND COLUMN_NAME = 'NazivStola')" & _
            "  ALTER TABLE H_Glava ADD NazivStola nvarchar(40) NOT NULL DEFAULT ('')"
            myCommand.CommandText = mySQL
            myCommand.ExecuteNonQuery()

            ' H_Glava rows get USusPDV 1 by default, while RacuniG and MPRGlava get 0 in
            ' Racuni_USUSPDV; the two defaults are set independently.
            mySQL = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS" & _
            " WHERE TABLE_NAME = 'H_Glava' AND COLUMN_NAME = 'USusPDV')" & _
            "  ALTER TABLE H_Glava ADD USusPDV bit NOT NULL DEFAULT (1)"
            myCommand.CommandText = mySQL
            myCommand.ExecuteNonQuery()

            ' Existing H_Stavke rows receive VrstaCijene 1 and, in the next step, ID_HH 0.
            mySQL = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS" & _
            " WHERE TABLE_NAME = 'H_Stavke' AND COLUMN_NAME = 'VrstaCijene')" & _
            "  ALTER TABLE H_Stavke ADD VrstaCijene int NOT NULL DEFAULT (1)"
            myCommand.CommandText = mySQL
            myCommand.ExecuteNonQuery()

            mySQL = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS" & _
            " WHERE TABLE_NAME = 'H_Stavke' AND COLUMN_NAME = 'ID_HH')" & _
            "  ALTER TABLE H_Stavke ADD ID_HH int NOT NULL DEFAULT (0)"
            myCommand.CommandText = mySQL
            myCommand.ExecuteNonQuery()

            mySQL = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS" & _
            " WHERE TABLE_NAME = 'H_Stavke' AND COLUMN_NAME = 'NazivAkcije')" & _
            "  ALTER TABLE H_Stavke ADD NazivAkcije nvarchar(200) NOT NULL DEFAULT ('')"
            myCommand.CommandText = mySQL
            myCommand.ExecuteNonQuery()

            ' Opis1 through Opis5 are added one statement each with the same nvarchar(255) type.
            ' OtvoreniOpisArtikla adds the same five columns to Narudzbe, RacuniS and MPRStavke,
            ' so the sizes match only while both places agree.
            mySQL = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS" & _
            " WHERE TABLE_NAME = 'H_Stavke' AND COLUMN_NAME = 'Opis1')" & _
            "  ALTER TABLE H_Stavke ADD Opis1 nvarchar(255) NOT NULL DEFAULT ('')"
            myCommand.CommandText = mySQL
            myCommand.ExecuteNonQuery()

            mySQL = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS" & _
            " WHERE TABLE_NAME = 'H_Stavke' AND COLUMN_NAME = 'Opis2')" & _
            "  ALTER TABLE H_Stavke ADD Opis2 nvarchar(255) NOT NULL DEFAULT ('')"
            myCommand.CommandText = mySQL
            myCommand.ExecuteNonQuery()

            mySQL = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS" & _
            " WHERE TABLE_NAME = 'H_Stavke' AND COLUMN_NAME = 'Opis3')" & _
            "  ALTER TABLE H_Stavke ADD Opis3 nvarchar(255) NOT NULL DEFAULT ('')"
            myCommand.CommandText = mySQL
            myCommand.ExecuteNonQuery()

            mySQL = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS" & _
            " WHERE TABLE_NAME = 'H_Stavke' AND COLUMN_NAME = 'Opis4')" & _
            "  ALTER TABLE H_Stavke ADD Opis4 nvarchar(255) NOT NULL DEFAULT ('')"
            myCommand.CommandText = mySQL
            myCommand.ExecuteNonQuery()

            mySQL = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS" & _
            " WHERE TABLE_NAME = 'H_Stavke' AND COLUMN_NAME = 'Opis5')" & _
            "  ALTER TABLE H_Stavke ADD Opis5 nvarchar(255) NOT NULL DEFAULT ('')"
            myCommand.CommandText = mySQL
            myCommand.ExecuteNonQuery()
        Catch ex As System.Exception
        End Try
    End Sub

    ''' <summary>
    ''' Adds one text column of up to 1000 characters to MT. Existing rows get an empty value, and a
    ''' repeated call does nothing.
    ''' </summary>
    Public Sub PrijavaMTOpisRadnoVrijeme(Optional ByVal myConnection As SqlClient.SqlConnection = Nothing)
        Dim mySQL As String = ""
        Dim myCommand As SqlClient.SqlCommand
        myCommand = New SqlClient.SqlCommand("", myConnection, mTransaction)
        myCommand.CommandTimeout = 0
        Try
            mySQL = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS" & _
            " WHERE TABLE_NAME = 'MT' AND COLUMN_NAME = 'OpisRadnoVrijeme')" & _
            "  ALTER TABLE MT ADD OpisRadnoVrijeme nvarchar(1000) NOT NULL DEFAULT ('')"
            myCommand.CommandText = mySQL
            myCommand.ExecuteNonQuery()
        Catch ex As System.Exception
        End Try
    End Sub

    ''' <summary>
    ''' The CREATE TABLE here runs without an existence check, unlike the column steps. When
    ''' dbo.Rezervacije already exists, SQL Server raises an error that the Catch discards, so
    ''' repeated calls leave the table unchanged.
    ''' </summary>
    Public Sub RezervacijeFrizeri(Optional ByVal myConnection As SqlClient.SqlConnection = Nothing)
        Dim mySQL As String = ""
        Dim myCommand As SqlClient.SqlCommand
        myCommand = New SqlClient.SqlCommand("", myConnection, mTransaction)
        myCommand.CommandTimeout = 0
        Try
            ' IDENTITY(1,1) numbers rows itself: the first insert gets ID 1, the next 2, and so
            ' on. Datum defaults to datetime zero, SQL Server's base date, and Zavrseno defaults
            ' to 0.
            mySQL = " CREATE TABLE [dbo].[Rezervacije](" & _
                    "       [ID] [int] IDENTITY(1,1) NOT NULL," & _
                    "       [Datum] [datetime] NOT NULL DEFAULT (0)," & _
                    "       [Naziv] [nvarchar](50) NOT NULL DEFAULT ('')," & _
                    "       [Napomena] [nvarchar](255) NOT NULL DEFAULT ('')," & _
                    "       [Stranka] [int] NOT NULL DEFAULT (0)," & _
                    "       [Zavrseno] [bit] NOT NULL DEFAULT (0)," & _
                    " CONSTRAINT [PK_Rezervacije] PRIMARY KEY CLUSTERED " & _
                    "(" & _
                    "       [ID] ASC" & _
                    " )WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY]" & _
                    " ) ON [PRIMARY]"

            myCommand.CommandText = mySQL
            myCommand.ExecuteNonQuery()
        Catch ex As System.Exception
        End Try
    End Sub

    ''' <summary>
    ''' Adds two columns to InventuraSankS, so it needs InventuraSanka to have created that table
    ''' first. Called earlier, the existence check passes, the ALTER fails on the missing table, and
    ''' the Catch swallows it. The second column is then skipped as well. numeric(18,3) keeps three
    ''' decimals, e.g. 12.500.
    ''' </summary>
    Public Sub StanjeSankovaKnjigStanje(Optional ByVal myConnection As SqlClient.SqlConnection = Nothing)
        Dim mySQL As String = ""
        Dim myCommand As SqlClient.SqlCommand
        myCommand = New SqlClient.SqlCommand("", myConnection, mTransaction)
        myCommand.CommandTimeout = 0
        Try
            mySQL = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS" & _
            " WHERE TABLE_NAME = 'InventuraSankS' AND COLUMN_NAME = 'KnjigStanje')" & _
            "  ALTER TABLE InventuraSankS ADD KnjigStanje numeric(18,3) NOT NULL DEFAULT (0)"
            myCommand.CommandText = mySQL
            myCommand.ExecuteNonQuery()

            mySQL = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS" & _
            " WHERE TABLE_NAME = 'InventuraSankS' AND COLUMN_NAME = 'KnjigRazlika')" & _
            "  ALTER TABLE InventuraSankS ADD KnjigRazlika numeric(18,3) NOT NULL DEFAULT (0)"
            myCommand.CommandText = mySQL
            myCommand.ExecuteNonQuery()
        Catch ex As System.Exception
        End Try
    End Sub

    ''' <summary>
    ''' numeric(18,2) stores amounts with two decimals and up to 16 integer digits, e.g. 1234.56.
    ''' RacuniS and MPRStavke share one Try, so a failure on RacuniS also skips MPRStavke.
    ''' </summary>
    Public Sub Racuni_UkIznos(Optional ByVal myConnection As SqlClient.SqlConnection = Nothing)
        Dim mySQL As String = ""
        Dim myCommand As SqlClient.SqlCommand
        myCommand = New SqlClient.SqlCommand("", myConnection, mTransaction)
        myCommand.CommandTimeout = 0
        Try
            mySQL = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS" & _
            " WHERE TABLE_NAME = 'RacuniS' AND COLUMN_NAME = 'UkIznos')" & _
            "  ALTER TABLE RacuniS ADD UkIznos numeric(18,2) NOT NULL DEFAULT (0)"
            myCommand.CommandText = mySQL
            myCommand.ExecuteNonQuery()

            mySQL = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS" & _
            " WHERE TABLE_NAME = 'MPRStavke' AND COLUMN_NAME = 'UKIznos')" & _
            "  ALTER TABLE MPRStavke ADD UkIznos numeric(18,2) NOT NULL DEFAULT (0)"
            myCommand.CommandText = mySQL
            myCommand.ExecuteNonQuery()
        Catch ex As System.Exception
        End Try
    End Sub

    ''' <summary>
    ''' Existing RacuniG and MPRGlava rows get USusPDV 0, the opposite of the default of 1 that
    ''' Hotel_1 gives H_Glava.
    ''' </summary>
    Public Sub Racuni_USUSPDV(Optional ByVal myConnection As SqlClient.SqlConnection = Nothing)
        Dim mySQL As String = ""
        Dim myCommand As SqlClient.SqlCommand
        myCommand = New SqlClient.SqlCommand("", myConnection, mTransaction)
        myCommand.CommandTimeout = 0
        Try
            mySQL = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS" & _
            " WHERE TABLE_NAME = 'RacuniG' AND COLUMN_NAME = 'USusPDV')" & _
            "  ALTER TABLE RacuniG ADD USusPDV bit NOT NULL DEFAULT (0)"
            myCommand.CommandText = mySQL
            myCommand.ExecuteNonQuery()

            mySQL = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS" & _
            " WHERE TABLE_NAME = 'MPRGlava' AND COLUMN_NAME = 'USusPDV')" & _
            "  ALTER TABLE MPRGlava ADD USusPDV bit NOT NULL DEFAULT (0)"
            myCommand.CommandText = mySQL
            myCommand.ExecuteNonQuery()
        Catch ex As System.Exception
        End Try
    End Sub

    ''' <summary>
    ''' Two separate Try blocks mean a failure adding SlanjeUPU does not stop DatumLast and
    ''' UserLast. Within the second block, a failure on DatumLast still skips UserLast.
    ''' </summary>
    Public Sub VrstePlacanja_SlanjeUPU(Optional ByVal myConnection As SqlClient.SqlConnection = Nothing)
        Dim mySQL As String = ""
        Dim myCommand As SqlClient.SqlCommand
        myCommand = New SqlClient.SqlCommand("", myConnection, mTransaction)
        myCommand.CommandTimeout = 0
        Try
            mySQL = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS" & _
            " WHERE TABLE_NAME = 'VrstePlacanja' AND COLUMN_NAME = 'SlanjeUPU')" & _
            "  ALTER TABLE VrstePlacanja ADD SlanjeUPU bit NOT NULL DEFAULT (0)"
            myCommand.CommandText = mySQL
            myCommand.ExecuteNonQuery()
        Catch ex As System.Exception
        End Try
        Try
            mySQL = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS" & _
            " WHERE TABLE_NAME = 'VrstePlacanja' AND COLUMN_NAME = 'DatumLast')" & _
            "  ALTER TABLE VrstePlacanja ADD DatumLast datetime NOT NULL DEFAULT (0)"
            myCommand.CommandText = mySQL
            myCommand.ExecuteNonQuery()

            mySQL = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS" & _
            " WHERE TABLE_NAME = 'VrstePlacanja' AND COLUMN_NAME = 'UserLast')" & _
            "  ALTER TABLE VrstePlacanja ADD UserLast nvarchar(200) NOT NULL DEFAULT ('')"
            myCommand.CommandText = mySQL
            myCommand.ExecuteNonQuery()
        Catch ex As System.Exception
        End Try
    End Sub

    ''' <summary>
    ''' Adds a closing date and a user column to MT in one Try. Existing rows get datetime zero and
    ''' empty text, and a failure on the first column skips the second.
    ''' </summary>
    Public Sub ZatvaranjePoslovnogProstora(Optional ByVal myConnection As SqlClient.SqlConnection = Nothing)
        Dim mySQL As String = ""
        Dim myCommand As SqlClient.SqlCommand
        myCommand = New SqlClient.SqlCommand("", myConnection, mTransaction)
        myCommand.CommandTimeout = 0
        Try
            mySQL = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS" & _
            " WHERE TABLE_NAME = 'MT' AND COLUMN_NAME = 'DatumZatvaranjaPP')" & _
            "  ALTER TABLE MT ADD DatumZatvaranjaPP datetime NOT NULL DEFAULT (0)"
            myCommand.CommandText = mySQL
            myCommand.ExecuteNonQuery()

            mySQL = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS" & _
            " WHERE TABLE_NAME = 'MT' AND COLUMN_NAME = 'UserZatvaranjaPP')" & _
            "  ALTER TABLE MT ADD UserZatvaranjaPP nvarchar(200) NOT NULL DEFAULT ('')"
            myCommand.CommandText = mySQL
            myCommand.ExecuteNonQuery()
        Catch ex As System.Exception
        End Try
    End Sub

    ''' <summary>
    ''' Creates InventuraSankG and InventuraSankS with their default constraints. Each step is
    ''' skipped when its table or constraint already exists, so a later run completes an earlier one.
    ''' </summary>
    Public Sub InventuraSanka(Optional ByVal myConnection As SqlClient.SqlConnection = Nothing)
        ' The command setup matches the other Subs, so the same rule applies: with no connection
        ' passed, nothing is created and no error reaches the caller.
        Dim mySQL As String = ""
        Dim myCommand As SqlClient.SqlCommand
        myCommand = New SqlClient.SqlCommand("", myConnection, mTransaction)
        myCommand.CommandTimeout = 0
        Try
            ' Each CREATE and each default constraint is guarded by an existence check, so a run
            ' that stopped partway is completed by the next run.
            mySQL = "IF OBJECT_ID(N'[dbo].[InventuraSankG]', N'U') IS NULL CREATE TABLE [dbo].[InventuraSankG](" & _
                    " 	[ID] [bigint] NOT NULL," & _
                    " 	[MT] [int] NOT NULL," & _
                    " 	[Sank] [int] NOT NULL," & _
                    " 	[Broj] [int] NOT NULL," & _
                    " 	[Godina] [int] NOT NULL," & _
                    " 	[DatumZaklj] [datetime] NOT NULL," & _
                    " 	[UserZaklj] [nvarchar](255) NOT NULL," & _
                    " 	[Napomena] [nvarchar](255) NOT NULL," & _
                    " CONSTRAINT [PK_InventuraSankG] PRIMARY KEY CLUSTERED " & _
                    " (" & _
                    " 	[ID] ASC," & _
                    " 	[MT] ASC," & _
                    " 	[Sank] ASC," & _
                    " 	[Broj] ASC," & _
                    " 	[Godina] ASC" & _
                    " )WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY]" & _
                    " ) ON [PRIMARY]"
            ' The clustered key spans ID, MT, Sank, Broj and Godina, so two header rows may share
            ' an ID when any of the other four differs, e.g. (5,1,2,3,7) and (5,1,2,4,7). ID is
            ' bigint without IDENTITY, so every insert must supply it.
            myCommand.CommandText = mySQL
            myCommand.ExecuteNonQuery()

            ' The CREATE lists DatumZaklj, UserZaklj and Napomena as NOT NULL without defaults;
            ' these named constraints supply them. A header inserted without those three columns
            ' gets datetime zero and empty text. The constraints follow the CREATE in the same
            ' Try, so if the table cannot be created they are never attempted.
            mySQL = "IF OBJECT_ID(N'[dbo].[DF_InventuraSankG_DatumZaklj]', N'D') IS NULL ALTER TABLE [dbo].[InventuraSankG] ADD  CONSTRAINT [DF_InventuraSankG_DatumZaklj]  DEFAULT ((0)) FOR [DatumZaklj];" & _
                    " IF OBJECT_ID(N'[dbo].[DF_InventuraSankG_UserZaklj]', N'D') IS NULL ALTER TABLE [dbo].[InventuraSankG] ADD  CONSTRAINT [DF_InventuraSankG_UserZaklj]  DEFAULT ('') FOR [UserZaklj];" & _
                    " IF OBJECT_ID(N'[dbo].[DF_InventuraSankG_Napomena]', N'D') IS NULL ALTER TABLE [dbo].[InventuraSankG] ADD  CONSTRAINT [DF_InventuraSankG_Napomena]  DEFAULT ('') FOR [Napomena]"
            myCommand.CommandText = mySQL
            myCommand.ExecuteNonQuery()

            mySQL = "IF OBJECT_ID(N'[dbo].[InventuraSankS]', N'U') IS NULL CREATE TABLE [dbo].[InventuraSankS](" & _
                    " 	[ID] [bigint] NOT NULL," & _
                    " 	[BrStavke] [int] NOT NULL," & _
                    " 	[IDArtikla] [bigint] NOT NULL," & _
                    " 	[Kolicina] [numeric](18, 3) NOT NULL," & _
                    " 	[Ulaz] [numeric](18, 3) NOT NULL," & _
                    " 	[Izlaz] [numeric](18, 3) NOT NULL," & _
                    " 	[Prodano] [numeric](18, 3) NOT NULL," & _
                    " 	[Stanje] [numeric](18, 3) NOT NULL," & _
                    " 	[Popis] [numeric](18, 3) NOT NULL," & _
                    " 	[Razlika] [numeric](18, 3) NOT NULL," & _
                    " CONSTRAINT [PK_InventuraSankS] PRIMARY KEY CLUSTERED " & _
                    "(" & _
                    " 	[ID] ASC," & _
                    " 	[BrStavke] ASC," & _
                    " 	[IDArtikla] ASC" & _
                    " )WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY]" & _
                    " ) ON [PRIMARY]"
            ' The key (ID, BrStavke, IDArtikla) lets one article appear on two lines of the same
            ' ID as long as BrStavke differs. No FOREIGN KEY is declared between InventuraSankS
            ' and InventuraSankG.
            myCommand.CommandText = mySQL
            myCommand.ExecuteNonQuery()

            ' These seven ALTERs run as one batch; T-SQL accepts them one after another without
            ' semicolons. The DF_ names can exist only once per database, so each ALTER runs only
            ' when its constraint is still missing.
            mySQL = " IF OBJECT_ID(N'[dbo].[DF_InventuraSankS_Kolicina]', N'D') IS NULL ALTER TABLE [dbo].[InventuraSankS] ADD  CONSTRAINT [DF_InventuraSankS_Kolicina]  DEFAULT ((0)) FOR [Kolicina]" & _
                    " IF OBJECT_ID(N'[dbo].[DF_InventuraSankS_Ulaz]', N'D') IS NULL ALTER TABLE [dbo].[InventuraSankS] ADD  CONSTRAINT [DF_InventuraSankS_Ulaz]  DEFAULT ((0)) FOR [Ulaz]" & _
                    " IF OBJECT_ID(N'[dbo].[DF_InventuraSankS_Izlaz]', N'D') IS NULL ALTER TABLE [dbo].[InventuraSankS] ADD  CONSTRAINT [DF_InventuraSankS_Izlaz]  DEFAULT ((0)) FOR [Izlaz]" & _
                    " IF OBJECT_ID(N'[dbo].[DF_InventuraSankS_Prodano]', N'D') IS NULL ALTER TABLE [dbo].[InventuraSankS] ADD  CONSTRAINT [DF_InventuraSankS_Prodano]  DEFAULT ((0)) FOR [Prodano]" & _
                    " IF OBJECT_ID(N'[dbo].[DF_InventuraSankS_Stanje]', N'D') IS NULL ALTER TABLE [dbo].[InventuraSankS] ADD  CONSTRAINT [DF_InventuraSankS_Stanje]  DEFAULT ((0)) FOR [Stanje]" & _
                    " IF OBJECT_ID(N'[dbo].[DF_InventuraSankS_Popis]', N'D') IS NULL ALTER TABLE [dbo].[InventuraSankS] ADD  CONSTRAINT [DF_InventuraSankS_Popis]  DEFAULT ((0)) FOR [Popis]" & _
                    " IF OBJECT_ID(N'[dbo].[DF_InventuraSankS_Razlika]', N'D') IS NULL ALTER TABLE [dbo].[InventuraSankS] ADD  CONSTRAINT [DF_InventuraSankS_Razlika]  DEFAULT ((0)) FOR [Razlika]"
            ' After this batch, a row inserted with only its three key columns gets 0.000 in all
            ' seven quantity columns. KnjigStanje and KnjigRazlika are not created here;
            ' StanjeSankovaKnjigStanje adds them.
            myCommand.CommandText = mySQL
            myCommand.ExecuteNonQuery()
        Catch ex As System.Exception
        End Try
    End Sub

    ''' <summary>
    ''' Adds one flag to MT; existing rows get 0, and a repeated call leaves the column as it is.
    ''' </summary>
    Public Sub MT_OstaliTipovi(Optional ByVal myConnection As SqlClient.SqlConnection = Nothing)
        Dim mySQL As String = ""
        Dim myCommand As SqlClient.SqlCommand
        myCommand = New SqlClient.SqlCommand("", myConnection, mTransaction)
        myCommand.CommandTimeout = 0
        Try
            mySQL = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS" & _
            " WHERE TABLE_NAME = 'MT' AND COLUMN_NAME = 'OstaliTipovi')" & _
            "  ALTER TABLE MT ADD OstaliTipovi bit NOT NULL DEFAULT (0)"
            myCommand.CommandText = mySQL
            myCommand.ExecuteNonQuery()
        Catch ex As System.Exception
        End Try
    End Sub

    ''' <summary>
    ''' Four separate Try blocks, one per table, so a missing or failing table skips only its own
    ''' additions. Within a block, one failing Opis column still skips the Opis columns after it for
    ''' that table.
    ''' </summary>
    Public Sub OtvoreniOpisArtikla(Optional ByVal myConnection As SqlClient.SqlConnection = Nothing)
        Dim mySQL As String = ""
        Dim myCommand As SqlClient.SqlCommand
        myCommand = New SqlClient.SqlCommand("", myConnection, mTransaction)
        myCommand.CommandTimeout = 0
        Try
            ' OtvoreniOpis is added as a bit defaulting to 0, so existing Artikli_Dodatno rows
            ' start with the flag cleared.
            mySQL = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS" & _
            " WHERE TABLE_NAME = 'Artikli_Dodatno' AND COLUMN_NAME = 'OtvoreniOpis')" & _
            "  ALTER TABLE Artikli_Dodatno ADD OtvoreniOpis bit NOT NULL DEFAULT (0)"
            myCommand.CommandText = mySQL
            myCommand.ExecuteNonQuery()
        Catch ex As System.Exception
        End Try
        ' Narudzbe gets the same five nvarchar(255) columns that Hotel_1 adds to H_Stavke.
        Try
            mySQL = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS" & _
            " WHERE TABLE_NAME = 'Narudzbe' AND COLUMN_NAME = 'Opis1')" & _
            "  ALTER TABLE Narudzbe ADD Opis1 nvarchar(255) NOT NULL DEFAULT ('')"
            myCommand.CommandText = mySQL
            myCommand.ExecuteNonQuery()

            mySQL = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS" & _
            " WHERE TABLE_NAME = 'Narudzbe' AND COLUMN_NAME = 'Opis2')" & _
            "  ALTER TABLE Narudzbe ADD Opis2 nvarchar(255) NOT NULL DEFAULT ('')"
            myCommand.CommandText = mySQL
            myCommand.ExecuteNonQuery()

            mySQL = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS" & _
            " WHERE TABLE_NAME = 'Narudzbe' AND COLUMN_NAME = 'Opis3')" & _
            "  ALTER TABLE Narudzbe ADD Opis3 nvarchar(255) NOT NULL DEFAULT ('')"
            myCommand.CommandText = mySQL
            myCommand.ExecuteNonQuery()

            mySQL = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS" & _
            " WHERE TABLE_NAME = 'Narudzbe' AND COLUMN_NAME = 'Opis4')" & _
            "  ALTER TABLE Narudzbe ADD Opis4 nvarchar(255) NOT NULL DEFAULT ('')"
            myCommand.CommandText = mySQL
            myCommand.ExecuteNonQuery()

            mySQL = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS" & _
            " WHERE TABLE_NAME = 'Narudzbe' AND COLUMN_NAME = 'Opis5')" & _
            "  ALTER TABLE Narudzbe ADD Opis5 nvarchar(255) NOT NULL DEFAULT ('')"
            myCommand.CommandText = mySQL
            myCommand.ExecuteNonQuery()
        Catch ex As System.Exception
        End Try
        ' RacuniS already receives UkIznos in Racuni_UkIznos. Neither Sub's statements depend on
        ' the other's column, so the two may run in either order.
        Try
            mySQL = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS" & _
            " WHERE TABLE_NAME = 'RacuniS' AND COLUMN_NAME = 'Opis1')" & _
            "  ALTER TABLE RacuniS ADD Opis1 nvarchar(255) NOT NULL DEFAULT ('')"
            myCommand.CommandText = mySQL
            myCommand.ExecuteNonQuery()

            mySQL = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS" & _
            " WHERE TABLE_NAME = 'RacuniS' AND COLUMN_NAME = 'Opis2')" & _
            "  ALTER TABLE RacuniS ADD Opis2 nvarchar(255) NOT NULL DEFAULT ('')"
            myCommand.CommandText = mySQL
            myCommand.ExecuteNonQuery()

            mySQL = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS" & _
            " WHERE TABLE_NAME = 'RacuniS' AND COLUMN_NAME = 'Opis3')" & _
            "  ALTER TABLE RacuniS ADD Opis3 nvarchar(255) NOT NULL DEFAULT ('')"
            myCommand.CommandText = mySQL
            myCommand.ExecuteNonQuery()

            mySQL = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS" & _
            " WHERE TABLE_NAME = 'RacuniS' AND COLUMN_NAME = 'Opis4')" & _
            "  ALTER TABLE RacuniS ADD Opis4 nvarchar(255) NOT NULL DEFAULT ('')"
            myCommand.CommandText = mySQL
            myCommand.ExecuteNonQuery()

            mySQL = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS" & _
            " WHERE TABLE_NAME = 'RacuniS' AND COLUMN_NAME = 'Opis5')" & _
            "  ALTER TABLE RacuniS ADD Opis5 nvarchar(255) NOT NULL DEFAULT ('')"
            myCommand.CommandText = mySQL
            myCommand.ExecuteNonQuery()
        Catch ex As System.Exception
        End Try
        ' MPRStavke is the last block, so a failure here affects nothing else this Sub adds. An
        ' error is swallowed like the others, and a later call retries only the Opis columns still
        ' missing.
        Try
            mySQL = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS" & _
            " WHERE TABLE_NAME = 'MPRStavke' AND COLUMN_NAME = 'Opis1')" & _
            "  ALTER TABLE MPRStavke ADD Opis1 nvarchar(255) NOT NULL DEFAULT ('')"
            myCommand.CommandText = mySQL
            myCommand.ExecuteNonQuery()

            mySQL = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS" & _
            " WHERE TABLE_NAME = 'MPRStavke' AND COLUMN_NAME = 'Opis2')" & _
            "  ALTER TABLE MPRStavke ADD Opis2 nvarchar(255) NOT NULL DEFAULT ('')"
            myCommand.CommandText = mySQL
            myCommand.ExecuteNonQuery()

            mySQL = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS" & _
            " WHERE TABLE_NAME = 'MPRStavke' AND COLUMN_NAME = 'Opis3')" & _
            "  ALTER TABLE MPRStavke ADD Opis3 nvarchar(255) NOT NULL DEFAULT ('')"
            myCommand.CommandText = mySQL
            myCommand.ExecuteNonQuery()

            mySQL = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS" & _
            " WHERE TABLE_NAME = 'MPRStavke' AND COLUMN_NAME = 'Opis4')" & _
            "  ALTER TABLE MPRStavke ADD Opis4 nvarchar(255) NOT NULL DEFAULT ('')"
            myCommand.CommandText = mySQL
            myCommand.ExecuteNonQuery()

            mySQL = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS" & _
            " WHERE TABLE_NAME = 'MPRStavke' AND COLUMN_NAME = 'Opis5')" & _
            "  ALTER TABLE MPRStavke ADD Opis5 nvarchar(255) NOT NULL DEFAULT ('')"
            myCommand.CommandText = mySQL
            myCommand.ExecuteNonQuery()
        Catch ex As System.Exception
        End Try
    End Sub

End Module
