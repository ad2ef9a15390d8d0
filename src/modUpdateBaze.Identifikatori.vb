' Brings an SQL Server schema up to date by adding columns, tables, indexes and named default
' constraints through DDL statements. Each method builds one SqlCommand on the passed connection
' and the module-level mTransaction, then reuses it for each statement by swapping CommandText.
' Most column additions are guarded by INFORMATION_SCHEMA or sys.indexes checks, so running them
' again changes nothing. Several CREATE TABLE statements have no guard and rely on the "already
' exists" error being absorbed. Every group of statements sits in a Try with an empty Catch, so a
' failing statement ends only the rest of its own group, and the caller never sees the error. No
' method here calls another or reads another's result.
Partial Module modUpdateBaze
    ''' <summary>
    ''' Adds the bit column OtvorenaCijena, defaulting to 0, to Cjenik, CjenikPriprema and
    ''' CjenikArhiva so the three tables keep matching columns. Because each column is NOT NULL with
    ''' a default, SQL Server fills every existing row with 0 when it adds the column.
    ''' </summary>
    Public Sub OtvorenaCijena(Optional ByVal myConnection As SqlClient.SqlConnection = Nothing)
        Dim cmd As SqlClient.SqlCommand
        Dim s As String
        s = ""
        ' Binding the command to mTransaction makes each statement run inside that transaction.
        ' SqlClient requires a command to carry any local transaction that is pending on its
        ' connection.
        cmd = New SqlClient.SqlCommand("", myConnection, mTransaction)
        ' A timeout of 0 removes the time limit. Adding a NOT NULL column to a large table
        ' rewrites every row and can take long.
        cmd.CommandTimeout = 0

        ' All three statements share one Try. If the Cjenik statement fails, the other two tables
        ' are not attempted on this run. Because each statement is guarded, a later run completes
        ' whatever was skipped.
        Try
            ' Example: if Cjenik already has OtvorenaCijena, the IF skips the ALTER,
            ' ExecuteNonQuery returns normally and execution moves on to CjenikPriprema.
            s = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'Cjenik' AND COLUMN_NAME = 'OtvorenaCijena') " & _
                " ALTER TABLE Cjenik ADD OtvorenaCijena bit NOT NULL DEFAULT ((0))"
            cmd.CommandText = s
            cmd.ExecuteNonQuery()
            s = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'CjenikPriprema' AND COLUMN_NAME = 'OtvorenaCijena') " & _
                " ALTER TABLE CjenikPriprema ADD OtvorenaCijena bit NOT NULL DEFAULT ((0))"
            cmd.CommandText = s
            cmd.ExecuteNonQuery()
            s = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'CjenikArhiva' AND COLUMN_NAME = 'OtvorenaCijena') " & _
                " ALTER TABLE CjenikArhiva ADD OtvorenaCijena bit NOT NULL DEFAULT ((0))"
            cmd.CommandText = s
            cmd.ExecuteNonQuery()
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Removes the primary key from H_AktivneSobe, adds a guest number and two datetime columns to
    ''' it, and adds the guest number to H_Glava. Each of these three stages is in its own Try.
    ''' </summary>
    Public Sub GastroDat(Optional ByVal myConnection As SqlClient.SqlConnection = Nothing)
        Dim cmd As SqlClient.SqlCommand
        Dim s As String
        s = ""
        cmd = New SqlClient.SqlCommand("", myConnection, mTransaction)
        cmd.CommandTimeout = 0

        Try
            ' Looks the key up by name in sys.indexes, so the drop runs only while
            ' PK_H_AktivneSobe exists. Its own Try means a failed drop does not stop the column
            ' additions below.
            s = "IF  EXISTS (SELECT * FROM sys.indexes WHERE object_id = OBJECT_ID(N'[dbo].[H_AktivneSobe]') AND name = N'PK_H_AktivneSobe') ALTER TABLE [dbo].[H_AktivneSobe] DROP CONSTRAINT [PK_H_AktivneSobe]"
            cmd.CommandText = s
            cmd.ExecuteNonQuery()
        Catch ex As Exception
        End Try

        ' The three H_AktivneSobe columns share one Try. A failure on BrojGosta skips both date
        ' columns on this run.
        Try
            s = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'H_AktivneSobe' AND COLUMN_NAME = 'BrojGosta') " & _
                " ALTER TABLE H_AktivneSobe ADD BrojGosta bigint NOT NULL DEFAULT ((0))"
            cmd.CommandText = s
            cmd.ExecuteNonQuery()
            ' For a datetime column, SQL Server converts the default 0 to 1900-01-01 00:00:00, so
            ' existing rows get that date in DatumDolaska and in DatumOdlaska.
            s = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'H_AktivneSobe' AND COLUMN_NAME = 'DatumDolaska') " & _
                " ALTER TABLE H_AktivneSobe ADD DatumDolaska datetime NOT NULL DEFAULT ((0))"
            cmd.CommandText = s
            cmd.ExecuteNonQuery()
            s = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'H_AktivneSobe' AND COLUMN_NAME = 'DatumOdlaska') " & _
                " ALTER TABLE H_AktivneSobe ADD DatumOdlaska datetime NOT NULL DEFAULT ((0))"
            cmd.CommandText = s
            cmd.ExecuteNonQuery()

        Catch ex As Exception
        End Try

        ' H_Glava has its own Try, so its column is attempted even if an H_AktivneSobe statement
        ' failed.
        Try
            s = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'H_Glava' AND COLUMN_NAME = 'BrojGosta') " & _
                " ALTER TABLE H_Glava ADD BrojGosta bigint NOT NULL DEFAULT ((0))"
            cmd.CommandText = s
            cmd.ExecuteNonQuery()
        Catch ex As Exception
        End Try

    End Sub
    ''' <summary>
    ''' Creates the UdaljeneKonekcije table with an identity key, then attaches named defaults to
    ''' all of its other columns.
    ''' </summary>
    Public Sub UdaljeneKonekcije(Optional ByVal myConnection As SqlClient.SqlConnection = Nothing)
        Dim cmd As SqlClient.SqlCommand
        Dim s As String
        s = ""
        cmd = New SqlClient.SqlCommand("", myConnection, mTransaction)
        cmd.CommandTimeout = 0
        ' The CREATE TABLE has no existence check. When the table already exists, the error jumps
        ' to the Catch and skips the defaults batch as well. The defaults are therefore added only
        ' on the run that creates the table.
        Try
            ' IDENTITY(1,1) numbers rows 1, 2, 3 and so on. The clustered primary key on ID keeps
            ' the rows ordered by that number.
            s = " CREATE TABLE [dbo].[UdaljeneKonekcije](" & _
                " [ID] [bigint] IDENTITY(1,1) NOT NULL," & _
                " [Server] [nvarchar](100) NOT NULL," & _
                " [Baza] [nvarchar](100) NOT NULL," & _
                " [KorisnickoIme] [nvarchar](100) NOT NULL," & _
                " [Lozinka] [nvarchar](100) NOT NULL," & _
                " [Port] [int] NOT NULL," & _
                " [AzurirajMaticnePodatke] [bit] NOT NULL," & _
                " [CitajZalihu] [bit] NOT NULL" & _
                " CONSTRAINT [PK_UdaljeneKonekcije] PRIMARY KEY CLUSTERED" & _
                " (" & _
                " " & vbTab & "[ID] ASC" & _
                " )WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY]" & _
                " ) ON [PRIMARY]"
            cmd.CommandText = s
            cmd.ExecuteNonQuery()
            ' One batch adds seven named defaults: '' for the text columns and 0 for Port and both
            ' bit flags. After this, an insert may omit every column except ID.
            s = " ALTER TABLE [dbo].[UdaljeneKonekcije] ADD  CONSTRAINT [DF_Table_1_Server1]  DEFAULT ('') FOR [Server];" & _
                " ALTER TABLE [dbo].[UdaljeneKonekcije] ADD  CONSTRAINT [DF_UdaljeneKonekcije_Baza]  DEFAULT ('') FOR [Baza];" & _
                " ALTER TABLE [dbo].[UdaljeneKonekcije] ADD  CONSTRAINT [DF_UdaljeneKonekcije_KorisnickoIme]  DEFAULT ('') FOR [KorisnickoIme];" & _
                " ALTER TABLE [dbo].[UdaljeneKonekcije] ADD  CONSTRAINT [DF_UdaljeneKonekcije_Lozinka]  DEFAULT ('') FOR [Lozinka];" & _
                " ALTER TABLE [dbo].[UdaljeneKonekcije] ADD  CONSTRAINT [DF_UdaljeneKonekcije_Port]  DEFAULT ((0)) FOR [Port];" & _
                " ALTER TABLE [dbo].[UdaljeneKonekcije] ADD  CONSTRAINT [DF_UdaljeneKonekcije_AzurirajMaticnePodatke]  DEFAULT ((0)) FOR [AzurirajMaticnePodatke];" & _
                " ALTER TABLE [dbo].[UdaljeneKonekcije] ADD  CONSTRAINT [DF_UdaljeneKonekcije_CitajZalihu]  DEFAULT ((0)) FOR [CitajZalihu]"
            cmd.CommandText = s
            cmd.ExecuteNonQuery()
        Catch ex As Exception
        End Try



    End Sub
    ''' <summary>
    ''' Creates RacuniIdent and MPRIdent with identical column layouts, each with an index on ID.
    ''' The two tables sit in separate Try blocks, so an existing RacuniIdent does not prevent
    ''' MPRIdent from being created.
    ''' </summary>
    Public Sub RacuniIdentifikatori(Optional ByVal myConnection As SqlClient.SqlConnection = Nothing)
        Dim cmd As SqlClient.SqlCommand
        Dim s As String
        s = ""
        cmd = New SqlClient.SqlCommand("", myConnection, mTransaction)
        cmd.CommandTimeout = 0

        Try
            ' The table has no primary key, so duplicate rows are allowed. One ID can hold several
            ' rows that differ in BrStavke or IdentID, for example ID 100 with rows for items 1
            ' and 2.
            s = " CREATE TABLE [dbo].[RacuniIdent](" & _
                    " [ID] [bigint] NOT NULL," & _
                    " [BrStavke] [bigint] NOT NULL," & _
                    " [IDArtikla] [bigint] NOT NULL," & _
                    " [IDGrupe] [int] NOT NULL," & _
                    " [NazivGrupe] [nvarchar](50) NOT NULL," & _
                    " [IdentID] [int] NOT NULL," & _
                    " [NazivIdent] [nvarchar](255) NOT NULL" & _
                    " ) ON [PRIMARY]"
            cmd.CommandText = s
            cmd.ExecuteNonQuery()
            ' A non-unique nonclustered index on ID speeds up finding all rows of one ID. It is
            ' created only when the CREATE TABLE before it succeeded, because both share the Try.
            s = " CREATE NONCLUSTERED INDEX [IX_RacuniIdent] ON [dbo].[RacuniIdent] (" & _
                " [ID] ASC" & _
                                    " )WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, SORT_IN_TEMPDB = OFF, IGNORE_DUP_KEY = OFF, DROP_EXISTING = OFF, ONLINE = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY]"
            cmd.CommandText = s
            cmd.ExecuteNonQuery()
        Catch ex As Exception
        End Try

        ' Same layout and index as RacuniIdent, under its own Try.
        Try
            s = " CREATE TABLE [dbo].[MPRIdent](" & _
                        " [ID] [bigint] NOT NULL," & _
                        " [BrStavke] [bigint] NOT NULL," & _
                        " [IDArtikla] [bigint] NOT NULL," & _
                        " [IDGrupe] [int] NOT NULL," & _
                        " [NazivGrupe] [nvarchar](50) NOT NULL," & _
                        " [IdentID] [int] NOT NULL," & _
                        " [NazivIdent] [nvarchar](255) NOT NULL" & _
                        " ) ON [PRIMARY]"
            cmd.CommandText = s
            cmd.ExecuteNonQuery()
            s = " CREATE NONCLUSTERED INDEX [IX_MPRIdent] ON [dbo].[MPRIdent] (" & _
                " [ID] ASC" & _
                                    " )WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, SORT_IN_TEMPDB = OFF, IGNORE_DUP_KEY = OFF, DROP_EXISTING = OFF, ONLINE = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY]"
            cmd.CommandText = s
            cmd.ExecuteNonQuery()
        Catch ex As Exception
        End Try

    End Sub
    ''' <summary>
    ''' Adds three nvarchar(255) text columns, defaulting to '', to Artikli_Dodatno. Each column has
    ''' its own Try, so one failure does not block the others.
    ''' </summary>
    Public Sub Artikli_Napomena(Optional ByVal myConnection As SqlClient.SqlConnection = Nothing)
        Dim cmd As SqlClient.SqlCommand
        Dim s As String
        s = ""
        cmd = New SqlClient.SqlCommand("", myConnection, mTransaction)
        cmd.CommandTimeout = 0

        Try
            ' Existing rows receive '' rather than NULL, because the column is NOT NULL with a
            ' default.
            s = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'Artikli_Dodatno' AND COLUMN_NAME = 'Napomena') " & _
                " ALTER TABLE Artikli_Dodatno ADD Napomena nvarchar (255) NOT NULL DEFAULT ('')"
            cmd.CommandText = s
            cmd.ExecuteNonQuery()
        Catch ex As Exception
        End Try

        Try
            s = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'Artikli_Dodatno' AND COLUMN_NAME = 'NapomenaPlacanje') " & _
                " ALTER TABLE Artikli_Dodatno ADD NapomenaPlacanje nvarchar (255) NOT NULL DEFAULT ('')"
            cmd.CommandText = s
            cmd.ExecuteNonQuery()
        Catch ex As Exception
        End Try

        Try
            s = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'Artikli_Dodatno' AND COLUMN_NAME = 'NapomenaPlacanje2') " & _
                " ALTER TABLE Artikli_Dodatno ADD NapomenaPlacanje2 nvarchar (255) NOT NULL DEFAULT ('')"
            cmd.CommandText = s
            cmd.ExecuteNonQuery()
        Catch ex As Exception
        End Try

    End Sub
    ''' <summary>
    ''' Adds NoviPorez and NoviPorezVrijediOd to Artikli, each in its own Try.
    ''' </summary>
    Public Sub Artikli_NoviPorez(Optional ByVal myConnection As SqlClient.SqlConnection = Nothing)
        Dim cmd As SqlClient.SqlCommand
        Dim s As String
        s = ""
        cmd = New SqlClient.SqlCommand("", myConnection, mTransaction)
        cmd.CommandTimeout = 0

        Try
            ' Every existing article gets -1 in NoviPorez.
            s = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'Artikli' AND COLUMN_NAME = 'NoviPorez') " & _
                " ALTER TABLE Artikli ADD NoviPorez int NOT NULL DEFAULT (-1)"
            cmd.CommandText = s
            cmd.ExecuteNonQuery()
        Catch ex As Exception
        End Try

        Try
            ' Default 0 on datetime becomes 1900-01-01 00:00:00 for every existing row.
            s = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'Artikli' AND COLUMN_NAME = 'NoviPorezVrijediOd') " & _
                " ALTER TABLE Artikli ADD NoviPorezVrijediOd datetime NOT NULL DEFAULT ((0))"
            cmd.CommandText = s
            cmd.ExecuteNonQuery()
        Catch ex As Exception
        End Try

    End Sub
    ''' <summary>
    ''' Creates Artikli_Identifikatori, then changes the NazivIdent column of Identifikatori to
    ''' nvarchar(255) NOT NULL. The two steps are in separate Try blocks.
    ''' </summary>
    Public Sub Artikli_Identifikatori(Optional ByVal myConnection As SqlClient.SqlConnection = Nothing)
        Dim cmd As SqlClient.SqlCommand
        Dim s As String
        s = ""
        cmd = New SqlClient.SqlCommand("", myConnection, mTransaction)
        cmd.CommandTimeout = 0
        Try
            ' The composite primary key stores each (IDArtikla, IDGrupe, IdentID) triple at most
            ' once. Inserting (5, 2, 7) a second time fails, while (5, 2, 8) is accepted. When the
            ' table already exists, the CREATE error is absorbed and the method goes on to the
            ' next Try.
            s = " CREATE TABLE [dbo].[Artikli_Identifikatori](" & _
                    " [IDArtikla] [bigint] NOT NULL," & _
                    " [IDGrupe] [int] NOT NULL," & _
                    " [IdentID] [int] NOT NULL," & _
                    " CONSTRAINT [PK_Artikli_Identifikatori] PRIMARY KEY CLUSTERED " & _
                    " (" & _
                    " [IDArtikla] ASC," & _
                    " [IDGrupe] ASC," & _
                    " [IdentID] ASC" & _
                    " )WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY]" & _
                    " ) ON [PRIMARY]"
            cmd.CommandText = s
            cmd.ExecuteNonQuery()
        Catch ex As Exception
        End Try
        'Identifikatori
        Try
            ' The order matters: SQL Server refuses to alter a column while a default constraint
            ' is bound to it. So the batch drops DF_Identifikatori_NazivIdent, changes the column
            ' to nvarchar(255) NOT NULL, then re-adds the default under the same name. The ALTER
            ' COLUMN fails if any existing row holds NULL in NazivIdent, and that error reaches
            ' the empty Catch.
            s = " IF EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'Identifikatori' AND COLUMN_NAME = 'NazivIdent') " & _
                " ALTER TABLE Identifikatori DROP CONSTRAINT DF_Identifikatori_NazivIdent " & _
                " IF EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'Identifikatori' AND COLUMN_NAME = 'NazivIdent') " & _
                " ALTER TABLE Identifikatori ALTER COLUMN NazivIdent nvarchar(255) NOT NULL " & _
                " ALTER TABLE Identifikatori WITH NOCHECK ADD CONSTRAINT DF_Identifikatori_NazivIdent DEFAULT ('') FOR NazivIdent "
            cmd.CommandText = s
            cmd.ExecuteNonQuery()
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Private, so only code inside modUpdateBaze can call it. Adds PDVOslID to VPRGlava with 0 as
    ''' the value for existing rows.
    ''' </summary>
    Private Sub VPRacuniOslobodjenja(Optional ByVal myConnection As SqlClient.SqlConnection = Nothing)
        Dim cmd As SqlClient.SqlCommand
        Dim s As String
        s = ""
        cmd = New SqlClient.SqlCommand("", myConnection, mTransaction)
        cmd.CommandTimeout = 0

        Try
            s = "IF NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'VPRGlava' AND COLUMN_NAME = 'PDVOslID') " & _
                "ALTER TABLE VPRGlava ADD PDVOslID INT NOT NULL DEFAULT 0"
            cmd.CommandText = s
            cmd.ExecuteNonQuery()
        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Private, and follows the same guarded pattern. Adds IDIsporuke to VPRGlava, defaulting to 0.
    ''' </summary>
    Private Sub VPRacuniIsporuke(Optional ByVal myConnection As SqlClient.SqlConnection = Nothing)
        Dim cmd As SqlClient.SqlCommand
        Dim s As String
        s = ""
        cmd = New SqlClient.SqlCommand("", myConnection, mTransaction)
        cmd.CommandTimeout = 0

        Try
            s = "IF NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'VPRGlava' AND COLUMN_NAME = 'IDIsporuke') " & _
                "ALTER TABLE VPRGlava ADD IDIsporuke INT NOT NULL DEFAULT 0"
            cmd.CommandText = s
            cmd.ExecuteNonQuery()
        Catch ex As Exception
        End Try

    End Sub


    ''' <summary>
    ''' Adds Server2 (nvarchar(100), default '') and Port2 (int, default 0) to PovezanaPoduzeca.
    ''' Both share one Try, so if the Server2 statement fails, Port2 is not attempted on this run.
    ''' </summary>
    Private Sub PovezanaPoduzecaConn2(Optional ByVal myConnection As SqlClient.SqlConnection = Nothing)
        Dim cmd As SqlClient.SqlCommand
        Dim s As String
        s = ""
        cmd = New SqlClient.SqlCommand("", myConnection, mTransaction)
        cmd.CommandTimeout = 0

        Try
            s = "IF NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'PovezanaPoduzeca' AND COLUMN_NAME = 'Server2') " & _
                "ALTER TABLE PovezanaPoduzeca ADD Server2 nvarchar(100) NOT NULL DEFAULT ''"
            cmd.CommandText = s
            cmd.ExecuteNonQuery()

            s = "IF NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'PovezanaPoduzeca' AND COLUMN_NAME = 'Port2') " & _
                "ALTER TABLE PovezanaPoduzeca ADD Port2 INT NOT NULL DEFAULT 0"
            cmd.CommandText = s
            cmd.ExecuteNonQuery()
        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Creates the Artikli_DobavljaciMAP table once, then attaches defaults to three of its
    ''' columns.
    ''' </summary>
    Private Sub Artikli_DobavljaciMAP(Optional ByVal myConnection As SqlClient.SqlConnection = Nothing)
        Dim cmd As SqlClient.SqlCommand
        Dim s As String
        s = ""
        cmd = New SqlClient.SqlCommand("", myConnection, mTransaction)
        cmd.CommandTimeout = 0

        Try
            ' The INFORMATION_SCHEMA.TABLES guard makes the create run only while the table is
            ' absent. The vbLf characters only break the SQL text into lines. The unique
            ' constraint allows one row per article, supplier and supplier code: article 10 from
            ' supplier 3 may map to "A1" once, and may also map to "A2".
            s = " IF NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.TABLES WHERE TABLE_NAME = 'Artikli_DobavljaciMAP' ) CREATE TABLE [dbo].[Artikli_DobavljaciMAP]( " & vbLf & _
                "[idartikla_mapiranje] [int] IDENTITY(1,1) NOT NULL, " & vbLf & _
                "[idartikla] [bigint] NOT NULL, " & vbLf & _
                "[iddobavljac] [bigint] NOT NULL, " & vbLf & _
                "[id_artikladob] [nvarchar](50) NOT NULL, " & vbLf & _
                "[naziv_artikladob] [nvarchar](250) NOT NULL, " & vbLf & _
                "[udio_jmj] [decimal](18, 5) NOT NULL, " & vbLf & _
                "[jmj_artikla_dob] [nvarchar](5) NOT NULL, " & vbLf & _
            "CONSTRAINT [PK_Artikli_DobavljaciMAP] PRIMARY KEY CLUSTERED " & vbLf & _
                "( " & vbLf & _
                "[idartikla_mapiranje] ASC " & vbLf & _
                ")WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY], " & vbLf & _
            "CONSTRAINT [IX_Artikli_DobavljaciMAP] UNIQUE NONCLUSTERED " & vbLf & _
                "( " & vbLf & _
                "[idartikla] ASC, " & vbLf & _
                "[iddobavljac] ASC, " & vbLf & _
                "[id_artikladob] ASC " & vbLf & _
                ")WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY] " & vbLf & _
            ") ON [PRIMARY] "

            cmd.CommandText = s
            cmd.ExecuteNonQuery()

            ' These ALTERs have no guard. On later runs the named defaults already exist, so the
            ' batch raises an error that the Catch absorbs. As the last step of the Try, this
            ' skips nothing else.
            s = "ALTER TABLE [dbo].[Artikli_DobavljaciMAP] ADD  CONSTRAINT [DF_Artikli_DobavljaciMAP_naziv_artikladob]  DEFAULT ('') FOR [naziv_artikladob] ; " & vbLf & _
                "ALTER TABLE [dbo].[Artikli_DobavljaciMAP] ADD  CONSTRAINT [DF_Artikli_DobavljaciMAP_udio_jmj]  DEFAULT ((0)) FOR [udio_jmj]; " & vbLf & _
                "ALTER TABLE [dbo].[Artikli_DobavljaciMAP] ADD  CONSTRAINT [DF_Artikli_DobavljaciMAP_jmj_artikla_dob]  DEFAULT ('') FOR [jmj_artikla_dob] "
            cmd.CommandText = s
            cmd.ExecuteNonQuery()

        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Creates MT_DobavljacMAP once, keyed by MT rather than by article, and attaches a default to
    ''' its name column.
    ''' </summary>
    Private Sub MT_DobavljacMAP(Optional ByVal myConnection As SqlClient.SqlConnection = Nothing)
        Dim cmd As SqlClient.SqlCommand
        Dim s As String
        s = ""
        cmd = New SqlClient.SqlCommand("", myConnection, mTransaction)
        cmd.CommandTimeout = 0

        Try
            ' The unique constraint allows one row per MT, supplier and supplier code, in the same
            ' way as Artikli_DobavljaciMAP does for articles.
            s = " IF NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.TABLES WHERE TABLE_NAME = 'MT_DobavljacMAP' ) CREATE TABLE [dbo].[MT_DobavljacMAP]( " & vbLf & _
              "[idmt_map] [int] IDENTITY(1,1) NOT NULL, " & vbLf & _
              "[MT] [bigint] NOT NULL, " & vbLf & _
              "[iddobavljac] [bigint] NOT NULL, " & vbLf & _
              "[id_MTDobavljac] [nvarchar](50) NOT NULL, " & vbLf & _
              "[naziv_MTDobavljac] [nvarchar](250) NULL, " & vbLf & _
          "CONSTRAINT [PK_MT_DobavljacMAP] PRIMARY KEY CLUSTERED " & vbLf & _
              "( " & vbLf & _
              "[idmt_map] ASC " & vbLf & _
              ")WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY], " & vbLf & _
          "CONSTRAINT [IX_MT_DobavljacMAP] UNIQUE NONCLUSTERED " & vbLf & _
              "( " & vbLf & _
              "[MT] ASC, " & vbLf & _
              "[iddobavljac] ASC, " & vbLf & _
              "[id_MTDobavljac] ASC " & vbLf & _
              ")WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY] " & vbLf & _
          ") ON [PRIMARY] "

            cmd.CommandText = s
            cmd.ExecuteNonQuery()
            ' naziv_MTDobavljac is declared NULL, so this default only applies when an insert
            ' omits the column. An insert that passes NULL explicitly still stores NULL.
            s = "ALTER TABLE [dbo].[MT_DobavljacMAP] ADD  CONSTRAINT [DF_MT_DobavljacMAP_naziv_MTDobavljac]  DEFAULT ('') FOR [naziv_MTDobavljac]"
            cmd.CommandText = s
            cmd.ExecuteNonQuery()
        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Creates VanjskiInterface_Templ once, behind a table-existence guard.
    ''' </summary>
    Private Sub VanjskiInterface_Templ(Optional ByVal myConnection As SqlClient.SqlConnection = Nothing)
        Dim cmd As SqlClient.SqlCommand
        Dim s As String
        s = ""
        cmd = New SqlClient.SqlCommand("", myConnection, mTransaction)
        cmd.CommandTimeout = 0

        Try
            ' No defaults are attached, so every insert must supply naziv_vi_templ, vrsta, smjer
            ' and file_tip. Only id_vi_templ is generated.
            s = " IF NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.TABLES WHERE TABLE_NAME = 'VanjskiInterface_Templ' ) CREATE TABLE [dbo].[VanjskiInterface_Templ]( " & vbLf & _
              "[id_vi_templ] [int] IDENTITY(1,1) NOT NULL, " & vbLf & _
              "[naziv_vi_templ] [nvarchar](50) NOT NULL, " & vbLf & _
              "[vrsta] [int] NOT NULL, " & vbLf & _
              "[smjer] [int] NOT NULL, " & vbLf & _
              "[file_tip] [int] NOT NULL, " & vbLf & _
          "CONSTRAINT [PK_VanjskiInterface_Templ] PRIMARY KEY CLUSTERED " & vbLf & _
              "( " & vbLf & _
              "[id_vi_templ] ASC " & vbLf & _
              ")WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY] " & vbLf & _
          ") ON [PRIMARY] "

            cmd.CommandText = s
            cmd.ExecuteNonQuery()
        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Creates MT_VanjskiInterface once, then gives each of its text columns an empty-string
    ''' default.
    ''' </summary>
    Private Sub MT_VanjskiInterface(Optional ByVal myConnection As SqlClient.SqlConnection = Nothing)
        Dim cmd As SqlClient.SqlCommand
        Dim s As String
        s = ""
        cmd = New SqlClient.SqlCommand("", myConnection, mTransaction)
        cmd.CommandTimeout = 0

        Try
            ' The unique constraint allows one row per combination of idpartner, id_vi_templ and
            ' MT. Note that port is stored as nvarchar(50) here, not as int.
            s = " IF NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.TABLES WHERE TABLE_NAME = 'MT_VanjskiInterface' ) CREATE TABLE [dbo].[MT_VanjskiInterface]( " & vbLf & _
             "[id_config_vi] [int] IDENTITY(1,1) NOT NULL, " & vbLf & _
             "[MT] [bigint] NOT NULL, " & vbLf & _
             "[idpartner] [bigint] NOT NULL, " & vbLf & _
             "[id_vi_templ] [int] NOT NULL, " & vbLf & _
             "[server] [nvarchar](50) NOT NULL, " & vbLf & _
             "[korisnik] [nvarchar](50) NOT NULL, " & vbLf & _
             "[password] [nvarchar](50) NOT NULL, " & vbLf & _
             "[baza] [nvarchar](50) NOT NULL, " & vbLf & _
             "[putanja] [nvarchar](50) NOT NULL, " & vbLf & _
             "[port] [nvarchar](50) NOT NULL, " & vbLf & _
             "[url] [nvarchar](50) NOT NULL, " & vbLf & _
             "[metoda] [nvarchar](50) NOT NULL, " & vbLf & _
         "CONSTRAINT [PK_Config_VanjskiInterface] PRIMARY KEY CLUSTERED " & vbLf & _
             "( " & vbLf & _
             "[id_config_vi] ASC " & vbLf & _
             ")WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY], " & vbLf & _
         "CONSTRAINT [IX_Config_VanjskiInterface] UNIQUE NONCLUSTERED " & vbLf & _
             "( " & vbLf & _
             "[idpartner] ASC, " & vbLf & _
             "[id_vi_templ] ASC, " & vbLf & _
             "[MT] ASC " & vbLf & _
             ")WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY] " & vbLf & _
         ") ON [PRIMARY] "

            cmd.CommandText = s
            cmd.ExecuteNonQuery()
            ' Eight '' defaults let an insert omit every text column. The batch is unguarded, so
            ' on later runs the "already exists" error is absorbed by the Catch.
            s = "ALTER TABLE [dbo].[MT_VanjskiInterface] ADD  CONSTRAINT [DF_Config_VanjskiInterface_server]  DEFAULT ('') FOR [server] ; " & vbLf & _
                 "ALTER TABLE [dbo].[MT_VanjskiInterface] ADD  CONSTRAINT [DF_Table_1_usr]  DEFAULT ('') FOR [korisnik] ; " & vbLf & _
                 "ALTER TABLE [dbo].[MT_VanjskiInterface] ADD  CONSTRAINT [DF_Config_VanjskiInterface_password]  DEFAULT ('') FOR [password] ; " & vbLf & _
                 "ALTER TABLE [dbo].[MT_VanjskiInterface] ADD  CONSTRAINT [DF_Config_VanjskiInterface_baza]  DEFAULT ('') FOR [baza] ; " & vbLf & _
                 "ALTER TABLE [dbo].[MT_VanjskiInterface] ADD  CONSTRAINT [DF_Config_VanjskiInterface_putanja]  DEFAULT ('') FOR [putanja] ; " & vbLf & _
                 "ALTER TABLE [dbo].[MT_VanjskiInterface] ADD  CONSTRAINT [DF_Config_VanjskiInterface_port]  DEFAULT ('') FOR [port] ; " & vbLf & _
                 "ALTER TABLE [dbo].[MT_VanjskiInterface] ADD  CONSTRAINT [DF_Config_VanjskiInterface_url]  DEFAULT ('') FOR [url] ; " & vbLf & _
                 "ALTER TABLE [dbo].[MT_VanjskiInterface] ADD  CONSTRAINT [DF_Config_VanjskiInterface_metoda]  DEFAULT ('') FOR [metoda] ;"

            cmd.CommandText = s
            cmd.ExecuteNonQuery()
        Catch ex As Exception
        End Try

    End Sub
End Module
