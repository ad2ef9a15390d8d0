' Two schema-upgrade routines send DDL to SQL Server through a caller-supplied connection, which
' must already be open for ExecuteNonQuery to run. NarudzbeCook runs three steps in order. First
' it gives Narudzbe an identity ID column. Then it creates the NarudzbeCook table keyed on ID.
' Last, it attaches one named default constraint to each column of that table in a single batch.
' PolaPola adds an int flag column with default 0 to Artikli_Dodatno. Each routine reuses one
' SqlCommand for every statement and discards any exception in an empty Catch, so a failing step
' silently skips the steps after it and the caller is never told.
Imports System.Data.SqlClient

Partial Module modUpdateBazeStaro

    ''' <summary>
    ''' Only the first statement checks whether its change already exists. The CREATE TABLE has no
    ''' such check, so on a database that already has NarudzbeCook it throws, the Catch swallows it,
    ''' and the default-constraint batch is never reached.
    ''' </summary>
    Public Sub NarudzbeCook(Optional ByVal myConnection As SqlConnection = Nothing)

        Dim sSql As String = ""
        ' The command carries the optional connection. When the argument is Nothing, the first
        ' ExecuteNonQuery throws InvalidOperationException, which lands in the empty Catch, and
        ' nothing is changed.
        Dim myCommand1 As New SqlCommand("", myConnection)
        ' A timeout of 0 makes each statement wait without limit. Adding an identity column to
        ' Narudzbe writes a value into every existing row, which can take long on a large table.
        myCommand1.CommandTimeout = 0
        Try
            ' The INFORMATION_SCHEMA check matches on table and column name only, in any schema,
            ' and makes this step safe to repeat. On first run SQL Server numbers existing rows
            ' from 1 upward, for example 1, 2, 3 for three rows.
            sSql = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'Narudzbe' AND COLUMN_NAME = 'ID') ALTER TABLE Narudzbe ADD ID [bigint] IDENTITY(1,1) NOT NULL"
            myCommand1.CommandText = sSql
            myCommand1.ExecuteNonQuery()

            ' ID is declared as a plain bigint, not an identity, so an insert must supply it. Most
            ' other columns are nullable, but MT, Kasa, Stol, BrojNarudzbe, BrStavke, Kolicina,
            ' Ambalaza, Status, Fax, Dostava and ID are NOT NULL and get their values from the
            ' defaults added next.
            sSql = " CREATE TABLE [dbo].[NarudzbeCook](" & _
                    "  	[MT] [int] NOT NULL," & _
                    "  	[Kasa] [int] NOT NULL," & _
                    "  	[Stol] [int] NOT NULL," & _
                    "  	[BrojNarudzbe] [int] NOT NULL," & _
                    "  	[BrStavke] [int] NOT NULL," & _
                    "  	[Vrijeme] [datetime] NULL," & _
                    "  	[Operater] [int] NULL," & _
                    "  	[Tanjur] [int] NULL," & _
                    "  	[IDArtikla] [bigint] NULL," & _
                    "  	[Naziv] [nvarchar](50) NULL," & _
                    "  	[Kolicina] [numeric](18, 3) NOT NULL," & _
                    "  	[Cijena] [numeric](18, 2) NULL," & _
                    "  	[Vrsta] [int] NULL," & _
                    "  	[Printer] [int] NULL," & _
                    "  	[PDV] [int] NULL," & _
                    "  	[PP] [int] NULL," & _
                    "  	[Ispisano] [bit] NULL," & _
                    "  	[OmanFax] [ntext] NULL," & _
                    "  	[Fax_J] [int] NULL," & _
                    "  	[OpcijaIDGrupe1] [int] NULL," & _
                    "  	[OpcijaID1] [int] NULL," & _
                    "  	[OpcijaIDGrupe2] [int] NULL," & _
                    "  	[OpcijaID2] [int] NULL," & _
                    "  	[OpcijaIDGrupe3] [int] NULL," & _
                    "  	[OpcijaID3] [int] NULL," & _
                    "  	[OpcijaIDGrupe4] [int] NULL," & _
                    "  	[OpcijaID4] [int] NULL," & _
                    "  	[OpcijaIDGrupe5] [int] NULL," & _
                    "  	[OpcijaID5] [int] NULL," & _
                    "  	[IDRacuna] [int] NULL," & _
                    "  	[UpdateID] [bit] NULL," & _
                    "  	[Stolica] [int] NULL," & _
                    "  	[Ambalaza] [numeric](18, 2) NOT NULL," & _
                    "  	[Status] [int] NOT NULL," & _
                    "  	[Fax] [image] NOT NULL," & _
                    "  	[Dostava] [bit] NOT NULL," & _
                    "  	[ID] [bigint] NOT NULL," & _
                    "  " & _
                    " CONSTRAINT [PK_NarudzbeCook] PRIMARY KEY CLUSTERED   " & _
                    "(  " & _
                    "	[ID] ASC   " & _
                    ")WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY]   " & _
                    ") ON [PRIMARY] TEXTIMAGE_ON [PRIMARY] "
            ' The table is created in its own command because the constraint batch below refers to
            ' it and cannot run until it exists.
            myCommand1.CommandText = sSql
            myCommand1.ExecuteNonQuery()

            ' All the ALTER TABLE statements are joined into one batch separated only by spaces.
            ' Some defaults convert implicitly. The 0 for the datetime Vrijeme stores 1900-01-01,
            ' and the empty string for the image column Fax stores an empty binary value. ID
            ' defaults to 0 under the primary key, so only one row at a time can rely on that
            ' default; a second such insert breaks the key.
            sSql = " ALTER TABLE [dbo].[NarudzbeCook] ADD  CONSTRAINT [DF_NarudzbeCook_MT]  DEFAULT ((0)) FOR [MT] " & _
                    " ALTER TABLE [dbo].[NarudzbeCook] ADD  CONSTRAINT [DF_NarudzbeCook_Kasa]  DEFAULT ((0)) FOR [Kasa] " & _
                    " ALTER TABLE [dbo].[NarudzbeCook] ADD  CONSTRAINT [DF_NarudzbeCook_Stol]  DEFAULT ((0)) FOR [Stol] " & _
                    " ALTER TABLE [dbo].[NarudzbeCook] ADD  CONSTRAINT [DF_NarudzbeCook_BrojNarudzbe]  DEFAULT ((0)) FOR [BrojNarudzbe] " & _
                    " ALTER TABLE [dbo].[NarudzbeCook] ADD  CONSTRAINT [DF_NarudzbeCook_BrStavke]  DEFAULT ((0)) FOR [BrStavke] " & _
                    " ALTER TABLE [dbo].[NarudzbeCook] ADD  CONSTRAINT [DF_NarudzbeCook_Vrijeme]  DEFAULT ((0)) FOR [Vrijeme] " & _
                    " ALTER TABLE [dbo].[NarudzbeCook] ADD  CONSTRAINT [DF_NarudzbeCook_Operater]  DEFAULT ((0)) FOR [Operater] " & _
                    " ALTER TABLE [dbo].[NarudzbeCook] ADD  CONSTRAINT [DF_NarudzbeCook_Tanjur]  DEFAULT ((0)) FOR [Tanjur] " & _
                    " ALTER TABLE [dbo].[NarudzbeCook] ADD  CONSTRAINT [DF_NarudzbeCook_IDArtikla]  DEFAULT ((0)) FOR [IDArtikla] " & _
                    " ALTER TABLE [dbo].[NarudzbeCook] ADD  CONSTRAINT [DF_NarudzbeCook_Naziv]  DEFAULT ('') FOR [Naziv] " & _
                    " ALTER TABLE [dbo].[NarudzbeCook] ADD  CONSTRAINT [DF_NarudzbeCook_Kolicina]  DEFAULT ((0)) FOR [Kolicina] " & _
                    " ALTER TABLE [dbo].[NarudzbeCook] ADD  CONSTRAINT [DF_NarudzbeCook_Cijena]  DEFAULT ((0)) FOR [Cijena] " & _
                    " ALTER TABLE [dbo].[NarudzbeCook] ADD  CONSTRAINT [DF_NarudzbeCook_Vrsta]  DEFAULT ((0)) FOR [Vrsta] " & _
                    " ALTER TABLE [dbo].[NarudzbeCook] ADD  CONSTRAINT [DF_NarudzbeCook_Printer]  DEFAULT ((0)) FOR [Printer] " & _
                    " ALTER TABLE [dbo].[NarudzbeCook] ADD  CONSTRAINT [DF_NarudzbeCook_PDV]  DEFAULT ((0)) FOR [PDV] " & _
                    " ALTER TABLE [dbo].[NarudzbeCook] ADD  CONSTRAINT [DF_NarudzbeCook_PP]  DEFAULT ((0)) FOR [PP] " & _
                    " ALTER TABLE [dbo].[NarudzbeCook] ADD  CONSTRAINT [DF_NarudzbeCook_Ispisano]  DEFAULT ((0)) FOR [Ispisano] " & _
                    " ALTER TABLE [dbo].[NarudzbeCook] ADD  CONSTRAINT [DF_NarudzbeCook_OmanFax]  DEFAULT ('') FOR [OmanFax] " & _
                    " ALTER TABLE [dbo].[NarudzbeCook] ADD  CONSTRAINT [DF_NarudzbeCook_Fax_J]  DEFAULT ((0)) FOR [Fax_J] " & _
                    " ALTER TABLE [dbo].[NarudzbeCook] ADD  CONSTRAINT [DF_NarudzbeCook_OpcijaIDGrupe1]  DEFAULT ((0)) FOR [OpcijaIDGrupe1] " & _
                    " ALTER TABLE [dbo].[NarudzbeCook] ADD  CONSTRAINT [DF_NarudzbeCook_OpcijaID1]  DEFAULT ((0)) FOR [OpcijaID1] " & _
                    " ALTER TABLE [dbo].[NarudzbeCook] ADD  CONSTRAINT [DF_NarudzbeCook_OpcijaIDGrupe2]  DEFAULT ((0)) FOR [OpcijaIDGrupe2] " & _
                    " ALTER TABLE [dbo].[NarudzbeCook] ADD  CONSTRAINT [DF_NarudzbeCook_OpcijaID2]  DEFAULT ((0)) FOR [OpcijaID2] " & _
                    " ALTER TABLE [dbo].[NarudzbeCook] ADD  CONSTRAINT [DF_NarudzbeCook_OpcijaIDGrupe3]  DEFAULT ((0)) FOR [OpcijaIDGrupe3] " & _
                    " ALTER TABLE [dbo].[NarudzbeCook] ADD  CONSTRAINT [DF_NarudzbeCook_OpcijaID3]  DEFAULT ((0)) FOR [OpcijaID3] " & _
                    " ALTER TABLE [dbo].[NarudzbeCook] ADD  CONSTRAINT [DF_NarudzbeCook_OpcijaIDGrupe4]  DEFAULT ((0)) FOR [OpcijaIDGrupe4] " & _
                    " ALTER TABLE [dbo].[NarudzbeCook] ADD  CONSTRAINT [DF_NarudzbeCook_OpcijaID4]  DEFAULT ((0)) FOR [OpcijaID4] " & _
                    " ALTER TABLE [dbo].[NarudzbeCook] ADD  CONSTRAINT [DF_NarudzbeCook_OpcijaIDGrupe5]  DEFAULT ((0)) FOR [OpcijaIDGrupe5] " & _
                    " ALTER TABLE [dbo].[NarudzbeCook] ADD  CONSTRAINT [DF_NarudzbeCook_OpcijaID5]  DEFAULT ((0)) FOR [OpcijaID5] " & _
                    " ALTER TABLE [dbo].[NarudzbeCook] ADD  CONSTRAINT [DF_NarudzbeCook_IDRacuna]  DEFAULT ((0)) FOR [IDRacuna] " & _
                    " ALTER TABLE [dbo].[NarudzbeCook] ADD  CONSTRAINT [DF_NarudzbeCook_UpdateID]  DEFAULT ((0)) FOR [UpdateID] " & _
                    " ALTER TABLE [dbo].[NarudzbeCook] ADD  CONSTRAINT [DF_NarudzbeCook_Stolica]  DEFAULT ((0)) FOR [Stolica] " & _
                    " ALTER TABLE [dbo].[NarudzbeCook] ADD  CONSTRAINT [DF_NarudzbeCook_Ambalaza]  DEFAULT ((0)) FOR [Ambalaza] " & _
                    " ALTER TABLE [dbo].[NarudzbeCook] ADD  CONSTRAINT [DF_NarudzbeCook_Status]  DEFAULT ((0)) FOR [Status] " & _
                    " ALTER TABLE [dbo].[NarudzbeCook] ADD  CONSTRAINT [DF_NarudzbeCook_Fax]  DEFAULT ('') FOR [Fax] " & _
                    " ALTER TABLE [dbo].[NarudzbeCook] ADD  CONSTRAINT [DF_NarudzbeCook_Dostava]  DEFAULT ((0)) FOR [Dostava] " & _
                    " ALTER TABLE [dbo].[NarudzbeCook] ADD  CONSTRAINT [DF_NarudzbeCook_ID]  DEFAULT ((0)) FOR [ID] "
            ' The constraint names are fixed, so running this batch again on the same table fails
            ' on the first name that already exists.
            myCommand1.CommandText = sSql
            myCommand1.ExecuteNonQuery()

        Catch ex As Exception

        End Try


    End Sub

    ''' <summary>
    ''' PolaPola is independent of NarudzbeCook and can run in any order relative to it. It follows
    ''' the same pattern: one guarded statement, no timeout, errors discarded.
    ''' </summary>
    Public Sub PolaPola(Optional ByVal myConnection As SqlConnection = Nothing)

        Dim sSql As String = ""
        Dim myCommand1 As New SqlCommand("", myConnection)
        myCommand1.CommandTimeout = 0
        Try

            ' The column is declared NOT NULL together with DEFAULT 0, so SQL Server can add it to
            ' a table that already has rows and fills every existing row with 0. The existence
            ' check makes repeated runs do nothing.
            sSql = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'Artikli_Dodatno' AND COLUMN_NAME = 'PolaPola') ALTER TABLE Artikli_Dodatno ADD PolaPola int NOT NULL DEFAULT 0"
            myCommand1.CommandText = sSql
            myCommand1.ExecuteNonQuery()

        Catch ex As Exception
        End Try

    End Sub

End Module
