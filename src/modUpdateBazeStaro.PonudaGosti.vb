' Brings a SQL Server database up to a fixed schema by sending DDL over a connection the caller
' supplies. It creates offer tables and a foreign key between two of them, guest and
' guest-to-partner tables, a lock table and a command table, and adds an IDOrg column to two
' existing tables. Each method builds one SqlCommand on the given connection and reuses it by
' changing CommandText. Each statement sits in a Try whose empty Catch discards any error. Table
' creation is guarded by an existence check, so the methods can run again, while the ADD
' CONSTRAINT steps have no guard and fail quietly once their constraint exists. The methods share
' no state, but inside Ponuda the foreign key must come after both tables it joins.
Partial Module modUpdateBazeStaro
    ''' <summary>
    ''' Creates PonudaG, which has an identity key, and two tables, PonudaS and PonudaValuta, keyed
    ''' by (ID, BrStavke), then ties PonudaS.ID to PonudaG.ID. Being Private, it is callable only
    ''' from code inside modUpdateBazeStaro.
    ''' </summary>
    Private Sub Ponuda(Optional ByVal myConnection As SqlClient.SqlConnection = Nothing)
        ' CommandTimeout 0 lets each DDL statement run with no time limit, which matters when an
        ' ALTER TABLE has to touch many existing rows. Nothing here opens the connection, so it
        ' must arrive open; with Nothing or a closed connection every ExecuteNonQuery throws, and
        ' the empty Catch blocks make the whole call do nothing.
        Dim sqlSQL As String = "" : Dim myCommand As New SqlClient.SqlCommand("", myConnection) : myCommand.CommandTimeout = 0

        ' Each statement gets its own Try, so a failure on one table does not stop the later
        ' tables from being attempted.
        Try
            ' The IF NOT EXISTS test matches on TABLE_NAME alone, so a PonudaG table in any schema
            ' prevents dbo.PonudaG from being created. An existing table is left as it is even if
            ' its columns differ from this list. ID is an identity starting at 1 and stepping by
            ' 1, so the first row inserted gets ID 1, and that is the value line rows refer to.
            sqlSQL = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.TABLES WHERE TABLE_NAME = 'PonudaG' ) " & _
                        "CREATE TABLE [dbo].[PonudaG](" & _
                        "[ID] [bigint] IDENTITY(1,1) NOT NULL," & _
                        "[MT] [bigint] NOT NULL CONSTRAINT [DF_PonudaG_MT]  DEFAULT ((0))," & _
                        "[Godina] [int] NOT NULL CONSTRAINT [DF_PonudaG_Godina]  DEFAULT ((0)), " & _
                        "[Broj] [bigint] NOT NULL CONSTRAINT [DF_PonudaG_Broj]  DEFAULT ((0))," & _
                        "[Datum] [datetime] NOT NULL CONSTRAINT [DF_PonudaG_Datum]  DEFAULT ((0))," & _
                        "[VrijediDo] [datetime] NOT NULL CONSTRAINT [DF_PonudaG_VrijediDo]  DEFAULT ((0))," & _
                        "[PartnerID] [bigint] NOT NULL CONSTRAINT [DF_PonudaG_PartnerID]  DEFAULT ((0))," & _
                        "[Zakljuceno] [bit] NOT NULL CONSTRAINT [DF_PonudaG_Zakljuceno]  DEFAULT ((0))," & _
                        "[Storno] [bit] NOT NULL CONSTRAINT [DF_PonudaG_Storno]  DEFAULT ((0))," & _
                        "[VrstaSkladista] [char](10) NOT NULL CONSTRAINT [DF_PonudaG_VrstaSkladista]  DEFAULT ('')," & _
                        "[UserOrg] [nvarchar](255) NOT NULL CONSTRAINT [DF_PonudaG_UserOrg]  DEFAULT ('')," & _
                        "[DatumOrg] [datetime] NOT NULL CONSTRAINT [DF_PonudaG_DatumOrg]  DEFAULT ((0))," & _
                        "[UserLast] [nvarchar](255) NOT NULL CONSTRAINT [DF_PonudaG_UserLast]  DEFAULT ('')," & _
                        "[DatumLast] [datetime] NOT NULL CONSTRAINT [DF_PonudaG_DatumLast]  DEFAULT ((0))," & _
                        "[UserZaklj] [nvarchar](255) NOT NULL CONSTRAINT [DF_PonudaG_UserZaklj]  DEFAULT ('')," & _
                        "[DatumZaklj] [datetime] NOT NULL CONSTRAINT [DF_PonudaG_DatumZaklj]  DEFAULT ((0))," & _
                        "[UserStorno] [nvarchar](255) NOT NULL CONSTRAINT [DF_PonudaG_UserStorno]  DEFAULT ('')," & _
                        "[DatumStorno] [datetime] NOT NULL CONSTRAINT [DF_PonudaG_DatumStorno]  DEFAULT ((0))," & _
                        "[ExportZaklj] [bit] NOT NULL CONSTRAINT [DF_PonudaG_ExportZaklj]  DEFAULT ((0))," & _
                        "[ExportStorno] [bit] NOT NULL CONSTRAINT [DF_PonudaG_ExportStorno]  DEFAULT ((0))," & _
                        "[Z] [bigint] NOT NULL CONSTRAINT [DF_PonudaG_Z]  DEFAULT ((0))," & _
                        "[RealDatumZaklj] [datetime] NOT NULL CONSTRAINT [DF_PonudaG_RealDatumZaklj]  DEFAULT ((0))," & _
                        "[RealDatumStorno] [datetime] NOT NULL CONSTRAINT [DF_PonudaG_RealDatumStorno]  DEFAULT ((0))," & _
                        "[Napomena] [nvarchar](255) NOT NULL CONSTRAINT [DF_PonudaG_Napomena]  DEFAULT ('')," & _
                        "[Valuta] [int] NOT NULL CONSTRAINT [DF_PonudaG_Valuta]  DEFAULT ((0)), " & _
                        "[Tecaj] [numeric](18, 6) NOT NULL CONSTRAINT [DF_PonudaG_Tecaj]  DEFAULT ((0)), " & _
                        "[BrojFakture] [bigint] NOT NULL CONSTRAINT [DF_PonudaG_BrojFakture]  DEFAULT ((0))," & _
                        "[DatumFakture] [datetime] NOT NULL CONSTRAINT [DF_PonudaG_DatumFakture]  DEFAULT ((0))," & _
                        "[GodinaFakture] [int] NOT NULL CONSTRAINT [DF_PonudaG_GodinaFakture]  DEFAULT ((0)), " & _
                        "[UserFakture] [nvarchar](255) NOT NULL CONSTRAINT [DF_PonudaG_UserFakture]  DEFAULT ('')," & _
                        "[UserZakljFakture] [nvarchar](255) NOT NULL CONSTRAINT [DF_PonudaG_UserZakljFakture]  DEFAULT ('')," & _
                        "[DatumZakljFakture] [datetime] NOT NULL CONSTRAINT [DF_PonudaG_DatumZakljFakture]  DEFAULT ((0))," & _
                        "[UserStornoFakture] [nvarchar](255) NOT NULL CONSTRAINT [DF_PonudaG_UserStornoFakture]  DEFAULT ('')," & _
                        "[DatumStornoFakture] [datetime] NOT NULL CONSTRAINT [DF_PonudaG_DatumStornoFakture]  DEFAULT ((0))," & _
                        "CONSTRAINT [PK_PonudaG] PRIMARY KEY CLUSTERED " & _
                        "( " & _
                        "[ID] Asc " & _
                        ") WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY]" & _
                        ") ON [PRIMARY] "
            ' The datetime columns default to 0, which SQL Server turns into 1900-01-01 00:00:00,
            ' so a row inserted without Datum or VrijediDo reads back with that date rather than
            ' NULL. VrstaSkladista is char(10): 'A' is stored padded with nine spaces, and the ''
            ' default becomes ten spaces. Tecaj keeps six decimals.
            myCommand.CommandText = sqlSQL : myCommand.ExecuteNonQuery()
        Catch ex As Exception
        End Try

        Try
            ' PonudaS has no identity column. Its key is the pair (ID, BrStavke), so (5,1) and
            ' (5,2) are both accepted but a second (5,1) is rejected. Scales differ between
            ' columns: 1.2345 is stored as 1.23 in UnesenaKolicina (two decimals) and as 1.235 in
            ' Kolicina (three decimals).
            sqlSQL = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.TABLES WHERE TABLE_NAME = 'PonudaS' ) " & _
                        "CREATE TABLE [dbo].[PonudaS](" & _
                        "[ID] [bigint] NOT NULL CONSTRAINT [DF_PonudaS_ID]  DEFAULT ((0)), " & _
                        "[BrStavke] [int] NOT NULL CONSTRAINT [DF_PonudaS_BrStavke]  DEFAULT ((0)), " & _
                        "[IDArtikla] [bigint] NOT NULL CONSTRAINT [DF_PonudaS_IDArtikla]  DEFAULT ((0)), " & _
                        "[UnesenaKolicina] [numeric](18, 2) NOT NULL CONSTRAINT [DF_PonudaS_UnesenaKolicina]  DEFAULT ((0)), " & _
                        "[UnesenaCijena] [numeric](18, 2) NOT NULL CONSTRAINT [DF_PonudaS_UnesenaCijena]  DEFAULT ((0)), " & _
                        "[UdioJMJ] [numeric](18, 3) NOT NULL CONSTRAINT [DF_PonudaS_UdioJMJ]  DEFAULT ((0)), " & _
                        "[Kolicina] [numeric](18, 3) NOT NULL CONSTRAINT [DF_PonudaS_Kolicina]  DEFAULT ((0)), " & _
                        "[NC] [numeric](18, 5) NOT NULL CONSTRAINT [DF_PonudaS_NC]  DEFAULT ((0)), " & _
                        "[FakturnaCijena] [numeric](18, 5) NOT NULL CONSTRAINT [DF_PonudaS_FakturnaCijena]  DEFAULT ((0)), " & _
                        "[Rabat] [numeric](18, 2) NOT NULL CONSTRAINT [DF_PonudaS_Rabat]  DEFAULT ((0)), " & _
                        "[RabatIznos] [numeric](18, 5) NOT NULL CONSTRAINT [DF_PonudaS_RabatIznos]  DEFAULT ((0)), " & _
                        "[Marza] [numeric](18, 5) NOT NULL CONSTRAINT [DF_PonudaS_Marza]  DEFAULT ((0)), " & _
                        "[MarzaIznos] [numeric](18, 5) NOT NULL CONSTRAINT [DF_PonudaS_MarzaIznos]  DEFAULT ((0)), " & _
                        "[PDVID] [int] NOT NULL CONSTRAINT [DF_PonudaS_PDVID]  DEFAULT ((0)), " & _
                        "[PDVStopa] [numeric](18, 2) NOT NULL CONSTRAINT [DF_PonudaS_PDVStopa]  DEFAULT ((0)), " & _
                        "[PDVIznos] [numeric](18, 5) NOT NULL CONSTRAINT [DF_PonudaS_PDVIznos]  DEFAULT ((0)), " & _
                        "[Ambalaza] [numeric](18, 2) NOT NULL CONSTRAINT [DF_PonudaS_Ambalaza]  DEFAULT ((0)), " & _
                        "[MPC] [numeric](18, 2) NOT NULL CONSTRAINT [DF_PonudaS_MPC]  DEFAULT ((0)), " & _
                        "[VPC] [numeric](18, 5) NOT NULL CONSTRAINT [DF_PonudaS_VPC]  DEFAULT ((0)), " & _
                        "[EAN] [nvarchar](80) NOT NULL CONSTRAINT [DF_PonudaS_EAN]  DEFAULT (''), " & _
                        "[NazivArtikla] [nvarchar](50) NOT NULL CONSTRAINT [DF_PonudaS_NazivArtikla]  DEFAULT (''), " & _
                        "[Napomena] [nvarchar](255) NOT NULL CONSTRAINT [DF_PonudaS_Napomena]  DEFAULT (''), " & _
                        "[JMJ] [nvarchar](50) NOT NULL CONSTRAINT [DF_PonudaS_JMJ]  DEFAULT ('')," & _
                        "CONSTRAINT [PK_PonudaS] PRIMARY KEY CLUSTERED " & _
                        " ( " & _
                        "[ID] ASC, " & _
                        "[BrStavke] Asc " & _
                        ")WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY] " & _
                        ") ON [PRIMARY] "
            ' If this statement fails, PonudaS is missing and the foreign-key step below fails as
            ' well.
            myCommand.CommandText = sqlSQL : myCommand.ExecuteNonQuery()
        Catch ex As Exception
        End Try

        ' This is an independent Try, so PonudaValuta is still attempted when PonudaS failed.
        Try
            ' PonudaValuta repeats the PonudaS columns and key exactly, but with its own
            ' constraint names, because DEFAULT and PRIMARY KEY constraint names must be unique
            ' within a schema. Unlike PonudaS, it gets no foreign key to PonudaG.
            sqlSQL = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.TABLES WHERE TABLE_NAME = 'PonudaValuta' ) " & _
                        "CREATE TABLE [dbo].[PonudaValuta](" & _
                        "[ID] [bigint] NOT NULL CONSTRAINT [DF_PonudaValuta_ID]  DEFAULT ((0)), " & _
                        "[BrStavke] [int] NOT NULL CONSTRAINT [DF_PonudaValuta_BrStavke]  DEFAULT ((0)), " & _
                        "[IDArtikla] [bigint] NOT NULL CONSTRAINT [DF_PonudaValuta_IDArtikla]  DEFAULT ((0)), " & _
                        "[UnesenaKolicina] [numeric](18, 2) NOT NULL CONSTRAINT [DF_PonudaValuta_UnesenaKolicina]  DEFAULT ((0)), " & _
                        "[UnesenaCijena] [numeric](18, 2) NOT NULL CONSTRAINT [DF_PonudaValuta_UnesenaCijena]  DEFAULT ((0)), " & _
                        "[UdioJMJ] [numeric](18, 3) NOT NULL CONSTRAINT [DF_PonudaValuta_UdioJMJ]  DEFAULT ((0)), " & _
                        "[Kolicina] [numeric](18, 3) NOT NULL CONSTRAINT [DF_PonudaValuta_Kolicina]  DEFAULT ((0)), " & _
                        "[NC] [numeric](18, 5) NOT NULL CONSTRAINT [DF_PonudaValuta_NC]  DEFAULT ((0)), " & _
                        "[FakturnaCijena] [numeric](18, 5) NOT NULL CONSTRAINT [DF_PonudaValuta_FakturnaCijena]  DEFAULT ((0)), " & _
                        "[Rabat] [numeric](18, 2) NOT NULL CONSTRAINT [DF_PonudaValuta_Rabat]  DEFAULT ((0)), " & _
                        "[RabatIznos] [numeric](18, 5) NOT NULL CONSTRAINT [DF_PonudaValuta_RabatIznos]  DEFAULT ((0)), " & _
                        "[Marza] [numeric](18, 5) NOT NULL CONSTRAINT [DF_PonudaValuta_Marza]  DEFAULT ((0)), " & _
                        "[MarzaIznos] [numeric](18, 5) NOT NULL CONSTRAINT [DF_PonudaValuta_MarzaIznos]  DEFAULT ((0)), " & _
                        "[PDVID] [int] NOT NULL CONSTRAINT [DF_PonudaValuta_PDVID]  DEFAULT ((0)), " & _
                        "[PDVStopa] [numeric](18, 2) NOT NULL CONSTRAINT [DF_PonudaValuta_PDVStopa]  DEFAULT ((0)), " & _
                        "[PDVIznos] [numeric](18, 5) NOT NULL CONSTRAINT [DF_PonudaValuta_PDVIznos]  DEFAULT ((0)), " & _
                        "[Ambalaza] [numeric](18, 2) NOT NULL CONSTRAINT [DF_PonudaValuta_Ambalaza]  DEFAULT ((0)), " & _
                        "[MPC] [numeric](18, 2) NOT NULL CONSTRAINT [DF_PonudaValuta_MPC]  DEFAULT ((0)), " & _
                        "[VPC] [numeric](18, 5) NOT NULL CONSTRAINT [DF_PonudaValuta_VPC]  DEFAULT ((0)), " & _
                        "[EAN] [nvarchar](80) NOT NULL CONSTRAINT [DF_PonudaValuta_EAN]  DEFAULT (''), " & _
                        "[NazivArtikla] [nvarchar](50) NOT NULL CONSTRAINT [DF_PonudaValuta_NazivArtikla]  DEFAULT (''), " & _
                        "[Napomena] [nvarchar](255) NOT NULL CONSTRAINT [DF_PonudaValuta_Napomena]  DEFAULT (''), " & _
                        "[JMJ] [nvarchar](50) NOT NULL CONSTRAINT [DF_PonudaValuta_JMJ]  DEFAULT ('')," & _
                        "CONSTRAINT [PK_PonudaValuta] PRIMARY KEY CLUSTERED " & _
                        " ( " & _
                        "[ID] ASC, " & _
                        "[BrStavke] Asc " & _
                        ")WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY] " & _
                        ") ON [PRIMARY] "
            myCommand.CommandText = sqlSQL : myCommand.ExecuteNonQuery()
        Catch ex As Exception
        End Try

        ' This step runs last because it needs both PonudaG and PonudaS to exist.
        Try
            ' There is no existence check here. On every run after the first, the constraint name
            ' already exists, so the statement fails into the empty Catch. It also fails if
            ' PonudaS holds an ID with no matching PonudaG.ID, because a newly added foreign key
            ' checks existing rows by default. Once the key is in place, deleting a PonudaG row
            ' that still has PonudaS rows is refused.
            sqlSQL = "ALTER TABLE PonudaS ADD " & _
                     " CONSTRAINT FK_PonudaS_PonudaG FOREIGN KEY (ID) REFERENCES PonudaG ([ID])"
            myCommand.CommandText = sqlSQL : myCommand.ExecuteNonQuery()
        Catch ex As Exception
        End Try

    End Sub
    ''' <summary>
    ''' Creates GostiPartneri, five integer columns with no primary key, so the same MT, Kasa, Stol,
    ''' IDGosta, IDPartnera combination can be stored more than once. Defaults are attached in a
    ''' second step rather than inside CREATE TABLE.
    ''' </summary>
    Public Sub GostiPartneri(Optional ByVal myConnection As SqlClient.SqlConnection = Nothing)
        Dim sqlSQL As String = "" : Dim myCommand As New SqlClient.SqlCommand("", myConnection) : myCommand.CommandTimeout = 0

        Try
            ' Every column is NOT NULL and has no inline default, so until the next block succeeds
            ' an INSERT must supply all five values.
            sqlSQL = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.TABLES WHERE TABLE_NAME = 'GostiPartneri' )  " & _
                     "CREATE TABLE [dbo].[GostiPartneri]( " & _
                     "[MT] [int] NOT NULL, " & _
                     "[Kasa] [int] NOT NULL, " & _
                     "[Stol] [int] NOT NULL, " & _
                     "[IDGosta] [bigint] NOT NULL, " & _
                     "[IDPartnera] [bigint] NOT NULL" & _
                     ") ON [PRIMARY] "
            myCommand.CommandText = sqlSQL : myCommand.ExecuteNonQuery()
        Catch ex As Exception
        End Try

        ' The five ALTER statements share one Try, so the first one that throws skips all the ones
        ' after it. On a repeat run DF_GostiPartneri_MT already exists and the block stops at its
        ' first line; that is harmless only if an earlier run got through all five.
        Try
            sqlSQL = "ALTER TABLE [dbo].[GostiPartneri] ADD  CONSTRAINT [DF_GostiPartneri_MT]  DEFAULT ((0)) FOR [MT]" : myCommand.CommandText = sqlSQL : myCommand.ExecuteNonQuery()
            sqlSQL = "ALTER TABLE [dbo].[GostiPartneri] ADD  CONSTRAINT [DF_GostiPartneri_Kasa]  DEFAULT ((0)) FOR [Kasa]" : myCommand.CommandText = sqlSQL : myCommand.ExecuteNonQuery()
            sqlSQL = "ALTER TABLE [dbo].[GostiPartneri] ADD  CONSTRAINT [DF_GostiPartneri_Stol]  DEFAULT ((0)) FOR [Stol]" : myCommand.CommandText = sqlSQL : myCommand.ExecuteNonQuery()
            sqlSQL = "ALTER TABLE [dbo].[GostiPartneri] ADD  CONSTRAINT [DF_GostiPartneri_IDGosta]  DEFAULT ((0)) FOR [IDGosta]" : myCommand.CommandText = sqlSQL : myCommand.ExecuteNonQuery()
            sqlSQL = "ALTER TABLE [dbo].[GostiPartneri] ADD  CONSTRAINT [DF_GostiPartneri_IDPartnera]  DEFAULT ((0)) FOR [IDPartnera]" : myCommand.CommandText = sqlSQL : myCommand.ExecuteNonQuery()
        Catch ex As Exception
        End Try

    End Sub
    ''' <summary>
    ''' Creates Gosti with an identity ID and sixteen NOT NULL columns, then attaches a default to
    ''' each of those sixteen columns.
    ''' </summary>
    Public Sub Gosti(Optional ByVal myConnection As SqlClient.SqlConnection = Nothing)
        Dim sqlSQL As String = "" : Dim myCommand As New SqlClient.SqlCommand("", myConnection) : myCommand.CommandTimeout = 0

        Try
            ' The existence check looks only at the table name, in any schema. None of the columns
            ' gets a default here, so inserts depend on the constraints added in the next block.
            sqlSQL = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.TABLES WHERE TABLE_NAME = 'Gosti' )  " & _
                     "CREATE TABLE [dbo].[Gosti]( " & _
                     "[ID] [bigint] IDENTITY(1,1) NOT NULL, " & _
                     "[ImeGosta] [nvarchar](100) NOT NULL, " & _
                     "[Adresa] [nvarchar](100) NOT NULL, " & _
                     "[PTT] [int] NOT NULL, " & _
                     "[Grad] [nvarchar](50) NOT NULL, " & _
                     "[Drzava] [nvarchar](50) NOT NULL, " & _
                     "[Tel1] [nvarchar](50) NOT NULL, " & _
                     "[Tel2] [nvarchar](50) NOT NULL, " & _
                     "[Tel3] [nvarchar](50) NOT NULL, " & _
                     "[Fax] [nvarchar](50) NOT NULL, " & _
                     "[Email] [nvarchar](100) NOT NULL, " & _
                     "[MB] [nvarchar](50) NOT NULL, " & _
                     "[PB] [nvarchar](50) NOT NULL, " & _
                     "[UserOrg] [nvarchar](255) NOT NULL, " & _
                     "[DatumOrg] [datetime] NOT NULL, " & _
                     "[UserLast] [nvarchar](255) NOT NULL, " & _
                     "[DatumLast] [datetime] NOT NULL, " & _
                     "CONSTRAINT [PK_Gosti] PRIMARY KEY CLUSTERED " & _
                     "(" & _
                     "[ID] ASC " & _
                     ")WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY]" & _
                     ") ON [PRIMARY] "
            myCommand.CommandText = sqlSQL : myCommand.ExecuteNonQuery()
        Catch ex As Exception
        End Try

        ' ID is left out because SQL Server does not allow a DEFAULT on an identity column. As in
        ' GostiPartneri, one Try covers every statement, so a failure at any line leaves the
        ' defaults after it unadded.
        Try
            sqlSQL = "ALTER TABLE [dbo].[Gosti] ADD  CONSTRAINT [DF_Gosti_ImeGosta]  DEFAULT ('') FOR [ImeGosta]" : myCommand.CommandText = sqlSQL : myCommand.ExecuteNonQuery()
            sqlSQL = "ALTER TABLE [dbo].[Gosti] ADD  CONSTRAINT [DF_Gosti_Adresa]  DEFAULT ('') FOR [Adresa]" : myCommand.CommandText = sqlSQL : myCommand.ExecuteNonQuery()
            sqlSQL = "ALTER TABLE [dbo].[Gosti] ADD  CONSTRAINT [DF_Gosti_PTT]  DEFAULT ((0)) FOR [PTT]" : myCommand.CommandText = sqlSQL : myCommand.ExecuteNonQuery()
            sqlSQL = "ALTER TABLE [dbo].[Gosti] ADD  CONSTRAINT [DF_Gosti_Grad]  DEFAULT ('') FOR [Grad]" : myCommand.CommandText = sqlSQL : myCommand.ExecuteNonQuery()
            sqlSQL = "ALTER TABLE [dbo].[Gosti] ADD  CONSTRAINT [DF_Gosti_Drzava]  DEFAULT ('') FOR [Drzava]" : myCommand.CommandText = sqlSQL : myCommand.ExecuteNonQuery()
            sqlSQL = "ALTER TABLE [dbo].[Gosti] ADD  CONSTRAINT [DF_Gosti_Tel1]  DEFAULT ('') FOR [Tel1]" : myCommand.CommandText = sqlSQL : myCommand.ExecuteNonQuery()
            sqlSQL = "ALTER TABLE [dbo].[Gosti] ADD  CONSTRAINT [DF_Gosti_Tel2]  DEFAULT ('') FOR [Tel2]" : myCommand.CommandText = sqlSQL : myCommand.ExecuteNonQuery()
            sqlSQL = "ALTER TABLE [dbo].[Gosti] ADD  CONSTRAINT [DF_Gosti_Tel3]  DEFAULT ('') FOR [Tel3]" : myCommand.CommandText = sqlSQL : myCommand.ExecuteNonQuery()
            sqlSQL = "ALTER TABLE [dbo].[Gosti] ADD  CONSTRAINT [DF_Gosti_Fax]  DEFAULT ('') FOR [Fax]" : myCommand.CommandText = sqlSQL : myCommand.ExecuteNonQuery()
            sqlSQL = "ALTER TABLE [dbo].[Gosti] ADD  CONSTRAINT [DF_Gosti_Email]  DEFAULT ('') FOR [Email]" : myCommand.CommandText = sqlSQL : myCommand.ExecuteNonQuery()
            sqlSQL = "ALTER TABLE [dbo].[Gosti] ADD  CONSTRAINT [DF_Gosti_MB]  DEFAULT ('') FOR [MB]" : myCommand.CommandText = sqlSQL : myCommand.ExecuteNonQuery()
            sqlSQL = "ALTER TABLE [dbo].[Gosti] ADD  CONSTRAINT [DF_Gosti_PB]  DEFAULT ('') FOR [PB]" : myCommand.CommandText = sqlSQL : myCommand.ExecuteNonQuery()
            sqlSQL = "ALTER TABLE [dbo].[Gosti] ADD  CONSTRAINT [DF_Gosti_UserOrg]  DEFAULT ('') FOR [UserOrg]" : myCommand.CommandText = sqlSQL : myCommand.ExecuteNonQuery()
            ' A datetime default of 0 gives 1900-01-01 00:00:00, so a row inserted without
            ' DatumOrg shows that date.
            sqlSQL = "ALTER TABLE [dbo].[Gosti] ADD  CONSTRAINT [DF_Gosti_DatumOrg]  DEFAULT ((0)) FOR [DatumOrg]" : myCommand.CommandText = sqlSQL : myCommand.ExecuteNonQuery()
            sqlSQL = "ALTER TABLE [dbo].[Gosti] ADD  CONSTRAINT [DF_Gosti_UserLast]  DEFAULT ('') FOR [UserLast]" : myCommand.CommandText = sqlSQL : myCommand.ExecuteNonQuery()
            sqlSQL = "ALTER TABLE [dbo].[Gosti] ADD  CONSTRAINT [DF_Gosti_DatumLast]  DEFAULT ((0)) FOR [DatumLast]" : myCommand.CommandText = sqlSQL : myCommand.ExecuteNonQuery()
        Catch ex As Exception
        End Try

    End Sub
    ''' <summary>
    ''' Creates Lock: an identity RB plus four NOT NULL columns. No defaults are added afterwards,
    ''' so every INSERT must supply MT, DatumZakljucivanja, UserZakljucivanja and LockDatum, or it
    ''' fails.
    ''' </summary>
    Public Sub Lock(Optional ByVal myConnection As SqlClient.SqlConnection = Nothing)
        Dim sqlSQL As String = "" : Dim myCommand As New SqlClient.SqlCommand("", myConnection) : myCommand.CommandTimeout = 0

        Try
            ' If a table named Lock exists in any schema, this statement changes nothing.
            sqlSQL = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.TABLES WHERE TABLE_NAME = 'Lock' )  " & _
                     "CREATE TABLE [dbo].[Lock]( " & _
                     "[RB] [bigint] IDENTITY(1,1) NOT NULL, " & _
                     "[MT] [int] NOT NULL, " & _
                     "[DatumZakljucivanja] [datetime] NOT NULL, " & _
                     "[UserZakljucivanja] [nvarchar](100) NOT NULL, " & _
                     "[LockDatum] [datetime] NOT NULL, " & _
                     "CONSTRAINT [PK_Lock] PRIMARY KEY CLUSTERED " & _
                     "(" & _
                     "[RB] ASC " & _
                     ")WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY]" & _
                     ") ON [PRIMARY] "
            myCommand.CommandText = sqlSQL : myCommand.ExecuteNonQuery()
        Catch ex As Exception
        End Try

    End Sub
    ''' <summary>
    ''' Creates SmartComm. Its identity RB grows with each insert, which gives rows their creation
    ''' order.
    ''' </summary>
    Public Sub SmartComm(Optional ByVal myConnection As SqlClient.SqlConnection = Nothing)
        Dim sqlSQL As String = "" : Dim myCommand As New SqlClient.SqlCommand("", myConnection) : myCommand.CommandTimeout = 0

        Try
            ' All columns are NOT NULL. Only Status gets a default below, so every other column
            ' must be supplied on insert.
            sqlSQL = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.TABLES WHERE TABLE_NAME = 'SmartComm' )  " & _
                     "CREATE TABLE [dbo].[SmartComm]( " & _
                     "[RB] [bigint] IDENTITY(1,1) NOT NULL,  " & _
                     "[MTKreiranja] [int] NOT NULL,  " & _
                     "[MTPrimanja] [int] NOT NULL,  " & _
                     "[Naredba] [nvarchar](50) NOT NULL,  " & _
                     "[IDDokumenta] [bigint] NOT NULL,  " & _
                     "[DatumKreiranja] [datetime] NOT NULL,  " & _
                     "[UserKreiranja] [nvarchar](100) NOT NULL,  " & _
                     "[Status] [int] NOT NULL,  " & _
                     "CONSTRAINT [PK_SmartComm] PRIMARY KEY CLUSTERED " & _
                     "(" & _
                     "[RB] ASC " & _
                     ")WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY]" & _
                     ") ON [PRIMARY] "
            myCommand.CommandText = sqlSQL : myCommand.ExecuteNonQuery()
        Catch ex As Exception
        End Try

        ' Status defaults to 0, so a row inserted without it starts with Status 0. This ALTER has
        ' no existence check, so repeat runs fail here and the Catch discards the error.
        Try
            sqlSQL = "ALTER TABLE [dbo].[SmartComm] ADD  CONSTRAINT [DF_SmartComm_Status]  DEFAULT ((0)) FOR [Status]" : myCommand.CommandText = sqlSQL : myCommand.ExecuteNonQuery()
        Catch ex As Exception
        End Try

    End Sub
    ''' <summary>
    ''' Adds a bigint IDOrg column to RacuniG and to H_Glava. Each addition is guarded by a lookup
    ''' in INFORMATION_SCHEMA.COLUMNS, so it happens at most once.
    ''' </summary>
    Public Sub RacuniIDOrg2(Optional ByVal myConnection As SqlClient.SqlConnection = Nothing)
        Dim sqlSQL As String = "" : Dim myCommand As New SqlClient.SqlCommand("", myConnection) : myCommand.CommandTimeout = 0

        Try
            ' Adding a NOT NULL column with a DEFAULT makes SQL Server fill existing rows with
            ' that default, so every existing RacuniG row gets IDOrg = 0. If RacuniG does not
            ' exist, the check finds no column, the ALTER fails, and the empty Catch hides the
            ' failure.
            sqlSQL = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'RacuniG' AND COLUMN_NAME = 'IDOrg') ALTER TABLE RacuniG ADD IDOrg [bigint] NOT NULL CONSTRAINT DF_RacuniG_IDOrg DEFAULT ((0))"
            myCommand.CommandText = sqlSQL : myCommand.ExecuteNonQuery()
        Catch ex As Exception
        End Try

        ' This is a separate Try, so H_Glava is still attempted when the RacuniG step fails.
        ' Existing H_Glava rows likewise get IDOrg = 0.
        Try
            sqlSQL = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'H_Glava' AND COLUMN_NAME = 'IDOrg') ALTER TABLE H_Glava ADD IDOrg [bigint] NOT NULL CONSTRAINT DF_H_Glava_IDOrg DEFAULT ((0))"
            myCommand.CommandText = sqlSQL : myCommand.ExecuteNonQuery()
        Catch ex As Exception
        End Try

    End Sub

End Module
