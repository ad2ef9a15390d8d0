' Brings an existing SQL Server database up to the schema the program expects, with one step per
' public Sub. Some steps create whole tables with primary keys, default constraints and indexes,
' others add single columns or rebuild an index. Every Sub builds its own SqlCommand on the passed
' connection and the module-level mTransaction, so its statements join whatever transaction the
' caller holds. Column additions check INFORMATION_SCHEMA first, while most table creations simply
' fail when the table already exists. Every Catch is empty, so a failed statement skips the rest
' of its Try and no exception reaches the caller.
Partial Module modUpdateBaze

    ''' <summary>
    ''' Creates the bar handover header (ZaduzenjeSankaG) and item (ZaduzenjeSankaS) tables. The
    ''' header steps have their own Try, so where ZaduzenjeSankaG already exists its CREATE fails
    ''' and the item table is still created when missing.
    ''' </summary>
    Public Sub ZaduzenjeSanka(Optional ByVal myConnection As SqlClient.SqlConnection = Nothing)
        Dim Cmd As System.Data.SqlClient.SqlCommand
        Dim strSQL As String = ""

        ' mTransaction is module state that is not set here. If myConnection is left at its
        ' default of Nothing, the command has no connection, so the first ExecuteNonQuery throws
        ' straight into the Catch and nothing is changed.
        Cmd = New System.Data.SqlClient.SqlCommand("", myConnection, mTransaction)
        ' A CommandTimeout of 0 lets each statement wait without limit rather than being cut off
        ' while an ALTER or CREATE INDEX works through or locks a large table.
        Cmd.CommandTimeout = 0

        Try
            ' The defaults and the index share this Try with the CREATE, so a rerun skips them
            ' along with it. A header table created by a run that failed before the index
            ' therefore never receives the index on any later call.
            Try
            ' ID is an identity starting at 1, so inserts omit it and take the generated value.
            ' Every column is NOT NULL, so an insert that leaves out a column depends on the
            ' defaults added in the next batch.
            strSQL = " CREATE TABLE [dbo].[ZaduzenjeSankaG]( " & _
                    "[ID] [bigint] IDENTITY(1,1) NOT NULL, " & _
                    "[MT] [bigint] NOT NULL, " & _
                    "[Otpremno] [int] NOT NULL, " & _
                    "[Dopremno] [int] NOT NULL, " & _
                    "[Godina] [int] NOT NULL, " & _
                    "[Broj] [bigint] NOT NULL, " & _
                    "[Datum] [datetime] NOT NULL, " & _
                    "[Napomena] [nvarchar](255) NOT NULL, " & _
                    "[DatumZaklj] [datetime] NOT NULL, " & _
                    "[RealDatumZaklj] [datetime] NOT NULL, " & _
                    "[DatumStorno] [datetime] NOT NULL, " & _
                    "[RealDatumStorno] [datetime] NOT NULL, " & _
                    "[UserOrg] [nvarchar](255) NOT NULL, " & _
                    "[UserZaklj] [nvarchar](255) NOT NULL, " & _
                    "[UserStorno] [nvarchar](255) NOT NULL, " & _
                    "[Zakljuceno] [bit] NOT NULL, " & _
                    "[Storno] [bit] NOT NULL, " & _
                    "[SmartCommStatus] [int] NOT NULL, " & _
                    "CONSTRAINT [PK_ZaduzenjeSankaG] PRIMARY KEY CLUSTERED  " & _
                    "( " & _
                    "[ID] ASC " & _
                    ")WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY] " & _
                    ") ON [PRIMARY]"
            Cmd.CommandText = strSQL
            Cmd.ExecuteNonQuery()

            ' The seventeen ALTERs go as one batch, and an error in any of them makes
            ' ExecuteNonQuery throw, so the index step is skipped. DEFAULT ((0)) on the datetime
            ' columns converts to 1900-01-01, the datetime zero, so a date left out reads as that
            ' value rather than NULL.
            strSQL = " ALTER TABLE [dbo].[ZaduzenjeSankaG] ADD  CONSTRAINT [DF_ZaduzenjeSankaG_MT]  DEFAULT ((0)) FOR [MT]; " & _
                    "ALTER TABLE [dbo].[ZaduzenjeSankaG] ADD  CONSTRAINT [DF_ZaduzenjeSankaG_Otpremno]  DEFAULT ((0)) FOR [Otpremno]; " & _
                    "ALTER TABLE [dbo].[ZaduzenjeSankaG] ADD  CONSTRAINT [DF_ZaduzenjeSankaG_Dopremno]  DEFAULT ((0)) FOR [Dopremno]; " & _
                    "ALTER TABLE [dbo].[ZaduzenjeSankaG] ADD  CONSTRAINT [DF_ZaduzenjeSankaG_Godina]  DEFAULT ((0)) FOR [Godina]; " & _
                    "ALTER TABLE [dbo].[ZaduzenjeSankaG] ADD  CONSTRAINT [DF_ZaduzenjeSankaG_Broj]  DEFAULT ((0)) FOR [Broj]; " & _
                    "ALTER TABLE [dbo].[ZaduzenjeSankaG] ADD  CONSTRAINT [DF_ZaduzenjeSankaG_Datum]  DEFAULT ((0)) FOR [Datum]; " & _
                    "ALTER TABLE [dbo].[ZaduzenjeSankaG] ADD  CONSTRAINT [DF_ZaduzenjeSankaG_Napomena]  DEFAULT ('') FOR [Napomena]; " & _
                    "ALTER TABLE [dbo].[ZaduzenjeSankaG] ADD  CONSTRAINT [DF_ZaduzenjeSankaG_DatumZaklj]  DEFAULT ((0)) FOR [DatumZaklj]; " & _
                    "ALTER TABLE [dbo].[ZaduzenjeSankaG] ADD  CONSTRAINT [DF_ZaduzenjeSankaG_RealDatumZaklj]  DEFAULT ((0)) FOR [RealDatumZaklj]; " & _
                    "ALTER TABLE [dbo].[ZaduzenjeSankaG] ADD  CONSTRAINT [DF_ZaduzenjeSankaG_DatumStorno]  DEFAULT ((0)) FOR [DatumStorno]; " & _
                    "ALTER TABLE [dbo].[ZaduzenjeSankaG] ADD  CONSTRAINT [DF_ZaduzenjeSankaG_RealDatumStorno]  DEFAULT ((0)) FOR [RealDatumStorno]; " & _
                    "ALTER TABLE [dbo].[ZaduzenjeSankaG] ADD  CONSTRAINT [DF_ZaduzenjeSankaG_UserOrg]  DEFAULT ('') FOR [UserOrg]; " & _
                    "ALTER TABLE [dbo].[ZaduzenjeSankaG] ADD  CONSTRAINT [DF_ZaduzenjeSankaG_UserZaklj]  DEFAULT ('') FOR [UserZaklj]; " & _
                    "ALTER TABLE [dbo].[ZaduzenjeSankaG] ADD  CONSTRAINT [DF_ZaduzenjeSankaG_UserStorno]  DEFAULT ('') FOR [UserStorno]; " & _
                    "ALTER TABLE [dbo].[ZaduzenjeSankaG] ADD  CONSTRAINT [DF_ZaduzenjeSankaG_Zakljuceno]  DEFAULT ((0)) FOR [Zakljuceno]; " & _
                    "ALTER TABLE [dbo].[ZaduzenjeSankaG] ADD  CONSTRAINT [DF_ZaduzenjeSankaG_Storno]  DEFAULT ((0)) FOR [Storno]; " & _
                    "ALTER TABLE [dbo].[ZaduzenjeSankaG] ADD  CONSTRAINT [DF_ZaduzenjeSankaG_SmartCommStatus]  DEFAULT ((0)) FOR [SmartCommStatus]"
            Cmd.CommandText = strSQL
            Cmd.ExecuteNonQuery()

            ' The index is not unique, so two headers may share MT, Otpremno, Dopremno, Godina and
            ' Broj; the database does not enforce a unique document number.
            strSQL = " CREATE NONCLUSTERED INDEX [IX_ZaduzenjeSankaG] ON [dbo].[ZaduzenjeSankaG] " & _
                    "( " & _
                    "[MT] ASC, " & _
                    "[Otpremno] ASC, " & _
                    "[Dopremno] ASC, " & _
                    "[Godina] ASC, " & _
                    "[Broj] ASC " & _
                    ")WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, SORT_IN_TEMPDB = OFF, IGNORE_DUP_KEY = OFF, DROP_EXISTING = OFF, ONLINE = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY]"
            Cmd.CommandText = strSQL
            Cmd.ExecuteNonQuery()
            Catch ex As Exception
            End Try

            ' The existence test matches TABLE_NAME only, in any schema, so a ZaduzenjeSankaS in
            ' another schema also stops dbo.ZaduzenjeSankaS from being created. The key (ID,
            ' BrStavke) allows many items per ID, numbered by BrStavke, and no foreign key ties ID
            ' to the header table.
            strSQL = " IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.TABLES WHERE TABLE_NAME = 'ZaduzenjeSankaS' ) " & _
                     " CREATE TABLE [dbo].[ZaduzenjeSankaS]( " & _
                     "[ID] [bigint] NOT NULL, " & _
                     "[BrStavke] [int] NOT NULL, " & _
                     "[IDArtikla] [bigint] NOT NULL, " & _
                     "[EAN] [nvarchar](80) NOT NULL, " & _
                     "[NazivArtikla] [nvarchar](100) NOT NULL, " & _
                     "[UnesenaKolicina] [numeric](18, 3) NOT NULL, " & _
                     "[Kolicina] [numeric](18, 3) NOT NULL, " & _
                     "[UdioJMJ] [numeric](18, 3) NOT NULL, " & _
                     "[Ambalaza] [numeric](18, 2) NOT NULL, " & _
                     "CONSTRAINT [PK_ZaduzenjeSankovaS] PRIMARY KEY CLUSTERED ( " & _
                     "[ID] ASC, " & _
                     "[BrStavke] ASC " & _
                     ")WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY] " & _
                     ") ON [PRIMARY]"
            Cmd.CommandText = strSQL
            Cmd.ExecuteNonQuery()

            ' Unlike the CREATE above, this batch has no guard. Once the table carries these
            ' defaults, adding them again finds the columns already bound, ExecuteNonQuery throws
            ' and the outer Catch ends the method. ID and BrStavke get no default and must always
            ' be supplied.
            strSQL = " ALTER TABLE [dbo].[ZaduzenjeSankaS] ADD  CONSTRAINT [DF_ZaduzenjeSankovaS_IDArtikla]  DEFAULT ((0)) FOR [IDArtikla]; " & _
                    "ALTER TABLE [dbo].[ZaduzenjeSankaS] ADD  CONSTRAINT [DF_ZaduzenjeSankaS_EAN]  DEFAULT ('') FOR [EAN]; " & _
                    "ALTER TABLE [dbo].[ZaduzenjeSankaS] ADD  CONSTRAINT [DF_ZaduzenjeSankaS_NazivArtikla]  DEFAULT ('') FOR [NazivArtikla]; " & _
                    "ALTER TABLE [dbo].[ZaduzenjeSankaS] ADD  CONSTRAINT [DF_ZaduzenjeSankovaS_UnesenaKolicina]  DEFAULT ((0)) FOR [UnesenaKolicina]; " & _
                    "ALTER TABLE [dbo].[ZaduzenjeSankaS] ADD  CONSTRAINT [DF_ZaduzenjeSankovaS_Kolicina]  DEFAULT ((0)) FOR [Kolicina]; " & _
                    "ALTER TABLE [dbo].[ZaduzenjeSankaS] ADD  CONSTRAINT [DF_ZaduzenjeSankovaS_UdioJMJ]  DEFAULT ((0)) FOR [UdioJMJ]; " & _
                    "ALTER TABLE [dbo].[ZaduzenjeSankaS] ADD  CONSTRAINT [DF_ZaduzenjeSankovaS_Ambalaza]  DEFAULT ((0)) FOR [Ambalaza]"
            Cmd.CommandText = strSQL
            Cmd.ExecuteNonQuery()

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Creates Podsankovi keyed by (ID, MT), so the same ID may recur under different MT values.
    ''' The CREATE has no guard: on an existing table it throws and the Naziv default is skipped. On
    ''' a new table Naziv defaults to an empty string, while MT and ID must be given.
    ''' </summary>
    Public Sub Podsankovi(Optional ByVal myConnection As SqlClient.SqlConnection = Nothing)
        Dim Cmd As System.Data.SqlClient.SqlCommand
        Dim strSQL As String = ""

        Cmd = New System.Data.SqlClient.SqlCommand("", myConnection, mTransaction)
        Cmd.CommandTimeout = 0

        Try
            strSQL = " CREATE TABLE [dbo].[Podsankovi]( " & _
                     "[MT] [int] NOT NULL, " & _
                     "[ID] [bigint] NOT NULL, " & _
                     "[Naziv] [nvarchar](50) NOT NULL, " & _
                     "CONSTRAINT [PK_Podsankovi] PRIMARY KEY CLUSTERED  ( " & _
                     "[ID] ASC, " & _
                     "[MT] ASC " & _
                     ")WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY] " & _
                     ") ON [PRIMARY]"
            Cmd.CommandText = strSQL
            Cmd.ExecuteNonQuery()

            strSQL = "ALTER TABLE [dbo].[Podsankovi] ADD  CONSTRAINT [DF_Podsankovi_Naziv]  DEFAULT ('') FOR [Naziv]"
            Cmd.CommandText = strSQL
            Cmd.ExecuteNonQuery()

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Adds NazivStola, up to 40 characters, to both RacuniG and MPRGlava. Because the column is
    ''' NOT NULL with a DEFAULT, SQL Server fills every existing row with the default while adding
    ''' it, and the constraint gets a system-generated name. If the RacuniG step throws, the
    ''' MPRGlava step is not attempted.
    ''' </summary>
    Public Sub RacuniNazivStola(Optional ByVal myConnection As SqlClient.SqlConnection = Nothing)
        Dim Cmd As System.Data.SqlClient.SqlCommand
        Dim strSQL As String = ""

        Cmd = New System.Data.SqlClient.SqlCommand("", myConnection, mTransaction)
        Cmd.CommandTimeout = 0

        Try

            strSQL = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'RacuniG' AND COLUMN_NAME = 'NazivStola') " & _
                     " ALTER TABLE RacuniG ADD NazivStola nvarchar(40) NOT NULL DEFAULT ''"
            Cmd.CommandText = strSQL
            Cmd.ExecuteNonQuery()

            strSQL = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'MPRGlava' AND COLUMN_NAME = 'NazivStola') " & _
                     " ALTER TABLE MPRGlava ADD NazivStola nvarchar(40) NOT NULL DEFAULT ''"
            Cmd.CommandText = strSQL
            Cmd.ExecuteNonQuery()

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Adds Porez2 to Artikli and seeds it from Porez only on the call that creates the column.
    ''' bHasPorez2 is settled before the ALTER, so it records whether the column existed beforehand,
    ''' not afterwards.
    ''' </summary>
    Public Sub ArtikliPorez2(Optional ByVal myConnection As SqlClient.SqlConnection = Nothing)
        Dim Cmd As System.Data.SqlClient.SqlCommand
        Dim strSQL As String = ""

        Cmd = New System.Data.SqlClient.SqlCommand("", myConnection, mTransaction)
        Cmd.CommandTimeout = 0

        Try

            Dim DT As DataTable = Nothing
            Dim bHasPorez2 As Boolean = False
            ' A Nothing result or any exception here is read as "Porez2 missing", and is then
            ' confirmed against INFORMATION_SCHEMA before the UPDATE below may run.
            Try
                ' TOP (1) keeps the probe to at most one row, because only whether a table comes
                ' back is tested, never its contents.
                DT = SelectResult("Select TOP (1) Porez2 from Artikli", Nothing, True)
                If IsNothing(DT) Then
                    bHasPorez2 = False
                Else
                    bHasPorez2 = True
                End If
            Catch ex As Exception
                bHasPorez2 = False
            End Try

            If Not bHasPorez2 Then
                ' This catalog count confirms the probe's result, since the probe can also fail
                ' for reasons other than a missing column. COUNT(*) always returns a number, so
                ' CInt gets 0 when Porez2 is absent.
                Cmd.CommandText = "SELECT COUNT(*) FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'Artikli' AND COLUMN_NAME = 'Porez2'"
                bHasPorez2 = CInt(Cmd.ExecuteScalar()) > 0
            End If

            ' The ALTER carries its own catalog guard rather than relying on bHasPorez2, so it
            ' cannot add the column twice.
            strSQL = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'Artikli' AND COLUMN_NAME = 'Porez2') " & _
                     " ALTER TABLE Artikli ADD Porez2 int NOT NULL DEFAULT 0"
            Cmd.CommandText = strSQL
            Cmd.ExecuteNonQuery()

            ' Example: on the first call the probe fails and the count is 0, so bHasPorez2 is
            ' False. The ALTER gives every row Porez2 0, then this UPDATE copies Porez, so an
            ' article with Porez 3 ends with Porez2 3. On later calls the probe succeeds, the
            ' UPDATE is skipped and edited Porez2 values are kept. The UPDATE must be its own
            ' command because a batch that adds Porez2 cannot name it when it is compiled.
            If Not bHasPorez2 Then
                strSQL = "UPDATE Artikli SET Porez2 = Porez"
                Cmd.CommandText = strSQL
                Cmd.ExecuteNonQuery()
            End If


        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Adds integer columns SatiRada and SatiOdmora to Operateri, with 0 in every existing row.
    ''' Each has its own guard, so a later call adds whichever column is still missing.
    ''' </summary>
    Public Sub SatiRadaIOdmoraOperatera(Optional ByVal myConnection As SqlClient.SqlConnection = Nothing)
        Dim Cmd As System.Data.SqlClient.SqlCommand
        Dim strSQL As String = ""

        Cmd = New System.Data.SqlClient.SqlCommand("", myConnection, mTransaction)
        Cmd.CommandTimeout = 0

        Try

            strSQL = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'Operateri' AND COLUMN_NAME = 'SatiRada') " & _
                     " ALTER TABLE Operateri ADD SatiRada int NOT NULL DEFAULT 0"
            Cmd.CommandText = strSQL
            Cmd.ExecuteNonQuery()

            strSQL = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'Operateri' AND COLUMN_NAME = 'SatiOdmora') " & _
                     " ALTER TABLE Operateri ADD SatiOdmora int NOT NULL DEFAULT 0"
            Cmd.CommandText = strSQL
            Cmd.ExecuteNonQuery()

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Adds five NOT NULL text columns to AdresarEvidencijski, each defaulting to an empty string:
    ''' Tel, Fax and Email at 50 characters, and IzdavateljKnjiziceVozila and
    ''' SerijskiBrojKnjiziceVozila at 100. They run in order and the first that throws skips the
    ''' rest. Because each step is guarded, a later call resumes at the first column still missing.
    ''' </summary>
    Public Sub AdresarEvidencijski_1(Optional ByVal myConnection As SqlClient.SqlConnection = Nothing)
        Dim Cmd As System.Data.SqlClient.SqlCommand
        Dim strSQL As String = ""

        Cmd = New System.Data.SqlClient.SqlCommand("", myConnection, mTransaction)
        Cmd.CommandTimeout = 0

        Try

            strSQL = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'AdresarEvidencijski' AND COLUMN_NAME = 'Tel') " & _
                     " ALTER TABLE AdresarEvidencijski ADD Tel nvarchar(50) NOT NULL DEFAULT ''"
            Cmd.CommandText = strSQL
            Cmd.ExecuteNonQuery()

            strSQL = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'AdresarEvidencijski' AND COLUMN_NAME = 'Fax') " & _
                     " ALTER TABLE AdresarEvidencijski ADD Fax nvarchar(50) NOT NULL DEFAULT ''"
            Cmd.CommandText = strSQL
            Cmd.ExecuteNonQuery()

            strSQL = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'AdresarEvidencijski' AND COLUMN_NAME = 'Email') " & _
                     " ALTER TABLE AdresarEvidencijski ADD Email nvarchar(50) NOT NULL DEFAULT ''"
            Cmd.CommandText = strSQL
            Cmd.ExecuteNonQuery()

            strSQL = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'AdresarEvidencijski' AND COLUMN_NAME = 'IzdavateljKnjiziceVozila') " & _
                     " ALTER TABLE AdresarEvidencijski ADD IzdavateljKnjiziceVozila nvarchar(100) NOT NULL DEFAULT ''"
            Cmd.CommandText = strSQL
            Cmd.ExecuteNonQuery()

            strSQL = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'AdresarEvidencijski' AND COLUMN_NAME = 'SerijskiBrojKnjiziceVozila') " & _
                      " ALTER TABLE AdresarEvidencijski ADD SerijskiBrojKnjiziceVozila nvarchar(100) NOT NULL DEFAULT ''"
            Cmd.CommandText = strSQL
            Cmd.ExecuteNonQuery()

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Adds the bit columns PlaviDizel and LozUlje to Artikli_Dodatno. Existing rows get 0 (false),
    ''' so no row has either flag set until it is written.
    ''' </summary>
    Public Sub ArtikliPlaviDizelLozUlje(Optional ByVal myConnection As SqlClient.SqlConnection = Nothing)
        Dim Cmd As System.Data.SqlClient.SqlCommand
        Dim strSQL As String = ""

        Cmd = New System.Data.SqlClient.SqlCommand("", myConnection, mTransaction)
        Cmd.CommandTimeout = 0

        Try

            strSQL = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'Artikli_Dodatno' AND COLUMN_NAME = 'PlaviDizel') " & _
                     " ALTER TABLE Artikli_Dodatno ADD PlaviDizel bit NOT NULL DEFAULT (0)"
            Cmd.CommandText = strSQL
            Cmd.ExecuteNonQuery()

            strSQL = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'Artikli_Dodatno' AND COLUMN_NAME = 'LozUlje') " & _
                     " ALTER TABLE Artikli_Dodatno ADD LozUlje bit NOT NULL DEFAULT (0)"
            Cmd.CommandText = strSQL
            Cmd.ExecuteNonQuery()

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Adds VerzijaDB to Config with the literal default '7-35,9-9', which every existing Config
    ''' row receives when the column is added. Once the column exists the guard skips the ALTER, so
    ''' later calls never reset a stored value.
    ''' </summary>
    Public Sub ConfigVerzijaBaze(Optional ByVal myConnection As SqlClient.SqlConnection = Nothing)
        Dim Cmd As System.Data.SqlClient.SqlCommand
        Dim strSQL As String = ""

        Cmd = New System.Data.SqlClient.SqlCommand("", myConnection, mTransaction)
        Cmd.CommandTimeout = 0

        Try

            strSQL = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'Config' AND COLUMN_NAME = 'VerzijaDB') " & _
                     " ALTER TABLE Config ADD VerzijaDB nvarchar(50) NOT NULL DEFAULT ('7-35,9-9')"
            Cmd.CommandText = strSQL
            Cmd.ExecuteNonQuery()

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Adds the DevizniRacDevize bit to Config, with 0 in existing rows. The column name appears in
    ''' both the guard and the ALTER, so the two must change together.
    ''' </summary>
    Public Sub ConfigDevizniRac_Devize(Optional ByVal myConnection As SqlClient.SqlConnection = Nothing)
        Dim Cmd As System.Data.SqlClient.SqlCommand
        Dim strSQL As String = ""

        Cmd = New System.Data.SqlClient.SqlCommand("", myConnection, mTransaction)
        Cmd.CommandTimeout = 0

        Try

            strSQL = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'Config' AND COLUMN_NAME = 'DevizniRacDevize') " & _
                     " ALTER TABLE Config ADD DevizniRacDevize bit NOT NULL DEFAULT 0"
            Cmd.CommandText = strSQL
            Cmd.ExecuteNonQuery()

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Creates InventuraSkladistaZaliha with one row per (MT, IDArtikla) pair, holding Zaliha as
    ''' numeric(18,3): up to 15 integer digits and three decimals. The CREATE has no guard, so on an
    ''' existing table it throws and the default step is skipped.
    ''' </summary>
    Public Sub InventuraSkladistaZaliha(Optional ByVal myConnection As SqlClient.SqlConnection = Nothing)
        Dim Cmd As System.Data.SqlClient.SqlCommand
        Dim strSQL As String = ""

        Cmd = New System.Data.SqlClient.SqlCommand("", myConnection, mTransaction)
        Cmd.CommandTimeout = 0

        Try

            strSQL = " CREATE TABLE [dbo].[InventuraSkladistaZaliha]( " & _
                    "[MT] [int] NOT NULL, " & _
                    "[IDArtikla] [bigint] NOT NULL, " & _
                    "[Zaliha] [numeric](18, 3) NOT NULL, " & _
                    "CONSTRAINT [PK_InventuraSkladistaZaliha] PRIMARY KEY CLUSTERED ( " & _
                    "[MT] ASC, " & _
                    "[IDArtikla] ASC " & _
                    ")WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY] " & _
                    ") ON [PRIMARY]"
            Cmd.CommandText = strSQL
            Cmd.ExecuteNonQuery()

            strSQL = "ALTER TABLE [dbo].[InventuraSkladistaZaliha] ADD  CONSTRAINT [DF_InventuraSkladistaZaliha_Zaliha]  DEFAULT ((0)) FOR [Zaliha]"
            Cmd.CommandText = strSQL
            Cmd.ExecuteNonQuery()

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Creates Polog with one two-decimal amount per (MT, Kasa) pair. The defaults also cover the
    ''' key columns, so an insert leaving out both gets key (0, 0), and a second such insert
    ''' violates PK_Polog.
    ''' </summary>
    Public Sub Polog(Optional ByVal myConnection As SqlClient.SqlConnection = Nothing)
        Dim Cmd As System.Data.SqlClient.SqlCommand
        Dim strSQL As String = ""

        Cmd = New System.Data.SqlClient.SqlCommand("", myConnection, mTransaction)
        Cmd.CommandTimeout = 0

        Try

            strSQL = " CREATE TABLE [dbo].[Polog]( " & _
                    "[MT] [int] NOT NULL, " & _
                    "[Kasa] [int] NOT NULL, " & _
                    "[Polog] [numeric](18, 2) NOT NULL, " & _
                    "CONSTRAINT [PK_Polog] PRIMARY KEY CLUSTERED  " & _
                    "( " & _
                    "[MT] ASC, " & _
                    "[Kasa] ASC " & _
                    ")WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY] " & _
                    ") ON [PRIMARY]"
            Cmd.CommandText = strSQL
            Cmd.ExecuteNonQuery()

            strSQL = " ALTER TABLE [dbo].[Polog] ADD  CONSTRAINT [DF_Polog_MT]  DEFAULT ((0)) FOR [MT]; " & _
                    "ALTER TABLE [dbo].[Polog] ADD  CONSTRAINT [DF_Polog_Kasa]  DEFAULT ((0)) FOR [Kasa]; " & _
                    "ALTER TABLE [dbo].[Polog] ADD  CONSTRAINT [DF_Polog_Polog]  DEFAULT ((0)) FOR [Polog]"
            Cmd.CommandText = strSQL
            Cmd.ExecuteNonQuery()

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Replaces IX_InventuraG with a unique index over MT, Godina, BrInventure, VrstaSkladista and
    ''' VrstaInventure. The drop and the create sit in separate Try blocks, so the create is still
    ''' attempted when the drop throws.
    ''' </summary>
    Public Sub InventuraUskl(Optional ByVal myConnection As SqlClient.SqlConnection = Nothing)
        Dim Cmd As System.Data.SqlClient.SqlCommand
        Dim strSQL As String = ""

        Cmd = New System.Data.SqlClient.SqlCommand("", myConnection, mTransaction)
        Cmd.CommandTimeout = 0

        Try
            ' The index is dropped only when it exists and the GROUP BY finds no repeated
            ' five-column key. Example: two rows with MT 1, BrInventure 5 and equal Godina,
            ' VrstaSkladista and VrstaInventure form a group with COUNT 2. HAVING keeps it, NOT
            ' EXISTS becomes false and nothing is dropped. If the index is absent, this statement
            ' does nothing and the create below attempts it fresh.
            strSQL = " IF  EXISTS (SELECT * FROM sys.indexes WHERE object_id = OBJECT_ID(N'[dbo].[InventuraG]') AND name = N'IX_InventuraG') " & _
                      "AND NOT EXISTS (SELECT [MT] FROM [dbo].[InventuraG] GROUP BY [MT], [Godina], [BrInventure], [VrstaSkladista], [VrstaInventure] HAVING COUNT(*) > 1) " & _
                      "DROP INDEX [IX_InventuraG] ON [dbo].[InventuraG] WITH ( ONLINE = OFF )"
            Cmd.CommandText = strSQL
            Cmd.ExecuteNonQuery()

        Catch ex As Exception

        End Try

        Try
            ' Recreated as UNIQUE. If existing InventuraG rows already repeat the five key
            ' columns, the create fails silently. The drop above is skipped in that case, so the
            ' earlier IX_InventuraG stays. With IGNORE_DUP_KEY = OFF, later duplicate inserts
            ' raise an error instead of being skipped.
            strSQL = " CREATE UNIQUE NONCLUSTERED INDEX [IX_InventuraG] ON [dbo].[InventuraG] " & _
                     " (" & vbTab & _
                     "[MT] ASC," & vbTab & _
                     "[Godina] ASC," & vbTab & _
                     "[BrInventure] ASC," & vbTab & _
                     "[VrstaSkladista] ASC," & vbTab & _
                     "[VrstaInventure] ASC" & _
                     ")WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, SORT_IN_TEMPDB = OFF, IGNORE_DUP_KEY = OFF, DROP_EXISTING = OFF, ONLINE = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY]"
            ' The vbTab characters placed in the column list are only whitespace to SQL Server and
            ' do not change the index definition.
            Cmd.CommandText = strSQL
            Cmd.ExecuteNonQuery()
        Catch ex As Exception

        End Try

    End Sub

End Module
