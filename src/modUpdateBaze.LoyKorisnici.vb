' These routines bring a SQL Server database up to the tables, columns and lookup rows the program
' expects, by sending T-SQL through a SqlCommand built on the given connection and the module's
' mTransaction. Most steps sit behind IF NOT EXISTS checks against INFORMATION_SCHEMA.TABLES or
' INFORMATION_SCHEMA.COLUMNS, so running them again on a database that already has the table or
' column leaves it as it is. UpdateDrzaveJezici instead rewrites two lookup tables on every call.
' Every routine swallows errors in empty Catch blocks, so a caller gets no sign of failure, and a
' failed statement skips whatever follows it inside the same Try. The routines share no state
' beyond mTransaction and do not call one another.
Imports System.Data.SqlClient

Partial Module modUpdateBaze


    ''' <summary>
    ''' Creates LoyalityCardOwner with an identity key and a named default for every non-key column,
    ''' all sent to the server as one batch.
    ''' </summary>
    Private Sub LoyKorisnici(Optional ByVal myConnection As SqlConnection = Nothing)
        Dim S As String = ""
        ' Passing mTransaction ties the command to the module's transaction, so these changes
        ' commit or roll back with it. When myConnection is left as Nothing, ExecuteNonQuery
        ' throws, the Catch swallows the exception and the method changes nothing.
        Dim SqlCommand As New SqlCommand("", myConnection, mTransaction)
        ' A CommandTimeout of 0 removes the limit, so a long schema change on a large table is not
        ' cut off by the default 30-second timeout.
        SqlCommand.CommandTimeout = 0
        Try

            ' In T-SQL the IF governs only the CREATE TABLE statement, so the ALTER TABLE ADD
            ' CONSTRAINT statements after each semicolon run on every call. On the first run they
            ' attach the defaults. For example, an INSERT that supplies only NazivLoyKorisnik =
            ' 'X' gets '' for the text columns, 1 for Aktivan and 0 for VlasnikID, which satisfies
            ' every NOT NULL column. When the table already exists, those constraint names are
            ' taken, the server reports an error, and the empty Catch below discards it.
            S = " IF NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.TABLES WHERE TABLE_NAME = 'LoyalityCardOwner' ) CREATE TABLE [dbo].[LoyalityCardOwner]( " & _
                vbTab & "[LoyKorisnikID] [int] IDENTITY(1,1) NOT NULL, " & _
                vbTab & "[NazivLoyKorisnik] [nvarchar](100) NOT NULL, " & _
                vbTab & "[PTT] [nvarchar](50) NOT NULL, " & _
                vbTab & "[Grad] [nvarchar](50) NOT NULL, " & _
                vbTab & "[Adresakorisnika] [nvarchar](100) NOT NULL, " & _
                vbTab & "[EmailKorisnika] [nvarchar](100) NOT NULL, " & _
                vbTab & "[OIBKorisnika] [nvarchar](100) NOT NULL, " & _
                vbTab & "[Aktivan] [bit] NOT NULL, " & _
                vbTab & "[RazlogNeaktivnosti] [nvarchar](255) NOT NULL, " & _
                vbTab & "[Napomena] [nvarchar](255) NOT NULL, " & _
                vbTab & "[VlasnikID] [bigint] NOT NULL, " & _
                " CONSTRAINT [PK_LoyalityCardOwner] PRIMARY KEY CLUSTERED  " & _
                "( " & _
                "            [LoyKorisnikID] Asc )WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY] " & _
                ") ON [PRIMARY] " & _
                "; " & _
                "ALTER TABLE [dbo].[LoyalityCardOwner] ADD  CONSTRAINT [DF_LoyalityCardOwner_NazivLoyKorisnik]  DEFAULT ('') FOR [NazivLoyKorisnik] " & _
                "; " & _
                "ALTER TABLE [dbo].[LoyalityCardOwner] ADD  CONSTRAINT [DF_LoyalityCardOwner_PTT]  DEFAULT ('') FOR [PTT] " & _
                "; " & _
                "ALTER TABLE [dbo].[LoyalityCardOwner] ADD  CONSTRAINT [DF_LoyalityCardOwner_Grad]  DEFAULT ('') FOR [Grad] " & _
                "; " & _
                "ALTER TABLE [dbo].[LoyalityCardOwner] ADD  CONSTRAINT [DF_LoyalityCardOwner_Adresakorisnika]  DEFAULT ('') FOR [Adresakorisnika] " & _
                "; " & _
                "ALTER TABLE [dbo].[LoyalityCardOwner] ADD  CONSTRAINT [DF_LoyalityCardOwner_EmailKorisnika]  DEFAULT ('') FOR [EmailKorisnika]  " & _
                "; " & _
                "ALTER TABLE [dbo].[LoyalityCardOwner] ADD  CONSTRAINT [DF_LoyalityCardOwner_OIBKorisnika]  DEFAULT ('') FOR [OIBKorisnika] " & _
                "; " & _
                "ALTER TABLE [dbo].[LoyalityCardOwner] ADD  CONSTRAINT [DF_LoyalityCardOwner_Aktivan]  DEFAULT ((1)) FOR [Aktivan]  " & _
                "; " & _
                "ALTER TABLE [dbo].[LoyalityCardOwner] ADD  CONSTRAINT [DF_LoyalityCardOwner_RazlogNeaktivnosti]  DEFAULT ('') FOR [RazlogNeaktivnosti] " & _
                "; " & _
                "ALTER TABLE [dbo].[LoyalityCardOwner] ADD  CONSTRAINT [DF_LoyalityCardOwner_Napomena]  DEFAULT ('') FOR [Napomena] " & _
                "; " & _
                "ALTER TABLE [dbo].[LoyalityCardOwner] ADD  CONSTRAINT [DF_LoyalityCardOwner_VlasnikID]  DEFAULT ((0)) FOR [VlasnikID] " & _
                "; "

            ' The CREATE and the ten ALTER statements reach the server together as one batch
            ' through a single ExecuteNonQuery.
            SqlCommand.CommandText = S
            SqlCommand.ExecuteNonQuery()
        Catch ex As Exception

        End Try
    End Sub


    ''' <summary>
    ''' Adds seven columns to LoyalityCard, each behind its own existence check, all inside one Try.
    ''' The first statement that throws stops the remaining additions for this call. A later call
    ''' can still add them, because columns that already exist are skipped.
    ''' </summary>
    Private Sub Loy_card_dodatci(Optional ByVal myConnection As SqlConnection = Nothing)
        Dim S As String = ""
        Dim SqlCommand As New SqlCommand("", myConnection, mTransaction)
        SqlCommand.CommandTimeout = 0
        Try
            ' Adding an IDENTITY column to a table that already has rows gives those rows
            ' generated numbers starting at 1. SQL Server allows only one identity column per
            ' table, so this statement throws if LoyalityCard already has one under another name,
            ' and the six columns below are then not added.
            S = "IF NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'LoyalityCard' AND COLUMN_NAME = 'LoyCardID') ALTER TABLE LoyalityCard ADD LoyCardID int IDENTITY(1, 1) "
            SqlCommand.CommandText = S
            SqlCommand.ExecuteNonQuery()
            ' Declaring NOT NULL together with DEFAULT 0 is what lets SQL Server add the column to
            ' a populated table: it fills every existing row with 0, so cards stored earlier read
            ' KorisnikID = 0.
            S = "IF NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'LoyalityCard' AND COLUMN_NAME = 'KorisnikID') ALTER TABLE LoyalityCard ADD KorisnikID int NOT NULL DEFAULT 0"
            SqlCommand.CommandText = S
            SqlCommand.ExecuteNonQuery()
            S = "IF NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'LoyalityCard' AND COLUMN_NAME = 'GrupaID') ALTER TABLE LoyalityCard ADD GrupaID int NOT NULL DEFAULT 0"
            SqlCommand.CommandText = S
            SqlCommand.ExecuteNonQuery()
            ' decimal(18,2) keeps two places after the point, so a value of 150.456 is stored as
            ' 150.46. Existing rows receive 0.00.
            S = "IF NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'LoyalityCard' AND COLUMN_NAME = 'LimitIznos') ALTER TABLE LoyalityCard ADD LimitIznos decimal(18,2) NOT NULL DEFAULT 0"
            SqlCommand.CommandText = S
            SqlCommand.ExecuteNonQuery()
            S = "IF NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'LoyalityCard' AND COLUMN_NAME = 'LimitIznosM') ALTER TABLE LoyalityCard ADD LimitIznosM decimal(18,2) NOT NULL DEFAULT 0"
            SqlCommand.CommandText = S
            SqlCommand.ExecuteNonQuery()
            ' LimitTip arrives as a plain int defaulting to 0. Nothing in this file gives meaning
            ' to its values.
            S = "IF NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'LoyalityCard' AND COLUMN_NAME = 'LimitTip') ALTER TABLE LoyalityCard ADD LimitTip int NOT NULL DEFAULT 0"
            SqlCommand.CommandText = S
            SqlCommand.ExecuteNonQuery()
            ' As a bit defaulting to 0, IsGrupa reads 0 on every card that existed before the
            ' column was added.
            S = "IF NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'LoyalityCard' AND COLUMN_NAME = 'IsGrupa') ALTER TABLE LoyalityCard ADD IsGrupa bit NOT NULL DEFAULT 0"
            SqlCommand.CommandText = S
            SqlCommand.ExecuteNonQuery()
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Replaces the whole content of Drzave and Jezici with fixed lists on every call, with no
    ''' existence check. Any row held in these tables before the call is deleted, whatever its ID.
    ''' Here the command is created inside the Try.
    ''' </summary>
    Private Sub UpdateDrzaveJezici(Optional ByVal myConnection As SqlConnection = Nothing)
        Try
            Dim S As String = ""

            Dim SqlCommand As New SqlCommand("", myConnection, mTransaction)
            SqlCommand.CommandTimeout = 0

            ' The DELETE and six INSERTs form one batch, with IDs 0 to 5 supplied explicitly, so
            ' Drzave.ID must accept given values. The same ID pairs a country here with its
            ' language in Jezici, for example ID 4 is 'US - United States' with 'USD' and
            ' 'Engleski - English'.
            S = " DELETE FROM Drzave; " & _
                " INSERT INTO Drzave (ID, Drzava, Moneta) Values (0,'Hrvatska - Croatia','kn'); " & _
                "INSERT INTO Drzave (ID, Drzava, Moneta) Values (1,'Bosna i Hercegovina - Bosnia and Herzegovina','KM'); " & _
                "INSERT INTO Drzave (ID, Drzava, Moneta) Values (2,'Slovenija - Slovenia','EUR'); " & _
                "INSERT INTO Drzave (ID, Drzava, Moneta) Values (3,'Srbija - Serbia','Din'); " & _
                "INSERT INTO Drzave (ID, Drzava, Moneta) Values (4,'US - United States','USD'); " & _
                "INSERT INTO Drzave (ID, Drzava, Moneta) Values (5,'Rumunjska - Romania','leu')"

            ' If this batch throws, the Catch also skips the Jezici step, so Jezici keeps whatever
            ' it held before.
            SqlCommand.CommandText = S
            SqlCommand.ExecuteNonQuery()

            ' Same delete-then-insert pattern for Jezici, with the same six IDs in the same order
            ' as the Drzave list.
            S = " DELETE FROM Jezici; " & _
                " INSERT INTO Jezici (ID, Jezik) Values (0,'Hrvatski - Croatian'); " & _
                "INSERT INTO Jezici (ID, Jezik) Values (1,'Bosanski - Bosnian'); " & _
                "INSERT INTO Jezici (ID, Jezik) Values (2,'Slovenski - Slovenian'); " & _
                "INSERT INTO Jezici (ID, Jezik) Values (3,'Srpski - Serbian'); " & _
                "INSERT INTO Jezici (ID, Jezik) Values (4,'Engleski - English'); " & _
                "INSERT INTO Jezici (ID, Jezik) Values (5,'Rumunjski - Romanian')"

            SqlCommand.CommandText = S
            SqlCommand.ExecuteNonQuery()

        Catch ex As Exception
        End Try


    End Sub
    ''' <summary>
    ''' Adds ZadnjiPromet to MedjusklG. Existing rows receive 1900-01-01 from the default, and new
    ''' rows get that date too unless an insert supplies one.
    ''' </summary>
    Private Sub MSGlava_zadnjiPromet(Optional ByVal myConnection As SqlConnection = Nothing)
        Dim S As String = ""
        Dim SqlCommand As New SqlCommand("", myConnection, mTransaction)
        SqlCommand.CommandTimeout = 0
        Try
            S = "IF NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'MedjusklG' AND COLUMN_NAME = 'ZadnjiPromet') ALTER TABLE MedjusklG ADD ZadnjiPromet datetime NOT NULL DEFAULT '1900-01-01'"
            SqlCommand.CommandText = S
            SqlCommand.ExecuteNonQuery()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Adds the same int column ADCentCampaignID, defaulting to 0, to RacuniG and then MPRGlava. If
    ''' the RacuniG step throws, MPRGlava is left unchanged in this call.
    ''' </summary>
    Private Sub Racuni_ADCent(Optional ByVal myConnection As SqlConnection = Nothing)
        Dim S As String = ""
        Dim SqlCommand As New SqlCommand("", myConnection, mTransaction)
        SqlCommand.CommandTimeout = 0
        Try
            S = "IF NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'RacuniG' AND COLUMN_NAME = 'ADCentCampaignID') ALTER TABLE RacuniG ADD ADCentCampaignID int NOT NULL DEFAULT 0"
            SqlCommand.CommandText = S
            SqlCommand.ExecuteNonQuery()
            S = "IF NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'MPRGlava' AND COLUMN_NAME = 'ADCentCampaignID') ALTER TABLE MPRGlava ADD ADCentCampaignID int NOT NULL DEFAULT 0"
            SqlCommand.CommandText = S
            SqlCommand.ExecuteNonQuery()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Adds AndroidStatus to Narudzbe, NarudzbeCook and OrdermanPoruke, and orderman_snr to
    ''' Narudzbe, each as a NOT NULL int defaulting to 0. The steps run in the order shown inside
    ''' one Try, so an error stops every later step.
    ''' </summary>
    Private Sub NarudzbeDashef(Optional ByVal myConnection As SqlConnection = Nothing)
        Dim S As String = ""
        Dim SqlCommand As New SqlCommand("", myConnection, mTransaction)
        SqlCommand.CommandTimeout = 0
        Try
            S = "IF NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'Narudzbe' AND COLUMN_NAME = 'AndroidStatus') ALTER TABLE Narudzbe ADD AndroidStatus INT NOT NULL DEFAULT 0"
            SqlCommand.CommandText = S
            SqlCommand.ExecuteNonQuery()
            S = "IF NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'Narudzbe' AND COLUMN_NAME = 'orderman_snr') ALTER TABLE Narudzbe ADD orderman_snr INT NOT NULL DEFAULT 0"
            SqlCommand.CommandText = S
            SqlCommand.ExecuteNonQuery()
            S = "IF NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'NarudzbeCook' AND COLUMN_NAME = 'AndroidStatus') ALTER TABLE NarudzbeCook ADD AndroidStatus INT NOT NULL DEFAULT 0"
            SqlCommand.CommandText = S
            SqlCommand.ExecuteNonQuery()
            S = "IF NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'OrdermanPoruke' AND COLUMN_NAME = 'AndroidStatus') ALTER TABLE OrdermanPoruke ADD AndroidStatus INT NOT NULL DEFAULT 0"
            SqlCommand.CommandText = S
            SqlCommand.ExecuteNonQuery()
        Catch ex As Exception

        End Try
    End Sub


    ''' <summary>
    ''' Creates SmartPrint if it is missing. It has no primary key and no defaults, and every column
    ''' except ID is nullable, so a row inserted without TimeStamp, deleted or printed holds NULL
    ''' there. ID is still filled from the identity seed starting at 1.
    ''' </summary>
    Private Sub SmartPrint_tablica(Optional ByVal myConnection As SqlConnection = Nothing)
        Dim S As String = ""
        Dim SqlCommand As New SqlCommand("", myConnection, mTransaction)
        SqlCommand.CommandTimeout = 0
        Try
            ' TEXTIMAGE_ON places the nvarchar(max) data of print_text on the PRIMARY filegroup,
            ' alongside the rows.
            S = "IF NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.TABLES WHERE TABLE_NAME = 'SmartPrint') " & _
                " CREATE TABLE [dbo].[SmartPrint]( " & _
                "     [ID] [int] IDENTITY(1,1) NOT NULL, " & _
                "     [TimeStamp] [datetime] NULL, " & _
                "     [sender] [nvarchar](100) NULL, " & _
                "     [printer_name] [nvarchar](50) NULL, " & _
                "     [print_text] [nvarchar](max) NULL, " & _
                "     [deleted] [bit] NULL, " & _
                "     [printed] [datetime] NULL " & _
                ") ON [PRIMARY] TEXTIMAGE_ON [PRIMARY]"
            SqlCommand.CommandText = S
            SqlCommand.ExecuteNonQuery()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Creates SmartPrimke with a single non-null int column MT and no key, so the same MT value
    ''' can be stored more than once.
    ''' </summary>
    Private Sub SmartPrimke_tablica(Optional ByVal myConnection As SqlConnection = Nothing)
        Dim S As String = ""
        Dim SqlCommand As New SqlCommand("", myConnection, mTransaction)
        SqlCommand.CommandTimeout = 0
        Try
            S = "IF NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.TABLES WHERE TABLE_NAME = 'SmartPrimke') " & _
                " CREATE TABLE [dbo].[SmartPrimke]( " & _
                "[MT] [int] NOT NULL " & _
                ") ON [PRIMARY]"
            SqlCommand.CommandText = S
            SqlCommand.ExecuteNonQuery()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Adds Auto to VPRGLAVA as a non-null bit. Existing rows get 0.
    ''' </summary>
    Private Sub VPRGLAVA_Auto(Optional ByVal myConnection As SqlConnection = Nothing)
        Dim S As String = ""
        Dim SqlCommand As New SqlCommand("", myConnection, mTransaction)
        SqlCommand.CommandTimeout = 0
        Try
            S = "IF NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'VPRGLAVA' AND COLUMN_NAME = 'Auto') ALTER TABLE VPRGLAVA ADD Auto BIT NOT NULL DEFAULT 0"
            SqlCommand.CommandText = S
            SqlCommand.ExecuteNonQuery()
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' IDStornoRacuna is a bigint defaulting to 0, so every existing VPRGLAVA row reads 0 in it.
    ''' </summary>
    Private Sub VPRGLAVA_IDStornoRacuna(Optional ByVal myConnection As SqlConnection = Nothing)
        Dim S As String = ""
        Dim SqlCommand As New SqlCommand("", myConnection, mTransaction)
        SqlCommand.CommandTimeout = 0
        Try
            S = "IF NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'VPRGLAVA' AND COLUMN_NAME = 'IDStornoRacuna') ALTER TABLE VPRGLAVA ADD IDStornoRacuna bigint NOT NULL DEFAULT 0"
            SqlCommand.CommandText = S
            SqlCommand.ExecuteNonQuery()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Adds ZendalioCombo to Artikli and then Narudzbe. A failure on Artikli leaves Narudzbe
    ''' without the column for this call.
    ''' </summary>
    Private Sub Artikli_Narudzbe_ZendalioCombo(Optional ByVal myConnection As SqlConnection = Nothing)
        Dim S As String = ""
        Dim SqlCommand As New SqlCommand("", myConnection, mTransaction)
        SqlCommand.CommandTimeout = 0
        Try
            S = "IF NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'Artikli' AND COLUMN_NAME = 'ZendalioCombo') ALTER TABLE Artikli ADD ZendalioCombo bit NOT NULL DEFAULT 0"
            SqlCommand.CommandText = S
            SqlCommand.ExecuteNonQuery()
            S = "IF NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'Narudzbe' AND COLUMN_NAME = 'ZendalioCombo') ALTER TABLE Narudzbe ADD ZendalioCombo bit NOT NULL DEFAULT 0"
            SqlCommand.CommandText = S
            SqlCommand.ExecuteNonQuery()
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Adds Prepaid to Artikli as a non-null bit. Existing items read 0.
    ''' </summary>
    Private Sub Artikli_Prepaid(Optional ByVal myConnection As SqlConnection = Nothing)
        Dim S As String = ""
        Dim SqlCommand As New SqlCommand("", myConnection, mTransaction)
        SqlCommand.CommandTimeout = 0
        Try
            S = "IF NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'Artikli' AND COLUMN_NAME = 'Prepaid') ALTER TABLE Artikli ADD Prepaid bit NOT NULL DEFAULT 0"
            SqlCommand.CommandText = S
            SqlCommand.ExecuteNonQuery()
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Creates ADCentSlike and then adds LicenceGUID, in two separate Try blocks. The column step
    ''' therefore runs even when the CREATE throws, and it also reaches a table that already exists
    ''' without LicenceGUID.
    ''' </summary>
    Private Sub ADCent_Slike(Optional ByVal myConnection As SqlConnection = Nothing)
        Dim S As String = ""
        Dim SqlCommand As New SqlCommand("", myConnection, mTransaction)
        SqlCommand.CommandTimeout = 0
        Try
            ' Here the defaults are declared inline with each column. Guid is the clustered
            ' primary key, so each row needs a distinct value: a second insert that omits Guid
            ' would take the default '' and collide with the first such row. Datum's default 0
            ' converts to the datetime 1900-01-01.
            S = "IF NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.TABLES WHERE TABLE_NAME = 'ADCentSlike') " & _
                " CREATE TABLE [dbo].[ADCentSlike]( " & _
                vbTab & "[Guid] [nvarchar](100) NOT NULL CONSTRAINT [DF_1Klik_Guid]  DEFAULT (''), " & _
                vbTab & "[ImageType] [nvarchar](50) NOT NULL CONSTRAINT [DF_1Klik_ImageType]  DEFAULT (''), " & _
                vbTab & "[CampaignId] [int] NOT NULL CONSTRAINT [DF_1Klik_CampaignId]  DEFAULT ((0)), " & _
                vbTab & "[CampaignName] [nvarchar](100) NOT NULL CONSTRAINT [DF_1Klik_CampaignName]  DEFAULT (''), " & _
                vbTab & "[LicenceId] [int] NOT NULL CONSTRAINT [DF_1Klik_LicenceId]  DEFAULT ((0)), " & _
                vbTab & "[ImageWidth] [int] NOT NULL CONSTRAINT [DF_1Klik_ImageWidth]  DEFAULT ((0)), " & _
                vbTab & "[Slika] [varbinary](max) NOT NULL CONSTRAINT [DF_1Klik_Slika]  DEFAULT ((0)), " & _
                vbTab & "[Datum] [datetime] NOT NULL CONSTRAINT [DF_ADCentSlike_Datum]  DEFAULT ((0)), " & _
                "CONSTRAINT [PK_1Klik] PRIMARY KEY CLUSTERED  ( " & _
                vbTab & "[Guid] ASC " & _
                ")WITH (PAD_INDEX = OFF, STATISTICS_NORECOMPUTE = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS = ON, ALLOW_PAGE_LOCKS = ON) ON [PRIMARY] " & _
                ") ON [PRIMARY] TEXTIMAGE_ON [PRIMARY]"
            SqlCommand.CommandText = S
            SqlCommand.ExecuteNonQuery()
        Catch ex As Exception

        End Try
        Try
            ' Existing rows of ADCentSlike receive '' for LicenceGUID, which is nvarchar(50), half
            ' the length of the Guid column.
            S = "IF NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'ADCentSlike' AND COLUMN_NAME = 'LicenceGUID') ALTER TABLE ADCentSlike ADD LicenceGUID nvarchar(50) NOT NULL DEFAULT ''"
            SqlCommand.CommandText = S
            SqlCommand.ExecuteNonQuery()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Creates MinKolicine keyed on the pair MT and IDArtikla, so each pair holds at most one
    ''' minimum quantity. Because IGNORE_DUP_KEY is OFF, inserting the same pair twice fails with a
    ''' key violation instead of being skipped. numeric(18,3) keeps three decimals, so 2.5 is stored
    ''' as 2.500.
    ''' </summary>
    Private Sub MinKolicine(Optional ByVal myConnection As SqlConnection = Nothing)
        Dim S As String = ""
        Dim SqlCommand As New SqlCommand("", myConnection, mTransaction)
        SqlCommand.CommandTimeout = 0
        Try
            S = "IF NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.TABLES WHERE TABLE_NAME = 'MinKolicine') " & _
                " CREATE TABLE [dbo].[MinKolicine]( " & _
                vbTab & "[MT] [int] NOT NULL CONSTRAINT [DF_MinKolicine_MT]  DEFAULT ((0)), " & _
                vbTab & "[IDArtikla] [bigint] NOT NULL CONSTRAINT [DF_MinKolicine_IDArtikla]  DEFAULT ((0)), " & _
                vbTab & "[MinKolicina] [numeric](18, 3) NOT NULL CONSTRAINT [DF_MinKolicine_MinKolicina]  DEFAULT ((0)), " & _
                " CONSTRAINT [PK_MinKolicine] PRIMARY KEY CLUSTERED  ( " & _
                vbTab & "[MT] ASC, " & _
                vbTab & "[IDArtikla] ASC " & _
                ")WITH (PAD_INDEX = OFF, STATISTICS_NORECOMPUTE = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS = ON, ALLOW_PAGE_LOCKS = ON) ON [PRIMARY] " & _
                ") ON [PRIMARY]"
            SqlCommand.CommandText = S
            SqlCommand.ExecuteNonQuery()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Adds PDV (int, default 1) and PP (bit, default 0) to VPRGlava and then OtpremnicaG, so
    ''' existing documents in both tables read PDV = 1 and PP = 0. All four steps share one Try, so
    ''' a failure on either VPRGlava step leaves OtpremnicaG unchanged.
    ''' </summary>
    Private Sub VPRGlava_OtpremnicaG(Optional ByVal myConnection As SqlConnection = Nothing)
        Dim S As String = ""
        Dim SqlCommand As New SqlCommand("", myConnection, mTransaction)
        SqlCommand.CommandTimeout = 0
        Try
            S = "IF NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'VPRGlava' AND COLUMN_NAME = 'PDV') ALTER TABLE VPRGlava ADD PDV int NOT NULL DEFAULT 1"
            SqlCommand.CommandText = S
            SqlCommand.ExecuteNonQuery()
            S = "IF NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'VPRGlava' AND COLUMN_NAME = 'PP') ALTER TABLE VPRGlava ADD PP bit NOT NULL DEFAULT 0"
            SqlCommand.CommandText = S
            SqlCommand.ExecuteNonQuery()
            S = "IF NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'OtpremnicaG' AND COLUMN_NAME = 'PDV') ALTER TABLE OtpremnicaG ADD PDV int NOT NULL DEFAULT 1"
            SqlCommand.CommandText = S
            SqlCommand.ExecuteNonQuery()
            S = "IF NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'OtpremnicaG' AND COLUMN_NAME = 'PP') ALTER TABLE OtpremnicaG ADD PP bit NOT NULL DEFAULT 0"
            SqlCommand.CommandText = S
            SqlCommand.ExecuteNonQuery()
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Adds Neoporezivo and NeoporNapomena to PoreziPDV, RacuniPorezi and MPRPorezi, split across
    ''' four Try blocks. The two PoreziPDV columns are tried independently, while each other table
    ''' gets its pair in one block. A failure on RacuniPorezi.Neoporezivo therefore skips
    ''' RacuniPorezi.NeoporNapomena, but MPRPorezi is still attempted.
    ''' </summary>
    Private Sub PoreziPDV_Neoporezivo(Optional ByVal myConnection As SqlConnection = Nothing)
        Dim S As String = ""
        Dim SqlCommand As New SqlCommand("", myConnection, mTransaction)
        SqlCommand.CommandTimeout = 0
        Try
            S = "IF NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'PoreziPDV' AND COLUMN_NAME = 'Neoporezivo') ALTER TABLE PoreziPDV ADD Neoporezivo bit NOT NULL DEFAULT 0"
            SqlCommand.CommandText = S
            SqlCommand.ExecuteNonQuery()
        Catch ex As Exception

        End Try
        Try
            ' Has its own Try, so NeoporNapomena is added to PoreziPDV even when the Neoporezivo
            ' step above threw. Existing rows get an empty string.
            S = "IF NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'PoreziPDV' AND COLUMN_NAME = 'NeoporNapomena') ALTER TABLE PoreziPDV ADD NeoporNapomena nvarchar(100) NOT NULL DEFAULT ''"
            SqlCommand.CommandText = S
            SqlCommand.ExecuteNonQuery()
        Catch ex As Exception

        End Try
        Try
            ' RacuniPorezi gets the same two columns as PoreziPDV, with the same types and
            ' defaults.
            S = "IF NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'RacuniPorezi' AND COLUMN_NAME = 'Neoporezivo') ALTER TABLE RacuniPorezi ADD Neoporezivo bit NOT NULL DEFAULT 0"
            SqlCommand.CommandText = S
            SqlCommand.ExecuteNonQuery()
            S = "IF NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'RacuniPorezi' AND COLUMN_NAME = 'NeoporNapomena') ALTER TABLE RacuniPorezi ADD NeoporNapomena nvarchar(100) NOT NULL DEFAULT ''"
            SqlCommand.CommandText = S
            SqlCommand.ExecuteNonQuery()
        Catch ex As Exception

        End Try
        Try
            ' The MPRPorezi pair matches the other two tables, so all three tables end with both
            ' columns once each step has succeeded on some call.
            S = "IF NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'MPRPorezi' AND COLUMN_NAME = 'Neoporezivo') ALTER TABLE MPRPorezi ADD Neoporezivo bit NOT NULL DEFAULT 0"
            SqlCommand.CommandText = S
            SqlCommand.ExecuteNonQuery()
            S = "IF NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'MPRPorezi' AND COLUMN_NAME = 'NeoporNapomena') ALTER TABLE MPRPorezi ADD NeoporNapomena nvarchar(100) NOT NULL DEFAULT ''"
            SqlCommand.CommandText = S
            SqlCommand.ExecuteNonQuery()
        Catch ex As Exception

        End Try
    End Sub
End Module
