' Brings an existing SQL Server database up to a newer schema by adding columns, tables and named
' default constraints that may be missing. Every public method takes a connection, builds one
' SqlCommand on it with no time limit, and runs its DDL statements one after another by swapping
' CommandText on that same command. Most statements are guarded by an INFORMATION_SCHEMA existence
' check, so calling a method again on a database that is already updated changes nothing.
' Exceptions are caught and discarded per Try block, so a failing statement only skips the
' statements after it in the same block. The methods share no state with one another; each needs
' an open connection to do anything.
Partial Module modUpdateBazeStaro

    Public Sub RacuniStornoVeza(Optional ByVal myConnection As SqlClient.SqlConnection = Nothing)
        Dim mySup As String = ""
        ' The command is created on whatever connection is passed. With the default Nothing, or
        ' with a closed connection, every ExecuteNonQuery below throws InvalidOperationException.
        ' The Catch blocks swallow it, so the method returns without changing anything and without
        ' telling the caller.
        Dim myCommand As New SqlClient.SqlCommand("", myConnection)
        myCommand.CommandTimeout = 0

        Try
            ' The ALTER runs only when INFORMATION_SCHEMA reports no such column, so repeated
            ' calls do nothing. Because the new column is NOT NULL with a default, SQL Server
            ' fills every existing RacuniG row with 0.
            mySup = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'RacuniG' AND COLUMN_NAME = 'StornoVezaID') " & _
                " ALTER TABLE RacuniG ADD StornoVezaID bigint NOT NULL DEFAULT (0)"
            myCommand.CommandText = mySup
            myCommand.ExecuteNonQuery()

            ' This statement shares the Try block with the RacuniG step. If that statement throws,
            ' this one is never attempted, and the exception is dropped.
            mySup = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'MPRGlava' AND COLUMN_NAME = 'StornoVezaID') " & _
                " ALTER TABLE MPRGlava ADD StornoVezaID bigint NOT NULL DEFAULT (0)"
            myCommand.CommandText = mySup
            myCommand.ExecuteNonQuery()
        Catch ex As Exception

        End Try
    End Sub

    Public Sub ZalihaPopis(Optional ByVal myConnection As SqlClient.SqlConnection = Nothing)
        Dim mySup As String = ""
        Dim myCommand As New SqlClient.SqlCommand("", myConnection)
        myCommand.CommandTimeout = 0

        Try
            ' The table is created only if no table of that name exists. The clustered primary key
            ' on MT, PodSank and IDArtikla allows one row per IDArtikla within each MT and PodSank
            ' pair, so inserting a second row with the same three values fails.
            mySup = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.TABLES WHERE TABLE_NAME = 'ZalihaPopis' ) " & _
                "CREATE TABLE [dbo].[ZalihaPopis](" & _
                "[MT] [int] NOT NULL," & _
                "[PodSank] [int] NOT NULL," & _
                "[IDArtikla] [bigint] NOT NULL," & _
                "[Donos] [decimal](18, 5) NOT NULL," & _
                "[Popis] [decimal](18, 5) NOT NULL," & _
                "[ZBO] [int] NOT NULL," & _
                "[RucniUlaz] [decimal](18, 5) NOT NULL," & _
                "[RucniIzlaz] [decimal](18, 5) NOT NULL," & _
                "CONSTRAINT [PK_ZalihaPopis] PRIMARY KEY CLUSTERED " & _
                "(" & _
                "[MT] ASC," & _
                "[PodSank] ASC," & _
                "[IDArtikla] ASC" & _
                ")WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY]" & _
                " ) ON [PRIMARY]"
            myCommand.CommandText = mySup
            myCommand.ExecuteNonQuery()
        Catch ex As Exception

        End Try

        ' The default constraints have no existence check. On a second run their names already
        ' exist, so each ALTER fails and is caught. Each one sits in its own Try, so one failure,
        ' or one constraint that is already present, does not stop the rest from being added.
        Try
            ' With this default, an INSERT that omits Donos stores 0 instead of failing on the NOT
            ' NULL column.
            mySup = "ALTER TABLE [dbo].[ZalihaPopis] ADD  CONSTRAINT [DF_ZalihaPopis_Donos]  DEFAULT ((0)) FOR [Donos]"
            myCommand.CommandText = mySup
            myCommand.ExecuteNonQuery()
        Catch ex As Exception

        End Try

        Try
            mySup = "ALTER TABLE [dbo].[ZalihaPopis] ADD  CONSTRAINT [DF_ZalihaPopis_Popis]  DEFAULT ((0)) FOR [Popis]"
            myCommand.CommandText = mySup
            myCommand.ExecuteNonQuery()
        Catch ex As Exception

        End Try

        Try
            mySup = "ALTER TABLE [dbo].[ZalihaPopis] ADD  CONSTRAINT [DF_ZalihaPopis_ZBO]  DEFAULT ((0)) FOR [ZBO]"
            myCommand.CommandText = mySup
            myCommand.ExecuteNonQuery()
        Catch ex As Exception

        End Try

        Try
            mySup = "ALTER TABLE [dbo].[ZalihaPopis] ADD  CONSTRAINT [DF_ZalihaPopis_RucniUlaz]  DEFAULT ((0)) FOR [RucniUlaz]"
            myCommand.CommandText = mySup
            myCommand.ExecuteNonQuery()
        Catch ex As Exception

        End Try

        ' This is the last of five defaults, one for each non-key column. The key columns MT,
        ' PodSank and IDArtikla get none, so every insert must supply them.
        Try
            mySup = "ALTER TABLE [dbo].[ZalihaPopis] ADD  CONSTRAINT [DF_ZalihaPopis_RucniIzlaz]  DEFAULT ((0)) FOR [RucniIzlaz]"
            myCommand.CommandText = mySup
            myCommand.ExecuteNonQuery()
        Catch ex As Exception

        End Try
    End Sub

    Public Sub SankSkladiste(Optional ByVal myConnection As SqlClient.SqlConnection = Nothing)
        Dim mySup As String = ""
        Dim myCommand As New SqlClient.SqlCommand("", myConnection)
        myCommand.CommandTimeout = 0

        ' There are three separate Try blocks, one per table. A failure on MprGlava, for example
        ' when that table does not exist, does not prevent RacuniG and H_Glava from getting the
        ' column.
        Try
            mySup = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS " & _
                    "WHERE TABLE_NAME = 'MprGlava' AND COLUMN_NAME = 'Sank') " & _
                    "ALTER TABLE MprGlava ADD Sank int NOT NULL DEFAULT (0)"
            myCommand.CommandText = mySup
            myCommand.ExecuteNonQuery()
        Catch ex As Exception

        End Try

        Try
            mySup = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS " & _
                    "WHERE TABLE_NAME = 'RacuniG' AND COLUMN_NAME = 'Sank') " & _
                    "ALTER TABLE RacuniG ADD Sank int NOT NULL DEFAULT (0)"
            myCommand.CommandText = mySup
            myCommand.ExecuteNonQuery()
        Catch ex As Exception

        End Try

        Try
            mySup = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS " & _
                    "WHERE TABLE_NAME = 'H_Glava' AND COLUMN_NAME = 'Sank') " & _
                    "ALTER TABLE H_Glava ADD Sank int NOT NULL DEFAULT (0)"
            myCommand.CommandText = mySup
            myCommand.ExecuteNonQuery()
        Catch ex As Exception

        End Try
    End Sub

    Public Sub POSPrinter2(Optional ByVal myConnection As SqlClient.SqlConnection = Nothing)
        Dim mySup As String = ""
        Dim myCommand As New SqlClient.SqlCommand("", myConnection)
        myCommand.CommandTimeout = 0

        Try
            ' Brivovik gets a second column, POSPrinterID2, which holds 0 on all existing rows
            ' after the ALTER.
            mySup = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS " & _
                    "WHERE TABLE_NAME = 'Brivovik' AND COLUMN_NAME = 'POSPrinterID2') " & _
                    "ALTER TABLE Brivovik ADD POSPrinterID2 int NOT NULL DEFAULT (0)"
            myCommand.CommandText = mySup
            myCommand.ExecuteNonQuery()
        Catch ex As Exception

        End Try

        Try
            ' The nvarchar columns added to POSPrinteri default to an empty string, so existing
            ' rows read back '' rather than NULL.
            mySup = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS " & _
                    "WHERE TABLE_NAME = 'POSPrinteri' AND COLUMN_NAME = 'ESCslip') " & _
                    "ALTER TABLE POSPrinteri ADD ESCslip nvarchar (50) NOT NULL DEFAULT ((''))"
            myCommand.CommandText = mySup
            myCommand.ExecuteNonQuery()
        Catch ex As Exception

        End Try

        Try
            mySup = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS " & _
                    "WHERE TABLE_NAME = 'POSPrinteri' AND COLUMN_NAME = 'ESCkontrolna') " & _
                    "ALTER TABLE POSPrinteri ADD ESCkontrolna nvarchar (50) NOT NULL DEFAULT ((''))"
            myCommand.CommandText = mySup
            myCommand.ExecuteNonQuery()
        Catch ex As Exception

        End Try

        Try
            ' Printajheader and PrintajFooter share this Try block. If adding the first column
            ' throws, the second is not added on this call. A later call adds it, because the
            ' first check then finds its column and skips it.
            mySup = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS " & _
                    "WHERE TABLE_NAME = 'POSPrinteri' AND COLUMN_NAME = 'Printajheader') " & _
                    "ALTER TABLE POSPrinteri ADD printajheader bit NOT NULL DEFAULT (1)"
            myCommand.CommandText = mySup
            myCommand.ExecuteNonQuery()

            mySup = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS " & _
                   "WHERE TABLE_NAME = 'POSPrinteri' AND COLUMN_NAME = 'PrintajFooter') " & _
                   "ALTER TABLE POSPrinteri ADD PrintajFooter bit NOT NULL DEFAULT (1)"
            myCommand.CommandText = mySup
            myCommand.ExecuteNonQuery()
        Catch ex As Exception

        End Try

        Try
            ' FeedSlipHeader and SlipBrojRedova are int columns starting at 0 on existing rows.
            ' Each, like ESCSlipKrajPapira, has its own Try, so a failure in one does not block
            ' the others.
            mySup = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS " & _
                    "WHERE TABLE_NAME = 'POSPrinteri' AND COLUMN_NAME = 'FeedSlipHeader') " & _
                    "ALTER TABLE POSPrinteri ADD FeedSlipHeader int NOT NULL DEFAULT (0)"
            myCommand.CommandText = mySup
            myCommand.ExecuteNonQuery()
        Catch ex As Exception

        End Try

        Try
            mySup = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS " & _
                    "WHERE TABLE_NAME = 'POSPrinteri' AND COLUMN_NAME = 'ESCSlipKrajPapira') " & _
                    "ALTER TABLE POSPrinteri ADD ESCSlipKrajPapira nvarchar (50) NOT NULL DEFAULT ((''))"
            myCommand.CommandText = mySup
            myCommand.ExecuteNonQuery()
        Catch ex As Exception

        End Try

        Try
            mySup = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS " & _
                    "WHERE TABLE_NAME = 'POSPrinteri' AND COLUMN_NAME = 'SlipBrojRedova') " & _
                    "ALTER TABLE POSPrinteri ADD SlipBrojRedova int NOT NULL DEFAULT (0)"
            myCommand.CommandText = mySup
            myCommand.ExecuteNonQuery()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' CommandTimeout is set to 0 here, like the other methods, so a long ALTER is not cut off.
    ''' </summary>
    Public Sub Narucivanje(Optional ByVal myConnection As SqlClient.SqlConnection = Nothing)
        Dim mySup As String = ""
        Dim myCommand As New SqlClient.SqlCommand("", myConnection)
        myCommand.CommandTimeout = 0

        ' All five statements share one Try and run in the order written. The first one to throw
        ' ends the method, and later columns stay missing until the next call. On that call the
        ' existence checks skip what was already added, and the work resumes at the step that
        ' failed.
        Try
            mySup = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS " & _
                    "WHERE TABLE_NAME = 'NarucivanjeG' AND COLUMN_NAME = 'PartnerID') " & _
                    "ALTER TABLE NarucivanjeG ADD PartnerID bigint NOT NULL DEFAULT (0)"
            myCommand.CommandText = mySup
            myCommand.ExecuteNonQuery()

            mySup = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS " & _
                    "WHERE TABLE_NAME = 'NarucivanjeG' AND COLUMN_NAME = 'LorrarenStatus') " & _
                    "ALTER TABLE NarucivanjeG ADD LorrarenStatus int NOT NULL DEFAULT (0)"
            myCommand.CommandText = mySup
            myCommand.ExecuteNonQuery()

            ' LorrarenBroj defaults to an empty string and LorrarenStatus to 0, so existing
            ' NarucivanjeG rows hold those values after the update.
            mySup = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS " & _
                    "WHERE TABLE_NAME = 'NarucivanjeG' AND COLUMN_NAME = 'LorrarenBroj') " & _
                    "ALTER TABLE NarucivanjeG ADD LorrarenBroj nvarchar (50) NOT NULL DEFAULT ('')"
            myCommand.CommandText = mySup
            myCommand.ExecuteNonQuery()

            ' From here the target is NarucivanjeS rather than NarucivanjeG. BrStavke starts at 0
            ' on every existing row, and EAN starts as an empty string of up to 80 characters.
            mySup = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS " & _
                    "WHERE TABLE_NAME = 'NarucivanjeS' AND COLUMN_NAME = 'BrStavke') " & _
                    "ALTER TABLE NarucivanjeS ADD BrStavke int NOT NULL DEFAULT (0)"
            myCommand.CommandText = mySup
            myCommand.ExecuteNonQuery()

            mySup = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS " & _
                   "WHERE TABLE_NAME = 'NarucivanjeS' AND COLUMN_NAME = 'EAN') " & _
                   "ALTER TABLE NarucivanjeS ADD EAN nvarchar (80) NOT NULL DEFAULT ('')"
            myCommand.CommandText = mySup
            myCommand.ExecuteNonQuery()

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' CommandTimeout is set to 0 here, like the other methods, so a long ALTER is not cut off.
    ''' </summary>
    Public Sub LoyalityKartice(Optional ByVal myConnection As SqlClient.SqlConnection = Nothing)
        Dim mySup As String = ""
        Dim myCommand As New SqlClient.SqlCommand("", myConnection)
        myCommand.CommandTimeout = 0

        Try
            ' DopustenaPlacanja defaults to the string '0', not to an empty string, so existing
            ' LoyalityCard rows get the text 0.
            mySup = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS " & _
                    "WHERE TABLE_NAME = 'LoyalityCard' AND COLUMN_NAME = 'DopustenaPlacanja') " & _
                    "ALTER TABLE LoyalityCard ADD DopustenaPlacanja nvarchar (200) NOT NULL DEFAULT ('0')"
            myCommand.CommandText = mySup
            myCommand.ExecuteNonQuery()

            mySup = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS " & _
                    "WHERE TABLE_NAME = 'LoyalityCard' AND COLUMN_NAME = 'Cjenik') " & _
                    "ALTER TABLE LoyalityCard ADD Cjenik bit NOT NULL DEFAULT (0)"
            myCommand.CommandText = mySup
            myCommand.ExecuteNonQuery()

            mySup = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS " & _
                   "WHERE TABLE_NAME = 'LoyalityCard' AND COLUMN_NAME = 'Popust') " & _
                   "ALTER TABLE LoyalityCard ADD Popust bit NOT NULL DEFAULT (0)"
            myCommand.CommandText = mySup
            myCommand.ExecuteNonQuery()

            ' BrojCjenika is the only column in this method with a default of 2. Every existing
            ' card row gets 2, while the other numeric and bit columns added here get 0.
            mySup = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS " & _
                   "WHERE TABLE_NAME = 'LoyalityCard' AND COLUMN_NAME = 'BrojCjenika') " & _
                   "ALTER TABLE LoyalityCard ADD BrojCjenika int NOT NULL DEFAULT (2)"
            myCommand.CommandText = mySup
            myCommand.ExecuteNonQuery()

            mySup = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS " & _
                   "WHERE TABLE_NAME = 'LoyalityCard' AND COLUMN_NAME = 'IznosPopusta') " & _
                   "ALTER TABLE LoyalityCard ADD IznosPopusta numeric (18,2) NOT NULL DEFAULT (0)"
            myCommand.CommandText = mySup
            myCommand.ExecuteNonQuery()

            ' CjenikLoyality is altered in the same Try as the LoyalityCard columns. It is reached
            ' only when all five preceding statements succeed.
            mySup = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS " & _
                   "WHERE TABLE_NAME = 'CjenikLoyality' AND COLUMN_NAME = 'Odjel') " & _
                   "ALTER TABLE CjenikLoyality ADD Odjel bit NOT NULL DEFAULT (0)"
            myCommand.CommandText = mySup
            myCommand.ExecuteNonQuery()

        Catch ex As Exception

        End Try

        ' SviArtikli and Narudzbe.Predracun each have their own Try, so they are added even if the
        ' first block stopped early.
        Try
            mySup = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS " & _
                  "WHERE TABLE_NAME = 'LoyalityCard' AND COLUMN_NAME = 'SviArtikli') " & _
                  "ALTER TABLE LoyalityCard ADD SviArtikli bit NOT NULL DEFAULT (0)"
            myCommand.CommandText = mySup
            myCommand.ExecuteNonQuery()
        Catch ex As Exception

        End Try

        Try
            mySup = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS " & _
                  "WHERE TABLE_NAME = 'Narudzbe' AND COLUMN_NAME = 'Predracun') " & _
                  "ALTER TABLE Narudzbe ADD Predracun int NOT NULL DEFAULT (0)"
            myCommand.CommandText = mySup
            myCommand.ExecuteNonQuery()

        Catch ex As Exception

        End Try
    End Sub

    Public Sub Spajanje_CENT(Optional ByVal myConnection As SqlClient.SqlConnection = Nothing)
        Dim mySup As String = ""
        Dim myCommand As New SqlClient.SqlCommand("", myConnection)
        myCommand.CommandTimeout = 0

        Try

            ' MTCent and KategorijaCijene share one Try. KategorijaCijene defaults to 1, so
            ' existing Brivovik rows get 1 rather than 0.
            mySup = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS " & _
                    "WHERE TABLE_NAME = 'Artikli_Dodatno' AND COLUMN_NAME = 'MTCent') " & _
                    "ALTER TABLE Artikli_Dodatno ADD MTCent nvarchar (50) NOT NULL DEFAULT ('')"
            myCommand.CommandText = mySup
            myCommand.ExecuteNonQuery()

            mySup = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS " & _
                    "WHERE TABLE_NAME = 'Brivovik' AND COLUMN_NAME = 'KategorijaCijene') " & _
                    "ALTER TABLE Brivovik ADD KategorijaCijene int NOT NULL DEFAULT (1)"
            myCommand.CommandText = mySup
            myCommand.ExecuteNonQuery()

        Catch ex As Exception

        End Try

        Try
            ' The three VrstePlacanja columns share one Try. Dop_Visekr and Dop_Iznos hold
            ' numeric(18,2) values starting at 0, and PovlastenaStopaPDV is a bit starting at 0.
            mySup = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS " & _
                    "WHERE TABLE_NAME = 'VrstePlacanja' AND COLUMN_NAME = 'PovlastenaStopaPDV') " & _
                    "ALTER TABLE VrstePlacanja ADD PovlastenaStopaPDV bit NOT NULL DEFAULT (0)"
            myCommand.CommandText = mySup
            myCommand.ExecuteNonQuery()

            mySup = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS " & _
                   "WHERE TABLE_NAME = 'VrstePlacanja' AND COLUMN_NAME = 'Dop_Visekr') " & _
                   "ALTER TABLE VrstePlacanja ADD Dop_Visekr numeric (18,2) NOT NULL DEFAULT (0)"
            myCommand.CommandText = mySup
            myCommand.ExecuteNonQuery()

            mySup = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS " & _
                   "WHERE TABLE_NAME = 'VrstePlacanja' AND COLUMN_NAME = 'Dop_Iznos') " & _
                   "ALTER TABLE VrstePlacanja ADD Dop_Iznos numeric (18,2) NOT NULL DEFAULT (0)"
            myCommand.CommandText = mySup
            myCommand.ExecuteNonQuery()

        Catch ex As Exception

        End Try

        Try
            ' Unlike the other tables, TipGosta is created without an existence check. The first
            ' call creates it, and every later call throws here. That also skips the default
            ' constraints below, because they sit in the same Try.
            mySup = " CREATE TABLE [dbo].[TipGosta]( " & _
                    " [Sifra] [nvarchar](50) NOT NULL, " & _
                    " [Naziv] [nvarchar](50) NULL, " & _
                    " [Tip_cijene] [nvarchar](50) NULL, " & _
                    " [Pov_cijene] [numeric](18, 2) NULL, " & _
                    " [Unos_ukup] [nvarchar](50) NULL, " & _
                    " [Def_Iznos] [numeric](18, 2) NULL, " & _
                    " [Potr_Kart] [bit] NULL, " & _
                    " [Dop_tip_pl] [nvarchar](255) NULL, " & _
                    " [Zab_tip_pl] [nvarchar](255) NULL, " & _
                    " CONSTRAINT [PK_TipGosta] PRIMARY KEY CLUSTERED  " & _
                    " ( " & _
                    " " & vbTab & "[Sifra] ASC " & _
                    " )WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY] " & _
                    " ) ON [PRIMARY] "

            myCommand.CommandText = mySup
            myCommand.ExecuteNonQuery()

            ' Eight ALTER statements, joined with semicolons, go to the server as one batch. They
            ' attach a named default to every column except the key Sifra. SQL Server converts the
            ' numeric defaults on nvarchar columns, so Tip_cijene defaults to the text 1 and
            ' Dop_tip_pl and Zab_tip_pl to the text 0. The columns stay nullable, so an explicit
            ' NULL still bypasses these defaults.
            mySup = " ALTER TABLE [dbo].[TipGosta] ADD  CONSTRAINT [DF_TipGosta_Naziv]  DEFAULT ('') FOR [Naziv] ;" & _
