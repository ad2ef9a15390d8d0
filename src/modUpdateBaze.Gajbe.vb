' Brings an existing SQL Server database up to a newer schema: each private procedure adds missing
' columns, tables, default constraints or an index, and a few also rewrite data. Every procedure
' builds one SqlCommand on the passed connection and the module-level mTransaction, so their
' changes commit or roll back with whatever is later done to that transaction. Existence checks
' against INFORMATION_SCHEMA let most steps run again without effect, while empty Catch blocks
' turn any failure into a silent stop of the current Try block. Within a procedure the order
' matters: columns must exist before the updates that fill them, and a failure skips every later
' step that shares its Try.
Imports System.Data.SqlClient
Partial Module modUpdateBaze


    ''' <summary>
    ''' Adds two bit columns in separate Try blocks, so a failure on ZaduzenjeSankaG still lets
    ''' InventuraSankG get its column. If myConnection is left as Nothing, the command has no
    ''' connection, ExecuteNonQuery throws, and both steps are skipped silently.
    ''' </summary>
    Private Sub ZaduzenjeSanka_Uskladjenje(Optional ByVal myConnection As SqlClient.SqlConnection = Nothing)
        Dim sQuery As String = ""
        Dim com As New SqlClient.SqlCommand("", myConnection, mTransaction)
        ' A timeout of 0 makes ADO.NET wait indefinitely, so slow schema changes on large tables
        ' are not cut off partway.
        com.CommandTimeout = 0
        Try
            ' Because the column is NOT NULL with a default, SQL Server fills every existing
            ' ZaduzenjeSankaG row with 0 when the column is added.
            sQuery = "IF NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'ZaduzenjeSankaG' AND COLUMN_NAME = 'Uskladjenje') ALTER TABLE ZaduzenjeSankaG ADD Uskladjenje bit NOT NULL DEFAULT 0"
            com.CommandText = sQuery
            com.ExecuteNonQuery()
        Catch ex As Exception
        End Try
        Try
            ' Unlike the column above, this one defaults to 1, so inventory rows present when the
            ' column appears read 1, while existing ZaduzenjeSankaG rows read 0.
            sQuery = "IF NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'InventuraSankG' AND COLUMN_NAME = 'Uskladjeno') ALTER TABLE InventuraSankG ADD Uskladjeno bit NOT NULL DEFAULT 1"
            com.CommandText = sQuery
            com.ExecuteNonQuery()
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Creates a table made only of its three key columns; the clustered primary key on (MT,
    ''' IDSanka, IDArtikla) allows one row per IDArtikla per IDSanka within an MT and rejects
    ''' duplicates because IGNORE_DUP_KEY is OFF.
    ''' </summary>
    Private Sub PodsankoviArtikli(Optional ByVal myConnection As SqlClient.SqlConnection = Nothing)
        Dim sQuery As String = ""
        Dim com As New SqlClient.SqlCommand("", myConnection, mTransaction)
        com.CommandTimeout = 0
        Try
            sQuery = " IF NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.TABLES WHERE TABLE_NAME = 'PodsankoviArtikli' ) " & _
                     " CREATE TABLE [dbo].[PodsankoviArtikli]( " & _
                     "	[MT] [int] NOT NULL, " & _
                     "	[IDSanka] [int] NOT NULL, " & _
                     "	[IDArtikla] [bigint] NOT NULL, " & _
                     "CONSTRAINT [PK_PodsankoviArtikli] PRIMARY KEY CLUSTERED " & _
                     "( " & _
                     "	[MT] ASC, " & _
                     "	[IDSanka] ASC, " & _
                     "	[IDArtikla] ASC " & _
                     ")WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY] " & _
                     ") ON [PRIMARY]"
            com.CommandText = sQuery
            com.ExecuteNonQuery()
            ' The default-constraint batch has no existence guard; it is the last step in the Try,
            ' so if it fails, for example when the constraints were added on an earlier run, the
            ' method simply ends with the table intact.
            sQuery = " ALTER TABLE [dbo].[PodsankoviArtikli] ADD  CONSTRAINT [DF_PodsankoviArtikli_MT]  DEFAULT ((0)) FOR [MT];" & _
                     " ALTER TABLE [dbo].[PodsankoviArtikli] ADD  CONSTRAINT [DF_PodsankoviArtikli_IDSanka]  DEFAULT ((0)) FOR [IDSanka];" & _
                     " ALTER TABLE [dbo].[PodsankoviArtikli] ADD  CONSTRAINT [DF_PodsankoviArtikli_IDArtikla]  DEFAULT ((0)) FOR [IDArtikla]"
            com.CommandText = sQuery
            com.ExecuteNonQuery()
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Sets a fixed company name on every Adresar and AdresarEvidencijski row whose PB equals the
    ''' literal value, with one UPDATE per found ID. The IDs for each table are read through
    ''' SelectResult before any update on that table runs.
    ''' </summary>
    Private Sub PostaviRALTERIX(Optional ByVal myConnection As SqlClient.SqlConnection = Nothing)
        Dim dt As DataTable = Nothing
        Dim sQery As String = ""
        ' CommandTimeout is not set here, so the SqlCommand default of 30 seconds applies to each
        ' single-row update.
        Dim com As New SqlClient.SqlCommand("", myConnection, mTransaction)
        Try
            ' If SelectResult returns Nothing, dt.Rows throws and the empty Catch ends the method
            ' before the second table is touched.
            dt = SelectResult("Select ID from Adresar where PB='26658721006'", , True)
            If dt.Rows.Count > 0 Then
                For i = 0 To dt.Rows.Count - 1
                    sQery = "UPDATE Adresar SET NazivTvrtke = 'RALTERIX d.o.o' where ID=@ID"
                    com.CommandText = sQery
                    ' Clearing before each AddWithValue keeps exactly one @ID on the reused
                    ' command; without it the second iteration would declare @ID twice and the
                    ' statement would fail.
                    com.Parameters.Clear()
                    com.Parameters.AddWithValue("@ID", dt.Rows(i)("ID"))
                    com.ExecuteNonQuery()
                Next
            End If
            ' Runs only if every Adresar update succeeded, since both tables share one Try block;
            ' this table stores the name in Naziv rather than NazivTvrtke.
            dt = SelectResult("Select ID from AdresarEvidencijski where PB='26658721006'", , True)
            If dt.Rows.Count > 0 Then
                For i = 0 To dt.Rows.Count - 1
                    sQery = "UPDATE AdresarEvidencijski SET Naziv = 'RALTERIX d.o.o' where ID=@ID"
                    com.CommandText = sQery
                    com.Parameters.Clear()
                    com.Parameters.AddWithValue("@ID", dt.Rows(i)("ID"))
                    com.ExecuteNonQuery()
                Next
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Builds Adresar2 with SIFRA as the clustered key, so each SIFRA value can appear only once;
    ''' all six columns are NOT NULL nvarchar.
    ''' </summary>
    Private Sub Adresar2(Optional ByVal myConnection As SqlClient.SqlConnection = Nothing)
        Dim sQuery As String = ""
        Dim com As New SqlClient.SqlCommand("", myConnection, mTransaction)
        com.CommandTimeout = 0
        Try

            sQuery = " IF NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.TABLES WHERE TABLE_NAME = 'Adresar2' ) " & _
                     " CREATE TABLE [dbo].[Adresar2]( " & _
                     "	[SIFRA] [nvarchar](50) NOT NULL, " & _
                     "	[NAZIV] [nvarchar](255) NOT NULL, " & _
                     "	[ADRESA] [nvarchar](255) NOT NULL, " & _
                     "	[POSTA] [nvarchar](255) NOT NULL, " & _
                     "	[OIB] [nvarchar](255) NOT NULL, " & _
                     "	[KONTAKT] [nvarchar](255) NOT NULL, " & _
                     " CONSTRAINT [PK_Adresar2] PRIMARY KEY CLUSTERED  " & _
                     "( " & _
                     "	[SIFRA] ASC " & _
                     ")WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY] " & _
                     ") ON [PRIMARY]"
            com.CommandText = sQuery
            com.ExecuteNonQuery()
            ' Gives every column an empty-string default so inserts that omit a column still
            ' satisfy NOT NULL; as the last step of the Try, a failure here is swallowed without
            ' affecting the table.
            sQuery = " ALTER TABLE [dbo].[Adresar2] ADD  CONSTRAINT [DF_Adresar2_SIFRA]  DEFAULT ('') FOR [SIFRA];" & _
                     " ALTER TABLE [dbo].[Adresar2] ADD  CONSTRAINT [DF_Adresar2_NAZIV]  DEFAULT ('') FOR [NAZIV];" & _
                     " ALTER TABLE [dbo].[Adresar2] ADD  CONSTRAINT [DF_Adresar2_ADRESA]  DEFAULT ('') FOR [ADRESA];" & _
                     " ALTER TABLE [dbo].[Adresar2] ADD  CONSTRAINT [DF_Adresar2_POSTA]  DEFAULT ('') FOR [POSTA];" & _
                     " ALTER TABLE [dbo].[Adresar2] ADD  CONSTRAINT [DF_Adresar2_OIB]  DEFAULT ('') FOR [OIB];" & _
                     " ALTER TABLE [dbo].[Adresar2] ADD  CONSTRAINT [DF_Adresar2_KONTAKT]  DEFAULT ('') FOR [KONTAKT]"
            com.CommandText = sQuery
            com.ExecuteNonQuery()
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Adds ObavezanKupac to Artikli and a Kupac2 text column to RacuniG and MPRGlava. All three
    ''' share one Try, so if Artikli cannot be altered, neither RacuniG nor MPRGlava gets Kupac2.
    ''' </summary>
    Private Sub Kupac2_ObavezanOdabirKupcaKodProdajeArtikla(Optional ByVal myConnection As SqlClient.SqlConnection = Nothing)
        Dim sQuery As String = ""
        Dim com As New SqlClient.SqlCommand("", myConnection, mTransaction)
        com.CommandTimeout = 0
        Try
            sQuery = "IF NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'Artikli' AND COLUMN_NAME = 'ObavezanKupac') ALTER TABLE Artikli ADD ObavezanKupac bit NOT NULL DEFAULT 0"
            com.CommandText = sQuery
            com.ExecuteNonQuery()
            ' Existing RacuniG rows get an empty string, the same value a new row holds when
            ' Kupac2 is omitted on insert.
            sQuery = "IF NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'RacuniG' AND COLUMN_NAME = 'Kupac2') ALTER TABLE RacuniG ADD Kupac2 nvarchar(50) NOT NULL DEFAULT ''"
            com.CommandText = sQuery
            com.ExecuteNonQuery()
            sQuery = "IF NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'MPRGlava' AND COLUMN_NAME = 'Kupac2') ALTER TABLE MPRGlava ADD Kupac2 nvarchar(50) NOT NULL DEFAULT ''"
            com.CommandText = sQuery
            com.ExecuteNonQuery()
        Catch ex As Exception
        End Try
    End Sub

    Private Sub Narudzbe_RBNar(Optional ByVal myConnection As SqlClient.SqlConnection = Nothing)
        Dim sQuery As String = ""
        Dim com As New SqlClient.SqlCommand("", myConnection, mTransaction)
        com.CommandTimeout = 0
        Try
            ' Existing Narudzbe rows all get RBNar 0 when the column is added; bigint leaves room
            ' for values past the int limit of 2,147,483,647.
            sQuery = "IF NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'Narudzbe' AND COLUMN_NAME = 'RBNar') ALTER TABLE Narudzbe ADD RBNar bigint NOT NULL DEFAULT 0"
            com.CommandText = sQuery
            com.ExecuteNonQuery()
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Creates the AmbalazaG header table and the AmbalazaS line table keyed by the same ID, each
    ''' followed by its default constraints. A failure in the AmbalazaG CREATE itself jumps to the
    ''' outer Catch and skips AmbalazaS entirely.
    ''' </summary>
    Private Sub Gajbe(Optional ByVal myConnection As SqlClient.SqlConnection = Nothing)
        Dim sQuery As String = ""
        Dim com As New SqlClient.SqlCommand("", myConnection, mTransaction)
        com.CommandTimeout = 0
        Try
            sQuery = " IF NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.TABLES WHERE TABLE_NAME = 'AmbalazaG' ) " & _
                     " CREATE TABLE [dbo].[AmbalazaG]( " & _
                     "	[ID] [bigint] NOT NULL, " & _
                     "	[MT] [bigint] NOT NULL, " & _
                     "	[Godina] [int] NOT NULL, " & _
                     "	[Broj] [bigint] NOT NULL, " & _
                     "	[Datum] [datetime] NOT NULL, " & _
                     "	[IDPartnera] [bigint] NOT NULL, " & _
                     "	[Napomena] [nvarchar](255) NOT NULL, " & _
                     "	[Zakljuceno] [bit] NOT NULL, " & _
                     "	[Storno] [bit] NOT NULL, " & _
                     "	[DatumZaklj] [datetime] NOT NULL, " & _
                     "	[UserZaklj] [nvarchar](100) NOT NULL, " & _
                     "	[DatumStorno] [datetime] NOT NULL, " & _
                     "	[UserStorno] [nvarchar](100) NOT NULL, " & _
                     "	[DatumOtklj] [datetime] NOT NULL, " & _
                     "	[UserOtklj] [nvarchar](100) NOT NULL, " & _
                     "	[SmartCommStatus] [int] NOT NULL, " & _
                     " CONSTRAINT [PK_AmbalazaG] PRIMARY KEY CLUSTERED  " & _
                     "( " & _
                     "	[ID] ASC " & _
                     ")WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY] " & _
                     ") ON [PRIMARY]"
            com.CommandText = sQuery
            com.ExecuteNonQuery()
            ' The datetime defaults of 0 resolve to the base date of the datetime type, so Datum,
            ' DatumZaklj, DatumStorno and DatumOtklj hold that value rather than NULL when an
            ' insert omits them.
            sQuery = " ALTER TABLE [dbo].[AmbalazaG] ADD  CONSTRAINT [DF_AmbalazaG_MT]  DEFAULT ((0)) FOR [MT];" & _
                  " ALTER TABLE [dbo].[AmbalazaG] ADD  CONSTRAINT [DF_AmbalazaG_Godina]  DEFAULT ((0)) FOR [Godina];" & _
                  " ALTER TABLE [dbo].[AmbalazaG] ADD  CONSTRAINT [DF_AmbalazaG_Broj]  DEFAULT ((0)) FOR [Broj];" & _
                  " ALTER TABLE [dbo].[AmbalazaG] ADD  CONSTRAINT [DF_AmbalazaG_Datum]  DEFAULT ((0)) FOR [Datum];" & _
                  " ALTER TABLE [dbo].[AmbalazaG] ADD  CONSTRAINT [DF_AmbalazaG_IDPartnera]  DEFAULT ((0)) FOR [IDPartnera];" & _
                  " ALTER TABLE [dbo].[AmbalazaG] ADD  CONSTRAINT [DF_AmbalazaG_Napomena]  DEFAULT ('') FOR [Napomena];" & _
                  " ALTER TABLE [dbo].[AmbalazaG] ADD  CONSTRAINT [DF_AmbalazaG_Zakljuceno]  DEFAULT ((0)) FOR [Zakljuceno];" & _
                  " ALTER TABLE [dbo].[AmbalazaG] ADD  CONSTRAINT [DF_AmbalazaG_Storno]  DEFAULT ((0)) FOR [Storno];" & _
                  " ALTER TABLE [dbo].[AmbalazaG] ADD  CONSTRAINT [DF_AmbalazaG_DatumZaklj]  DEFAULT ((0)) FOR [DatumZaklj];" & _
                  " ALTER TABLE [dbo].[AmbalazaG] ADD  CONSTRAINT [DF_AmbalazaG_UserZaklj]  DEFAULT ('') FOR [UserZaklj];" & _
                  " ALTER TABLE [dbo].[AmbalazaG] ADD  CONSTRAINT [DF_AmbalazaG_DatumStorno]  DEFAULT ((0)) FOR [DatumStorno];" & _
                  " ALTER TABLE [dbo].[AmbalazaG] ADD  CONSTRAINT [DF_AmbalazaG_UserStorno]  DEFAULT ('') FOR [UserStorno];" & _
                  " ALTER TABLE [dbo].[AmbalazaG] ADD  CONSTRAINT [DF_AmbalazaG_DatumOtklj]  DEFAULT ((0)) FOR [DatumOtklj];" & _
                  " ALTER TABLE [dbo].[AmbalazaG] ADD  CONSTRAINT [DF_AmbalazaG_UserOtklj]  DEFAULT ('') FOR [UserOtklj];" & _
                  " ALTER TABLE [dbo].[AmbalazaG] ADD  CONSTRAINT [DF_AmbalazaG_SmartCommStatus]  DEFAULT ((0)) FOR [SmartCommStatus]"
            com.CommandText = sQuery
            Try
                com.ExecuteNonQuery()
            Catch ex As Exception
            End Try
            ' Reached even when the AmbalazaG constraints already exist and the batch above
            ' throws, since that batch has its own Try. The key (ID,
            ' BrStavke) allows one row per BrStavke per header ID.
            sQuery = " IF NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.TABLES WHERE TABLE_NAME = 'AmbalazaS' ) " & _
                     " CREATE TABLE [dbo].[AmbalazaS]( " & _
                     "	[ID] [bigint] NOT NULL, " & _
                     "	[BrStavke] [int] NOT NULL, " & _
                     "	[IDArtikla] [bigint] NOT NULL, " & _
                     "	[JMJ] [nvarchar](50) NOT NULL, " & _
                     "	[EAN] [nvarchar](80) NOT NULL, " & _
                     "	[NazivArtikla] [nvarchar](50) NOT NULL, " & _
                     "	[KolicinaUlaz] [numeric](18, 3) NOT NULL, " & _
                     "	[KolicinaIzlaz] [numeric](18, 3) NOT NULL, " & _
                     "	[NC] [numeric](18, 5) NOT NULL, " & _
                     "	[MPC] [numeric](18, 2) NOT NULL, " & _
                     "	[Napomena] [nvarchar](255) NOT NULL, " & _
                     " CONSTRAINT [PK_AmbalazaS] PRIMARY KEY CLUSTERED  " & _
                     "( " & _
                     "	[ID] ASC, " & _
                     "	[BrStavke] ASC " & _
                     ")WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY] " & _
                     ") ON [PRIMARY]"
            ' KolicinaUlaz and KolicinaIzlaz keep three decimals, NC five and MPC two; SQL Server
            ' rounds on insert, so a quantity of 12.3456 is stored as 12.346 and an MPC of 9.995
            ' as 10.00.
            com.CommandText = sQuery
            com.ExecuteNonQuery()
            ' This batch has no inner Try, so a failure lands in the outer Catch; nothing follows
            ' it, so only these constraints are affected.
            sQuery = " ALTER TABLE [dbo].[AmbalazaS] ADD  CONSTRAINT [DF_AmbalazaS_ID]  DEFAULT ((0)) FOR [ID];" & _
                     " ALTER TABLE [dbo].[AmbalazaS] ADD  CONSTRAINT [DF_AmbalazaS_BrStavke]  DEFAULT ((0)) FOR [BrStavke];" & _
                     " ALTER TABLE [dbo].[AmbalazaS] ADD  CONSTRAINT [DF_AmbalazaS_IDArtikla]  DEFAULT ((0)) FOR [IDArtikla];" & _
                     " ALTER TABLE [dbo].[AmbalazaS] ADD  CONSTRAINT [DF_AmbalazaS_JMJ]  DEFAULT ('') FOR [JMJ];" & _
                     " ALTER TABLE [dbo].[AmbalazaS] ADD  CONSTRAINT [DF_AmbalazaS_EAN]  DEFAULT ('') FOR [EAN];" & _
                     " ALTER TABLE [dbo].[AmbalazaS] ADD  CONSTRAINT [DF_AmbalazaS_NazivArtikla]  DEFAULT ('') FOR [NazivArtikla];" & _
                     " ALTER TABLE [dbo].[AmbalazaS] ADD  CONSTRAINT [DF_AmbalazaS_KolicinaUlaz]  DEFAULT ((0)) FOR [KolicinaUlaz];" & _
                     " ALTER TABLE [dbo].[AmbalazaS] ADD  CONSTRAINT [DF_AmbalazaS_KolicinaIzlaz]  DEFAULT ((0)) FOR [KolicinaIzlaz];" & _
                     " ALTER TABLE [dbo].[AmbalazaS] ADD  CONSTRAINT [DF_AmbalazaS_NC]  DEFAULT ((0)) FOR [NC];" & _
                     " ALTER TABLE [dbo].[AmbalazaS] ADD  CONSTRAINT [DF_AmbalazaS_MPC]  DEFAULT ((0)) FOR [MPC];" & _
                     " ALTER TABLE [dbo].[AmbalazaS] ADD  CONSTRAINT [DF_AmbalazaS_Napomena]  DEFAULT ('') FOR [Napomena]"
            com.CommandText = sQuery
            com.ExecuteNonQuery()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Adds two text columns to MT in one Try; if PodrucniUred cannot be added, Ispostava is not
    ''' attempted.
    ''' </summary>
    Private Sub Config_grad_ispostava_podrucniured(Optional ByVal myConnection As SqlClient.SqlConnection = Nothing)
        Dim sQuery As String = ""
        Dim com As New SqlClient.SqlCommand("", myConnection, mTransaction)
        com.CommandTimeout = 0
        Try
            sQuery = "IF NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'MT' AND COLUMN_NAME = 'PodrucniUred') ALTER TABLE MT ADD PodrucniUred nvarchar(100) NOT NULL DEFAULT ''"
            com.CommandText = sQuery
            com.ExecuteNonQuery()
            sQuery = "IF NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'MT' AND COLUMN_NAME = 'Ispostava') ALTER TABLE MT ADD Ispostava nvarchar(100) NOT NULL DEFAULT ''"
            com.CommandText = sQuery
            com.ExecuteNonQuery()
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Adds a second image column to Artikli; the existence check keeps the ALTER from running
    ''' again once the column is present.
    ''' </summary>
    Private Sub ArtikliSlika2ndDisplay(Optional ByVal myConnection As SqlClient.SqlConnection = Nothing)
        Dim sQuery As String = ""
        Dim com As New SqlClient.SqlCommand("", myConnection, mTransaction)
        com.CommandTimeout = 0
        Try
            sQuery = "IF NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'Artikli' AND COLUMN_NAME = 'Picture2ndDisplay') ALTER TABLE Artikli ADD Picture2ndDisplay image NOT NULL DEFAULT ''"
            com.CommandText = sQuery
            com.ExecuteNonQuery()
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Adds PDVStopa and PPStopa to both RacuniS and MPRStavke as numeric(18,2), which holds a rate
    ''' such as 25.00 exactly but rounds 5.125 to 5.13. All four steps share one Try, so a failing
    ''' RacuniS step leaves MPRStavke unchanged.
    ''' </summary>
    Private Sub StopaPDV_PP_Racuni(Optional ByVal myConnection As SqlClient.SqlConnection = Nothing)
        Dim sQuery As String = ""
        Dim com As New SqlClient.SqlCommand("", myConnection, mTransaction)
        com.CommandTimeout = 0
        Try
            sQuery = "IF NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'RacuniS' AND COLUMN_NAME = 'PDVStopa') ALTER TABLE RacuniS ADD PDVStopa numeric(18,2) NOT NULL DEFAULT 0"
            com.CommandText = sQuery
            com.ExecuteNonQuery()
            sQuery = "IF NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'RacuniS' AND COLUMN_NAME = 'PPStopa') ALTER TABLE RacuniS ADD PPStopa numeric(18,2) NOT NULL DEFAULT 0"
            com.CommandText = sQuery
            com.ExecuteNonQuery()
            sQuery = "IF NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'MPRStavke' AND COLUMN_NAME = 'PDVStopa') ALTER TABLE MPRStavke ADD PDVStopa numeric(18,2) NOT NULL DEFAULT 0"
            com.CommandText = sQuery
            com.ExecuteNonQuery()
            sQuery = "IF NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'MPRStavke' AND COLUMN_NAME = 'PPStopa') ALTER TABLE MPRStavke ADD PPStopa numeric(18,2) NOT NULL DEFAULT 0"
            com.CommandText = sQuery
            com.ExecuteNonQuery()
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Adds OperaterFakturirao to MPRGlava and RacuniG, then fills it from Operater. The updates
    ''' follow the ALTERs in the same Try, so they run only once both columns exist.
    ''' </summary>
    Private Sub Racuni_OperaterFakturirao(Optional ByVal myConnection As SqlClient.SqlConnection = Nothing)
        Dim sQuery As String = ""
        Dim com As New SqlClient.SqlCommand("", myConnection, mTransaction)
        com.CommandTimeout = 0
        Try
            sQuery = "IF NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'RacuniG' AND COLUMN_NAME = 'OperaterFakturirao') ALTER TABLE RacuniG ADD OperaterFakturirao bigint NOT NULL DEFAULT 0"
            com.CommandText = sQuery
            com.ExecuteNonQuery()
            sQuery = "IF NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'MPRGlava' AND COLUMN_NAME = 'OperaterFakturirao') ALTER TABLE MPRGlava ADD OperaterFakturirao bigint NOT NULL DEFAULT 0"
            com.CommandText = sQuery
            com.ExecuteNonQuery()
            ' This update has no guard and runs on every call, overwriting OperaterFakturirao with
            ' Operater for matching rows. Example: a row with Kupac 5, BrojR1 12, Fakturirano 1
            ' and Operater 3 gets 3, while a row with BrojR1 0 keeps its default 0.
            sQuery = "UPDATE MPRGlava SET OperaterFakturirao = Operater where Kupac<>0 and BrojR1<>0 and Fakturirano=1"
            com.CommandText = sQuery
            com.ExecuteNonQuery()
            ' Same rule for RacuniG; it is skipped if the MPRGlava update throws, since both share
            ' one Try.
            sQuery = "UPDATE RacuniG SET OperaterFakturirao = Operater where Kupac<>0 and BrojR1<>0 and Fakturirano=1"
            com.CommandText = sQuery
            com.ExecuteNonQuery()
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Adds a bit column to MT; existing MT rows get 0.
    ''' </summary>
    Private Sub MT_CjenikLokalno(Optional ByVal myConnection As SqlClient.SqlConnection = Nothing)
        Dim sQuery As String = ""
        Dim com As New SqlClient.SqlCommand("", myConnection, mTransaction)
        com.CommandTimeout = 0
        Try
            sQuery = "IF NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'MT' AND COLUMN_NAME = 'CjenikLokalno') ALTER TABLE MT ADD CjenikLokalno bit NOT NULL DEFAULT 0"
            com.CommandText = sQuery
            com.ExecuteNonQuery()
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Adds a nonclustered index on MPRPorezi keyed by ID and then Stopa. There is no existence
    ''' check, so once an index with this name exists the CREATE fails and the empty Catch absorbs
    ''' the error.
    ''' </summary>
    Private Sub MPRPorezi_Index(Optional ByVal myConnection As SqlClient.SqlConnection = Nothing)
        Dim sQuery As String = ""
        Dim com As New SqlClient.SqlCommand("", myConnection, mTransaction)
        com.CommandTimeout = 0
        Try
            sQuery = "CREATE NONCLUSTERED INDEX [<Name of Missing Index, sysname,>] ON [dbo].[MPRPorezi] ([ID],[Stopa])"
            com.CommandText = sQuery
            com.ExecuteNonQuery()
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Adds secondary connection fields and an IDDB column to UdaljeneKonekcije, seeds Server2 and
    ''' Port2 from the primary values, then adds IDDB to Config, each stage in its own Try.
    ''' </summary>
    Private Sub UdaljeneKonekcije_Config_IDDB(Optional ByVal myConnection As SqlClient.SqlConnection = Nothing)
        Dim sQuery As String = ""
        Dim com As New SqlClient.SqlCommand("", myConnection, mTransaction)
        com.CommandTimeout = 0
        Try
            sQuery = "IF NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'UdaljeneKonekcije' AND COLUMN_NAME = 'Server2') ALTER TABLE UdaljeneKonekcije ADD Server2 nvarchar(100) NOT NULL DEFAULT ''"
            com.CommandText = sQuery
            com.ExecuteNonQuery()
            sQuery = "IF NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'UdaljeneKonekcije' AND COLUMN_NAME = 'Port2') ALTER TABLE UdaljeneKonekcije ADD Port2 int NOT NULL DEFAULT 0"
            com.CommandText = sQuery
            com.ExecuteNonQuery()
            sQuery = "IF NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'UdaljeneKonekcije' AND COLUMN_NAME = 'IDDB') ALTER TABLE UdaljeneKonekcije ADD IDDB nvarchar(100) NOT NULL DEFAULT ''"
            com.CommandText = sQuery
            com.ExecuteNonQuery()
        Catch ex As Exception
        End Try
        ' Separate Try so the copy is still attempted if adding IDDB failed. Because the new
        ' Server2 column starts as '', the first run copies every row; for example, Server 'srv1'
        ' and Port 5000 become Server2 'srv1' and Port2 5000. Later runs touch only rows whose
        ' Server2 is still blank.
        Try
            sQuery = "UPDATE UdaljeneKonekcije SET Server2=Server, Port2=Port where Server2=''"
            com.CommandText = sQuery
            com.ExecuteNonQuery()
        Catch ex As Exception
        End Try
        ' Config gets its own IDDB column whether or not the UdaljeneKonekcije steps above
        ' succeeded.
        Try
            sQuery = "IF NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'Config' AND COLUMN_NAME = 'IDDB') ALTER TABLE Config ADD IDDB nvarchar(100) NOT NULL DEFAULT ''"
            com.CommandText = sQuery
            com.ExecuteNonQuery()
        Catch ex As Exception
        End Try
    End Sub

End Module