" ALTER TABLE [dbo].[TipGosta] ADD  CONSTRAINT [DF_TipGosta_Tip_cijene]  DEFAULT ((1)) FOR [Tip_cijene] ;" & _
" ALTER TABLE [dbo].[TipGosta] ADD  CONSTRAINT [DF_TipGosta_Pov_cijene]  DEFAULT ((0)) FOR [Pov_cijene] ;" & _
" ALTER TABLE [dbo].[TipGosta] ADD  CONSTRAINT [DF_TipGosta_Unos_ukup]  DEFAULT (N'N') FOR [Unos_ukup] ;" & _
" ALTER TABLE [dbo].[TipGosta] ADD  CONSTRAINT [DF_TipGosta_Def_Iznos]  DEFAULT ((0)) FOR [Def_Iznos] ;" & _
" ALTER TABLE [dbo].[TipGosta] ADD  CONSTRAINT [DF_TipGosta_Potr_Kart]  DEFAULT ((0)) FOR [Potr_Kart] ;" & _
" ALTER TABLE [dbo].[TipGosta] ADD  CONSTRAINT [DF_TipGosta_Dop_tip_pl]  DEFAULT ((0)) FOR [Dop_tip_pl] ;" & _
" ALTER TABLE [dbo].[TipGosta] ADD  CONSTRAINT [DF_TipGosta_Zab_tip_pl]  DEFAULT ((0)) FOR [Zab_tip_pl] "

            myCommand.CommandText = mySup
            myCommand.ExecuteNonQuery()
        Catch ex As Exception

        End Try

        Try
            ' This block is kept apart from the TipGosta creation, so RacuniG and MPRGlava still
            ' get their TipGosta column on later calls, after CREATE TABLE has started failing.
            ' The default is the text '1', and every existing row receives it.
            mySup = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS " & _
                    "WHERE TABLE_NAME = 'RacuniG' AND COLUMN_NAME = 'TipGosta') " & _
                    "ALTER TABLE RacuniG ADD TipGosta nvarchar (50) NOT NULL DEFAULT (('1'))"
            myCommand.CommandText = mySup
            myCommand.ExecuteNonQuery()

            mySup = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS " & _
                    "WHERE TABLE_NAME = 'MPRGlava' AND COLUMN_NAME = 'TipGosta') " & _
                    "ALTER TABLE MPRGlava ADD TipGosta nvarchar (50) NOT NULL DEFAULT (('1'))"
            myCommand.CommandText = mySup
            myCommand.ExecuteNonQuery()


        Catch ex As Exception

        End Try
    End Sub

    Public Sub VrstePlacanja(Optional ByVal myConnection As SqlClient.SqlConnection = Nothing)
        Dim mySup As String = ""
        Dim myCommand As New SqlClient.SqlCommand("", myConnection)
        myCommand.CommandTimeout = 0

        Try

            ' Grupa is added with an empty string default, which every existing VrstePlacanja row
            ' receives.
            mySup = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS " & _
                    "WHERE TABLE_NAME = 'VrstePlacanja' AND COLUMN_NAME = 'Grupa') " & _
                    "ALTER TABLE VrstePlacanja ADD Grupa nvarchar (50) NOT NULL DEFAULT ((''))"
            myCommand.CommandText = mySup
            myCommand.ExecuteNonQuery()

        Catch ex As Exception

        End Try
    End Sub

    Public Sub RacuniStorno(Optional ByVal myConnection As SqlClient.SqlConnection = Nothing)
        Dim mySup As String = ""
        Dim myCommand As New SqlClient.SqlCommand("", myConnection)
        myCommand.CommandTimeout = 0

        Try


            ' Storno is numeric(18,2) and is separate from the bigint StornoVezaID that
            ' RacuniStornoVeza adds. Both tables get 0 on existing rows, and MPRGlava is skipped
            ' if the RacuniG statement throws.
            mySup = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS " & _
                 "WHERE TABLE_NAME = 'RacuniG' AND COLUMN_NAME = 'Storno') " & _
                 "ALTER TABLE RacuniG ADD Storno numeric (18,2) NOT NULL DEFAULT (0)"
            myCommand.CommandText = mySup
            myCommand.ExecuteNonQuery()

            mySup = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS " & _
                   "WHERE TABLE_NAME = 'MPRGlava' AND COLUMN_NAME = 'Storno') " & _
                   "ALTER TABLE MPRGlava ADD Storno numeric (18,2) NOT NULL DEFAULT (0)"
            myCommand.CommandText = mySup
            myCommand.ExecuteNonQuery()

        Catch ex As Exception

        End Try
    End Sub

End Module
