' Brings a SQL Server database up to the schema the program expects, with one private step per
' Sub. The steps create missing tables, columns, default constraints and an index, and convert the
' Popust columns to numeric(18,8). Every Sub builds a single SqlCommand on the caller's connection
' and the module-level mTransaction, then reuses it for each statement by swapping CommandText.
' The DDL is mostly guarded by existence checks against INFORMATION_SCHEMA or sys catalog views,
' so a step can run again on a database that is already updated. The Subs don't call each other
' and share only mTransaction; errors are swallowed by empty Catch blocks, except in Popust, which
' reports each table's failure in a message box and carries on.
Imports System.Data.SqlClient
Imports DevExpress.XtraEditors

Partial Module modUpdateBaze

    ''' <summary>
    ''' Creates the lookup table RazloziStornoRacuna with its two defaults, then adds a RazlogStorna
    ''' text column to RacuniG and MPRGlava. The two groups sit in separate Try blocks. That way an
    ''' error in the table step, such as the default constraints already existing on a re-run, still
    ''' lets the column step run.
    ''' </summary>
    Private Sub RazloziStornoRacuna(Optional ByVal myConnection As SqlConnection = Nothing)
        Dim fTekst As String = ""
        ' The command needs an open connection. When myConnection is left as Nothing,
        ' ExecuteNonQuery throws, the Catch below absorbs it, and nothing changes. If mTransaction
        ' is set, it has to belong to this same connection, or ADO.NET rejects the command.
        Dim fSQLCommand As New SqlCommand("", myConnection, mTransaction)
        ' A timeout of 0 lets a long DDL statement, such as altering a large table, wait without
        ' limit instead of failing after the default 30 seconds.
        fSQLCommand.CommandTimeout = 0

        Try
            ' The existence check matches TABLE_NAME in any schema, so a table with this name in
            ' another schema also skips the CREATE. ID is IDENTITY(1,1), so the server numbers
            ' rows 1, 2, 3 and inserts normally leave ID out.
            fTekst = " IF NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.TABLES " & _
                     "WHERE TABLE_NAME = 'RazloziStornoRacuna' )  " & _
                     "CREATE TABLE [dbo].[RazloziStornoRacuna]( " & _
                     "	[ID] [bigint] IDENTITY(1,1) NOT NULL, " & _
                     "	[Opis] [nvarchar](200) NOT NULL, " & _
                     "	[Aktivno] [bit] NOT NULL, " & _
                     " CONSTRAINT [PK_RazloziStornoRacuna] PRIMARY KEY CLUSTERED  " & _
                     "( " & _
                     "	[ID] ASC " & _
                     ")WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY] " & _
                     ") ON [PRIMARY]"
            fSQLCommand.CommandText = fTekst
            fSQLCommand.ExecuteNonQuery()

            ' These ADD CONSTRAINT statements have no existence guard. On the run that creates the
            ' table, they attach the named defaults. On later runs they raise an error because the
            ' constraints already exist, and the empty Catch swallows it.
            fTekst = " ALTER TABLE [dbo].[RazloziStornoRacuna] ADD  CONSTRAINT [DF_RazloziStornoRacuna_Opis]  DEFAULT ('') FOR [Opis]; " & _
                     "ALTER TABLE [dbo].[RazloziStornoRacuna] ADD  CONSTRAINT [DF_RazloziStornoRacuna_Aktivno]  DEFAULT ((0)) FOR [Aktivno]"
            fSQLCommand.CommandText = fTekst
            fSQLCommand.ExecuteNonQuery()

        Catch ex As Exception

        End Try

        Try
            ' Adding a NOT NULL column to a table that already has rows succeeds only with a
            ' DEFAULT, which fills existing rows with an empty string. The resulting default
            ' constraint gets a name generated by SQL Server.
            fTekst = "IF NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'RacuniG' AND COLUMN_NAME = 'RazlogStorna') " & _
                     "ALTER TABLE RacuniG ADD RazlogStorna nvarchar(200) NOT NULL DEFAULT ''"
            fSQLCommand.CommandText = fTekst
            fSQLCommand.ExecuteNonQuery()

            ' Runs only if the RacuniG statement succeeded. An error there jumps to the Catch, and
            ' MPRGlava keeps its old shape until a later run.
            fTekst = "IF NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'MPRGlava' AND COLUMN_NAME = 'RazlogStorna') " & _
                     "ALTER TABLE MPRGlava ADD RazlogStorna nvarchar(200) NOT NULL DEFAULT ''"
            fSQLCommand.CommandText = fTekst
            fSQLCommand.ExecuteNonQuery()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Adds the nonclustered index IX_MPRNorm_2 on MPRNorm.IDSastojka, with Id, Kolicina, Normativ
    ''' and NC as included columns. A query that filters on IDSastojka and reads only those columns
    ''' can then be answered from the index without reading the base table.
    ''' </summary>
    Private Sub KreirajIndexMprnorm(Optional ByVal myConnection As SqlConnection = Nothing)
        Dim fTekst As String = ""
        Dim fSQLCommand As New SqlCommand("", myConnection, mTransaction)
        fSQLCommand.CommandTimeout = 0

        Try

            ' The sys.indexes lookup filters by both name and OBJECT_ID('MPRNorm'), so an index
            ' called IX_MPRNorm_2 on another table does not prevent this one from being created.
            ' ONLINE = OFF means the build blocks changes to MPRNorm while it runs.
            fTekst = "IF NOT EXISTS (SELECT * FROM sys.indexes WHERE name='IX_MPRNorm_2' AND object_id = OBJECT_ID('MPRNorm')) " & _
                    "CREATE NONCLUSTERED INDEX [IX_MPRNorm_2] " & _
                    "ON [dbo].[MPRNorm] ([IDSastojka] Asc ) " & _
                    "INCLUDE ( [Id], [Kolicina], [Normativ], [NC]) " & _
                    "WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF" & _
                    ", SORT_IN_TEMPDB = OFF, IGNORE_DUP_KEY = OFF, DROP_EXISTING = OFF, ONLINE = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY] "
            fSQLCommand.CommandText = fTekst
            fSQLCommand.ExecuteNonQuery()



        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Creates CjenikOdjeliSortiranje with a composite primary key on (IDOdjela, RB). The rows (3,
    ''' 1) and (4, 1) can coexist, but a second (3, 1) is rejected. Both columns then get a default
    ''' of 0.
    ''' </summary>
    Private Sub CjenikOdjeliSortiranje(Optional ByVal myConnection As SqlConnection = Nothing)
        Dim fTekst As String = ""
        Dim fSQLCommand As New SqlCommand("", myConnection, mTransaction)
        fSQLCommand.CommandTimeout = 0

        Try
            fTekst = " IF NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.TABLES " & _
                     "WHERE TABLE_NAME = 'CjenikOdjeliSortiranje' )  " & _
                     "CREATE TABLE [dbo].[CjenikOdjeliSortiranje]( " & _
                     "	[IDOdjela] [int] NOT NULL, " & _
                     "	[RB] [int] NOT NULL, " & _
                     " CONSTRAINT [PK_CjenikOdjeliSortiranje_1] PRIMARY KEY CLUSTERED  " & _
                     "( " & _
                     "	[IDOdjela] ASC, " & _
                     "	[RB] ASC " & _
                     ")WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY] " & _
                     ") ON [PRIMARY]"
            fSQLCommand.CommandText = fTekst
            fSQLCommand.ExecuteNonQuery()

            ' Same unguarded pattern as in RazloziStornoRacuna: the defaults are attached once,
            ' and on later runs the statement errors into the empty Catch.
            fTekst = " ALTER TABLE [dbo].[CjenikOdjeliSortiranje] ADD  CONSTRAINT [DF_CjenikOdjeliSortiranje_IDOdjela]  DEFAULT ((0)) FOR [IDOdjela]; " & _
                     "ALTER TABLE [dbo].[CjenikOdjeliSortiranje] ADD  CONSTRAINT [DF_CjenikOdjeliSortiranje_RB]  DEFAULT ((0)) FOR [RB]"
            fSQLCommand.CommandText = fTekst
            fSQLCommand.ExecuteNonQuery()

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Adds the columns marza and popustg to PovezanaPoduzeca as decimal(18,2) with default 0.
    ''' Existing rows read 0, and values keep two decimal places, so 12.345 is stored as 12.35.
    ''' </summary>
    Private Sub PovezanaPoduzeca2(Optional ByVal myConnection As SqlConnection = Nothing)
        Dim fTekst As String = ""
        Dim fSQLCommand As New SqlCommand("", myConnection, mTransaction)
        fSQLCommand.CommandTimeout = 0

        Try
            fTekst = "IF NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'PovezanaPoduzeca' AND COLUMN_NAME = 'marza') " & _
                     "ALTER TABLE PovezanaPoduzeca ADD marza decimal(18,2) NOT NULL DEFAULT 0"
            fSQLCommand.CommandText = fTekst
            fSQLCommand.ExecuteNonQuery()

            ' Guarded on its own, so a run where marza already exists still adds popustg. If the
            ' marza statement throws, this one is skipped until the next run.
            fTekst = "IF NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'PovezanaPoduzeca' AND COLUMN_NAME = 'popustg') " & _
                     "ALTER TABLE PovezanaPoduzeca ADD popustg decimal(18,2) NOT NULL DEFAULT 0"
            fSQLCommand.CommandText = fTekst
            fSQLCommand.ExecuteNonQuery()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Creates MT_Email, keyed on (MT, EmailAdresa), so a given address can be listed once per MT
    ''' value. The table also holds VrstaDokumenta and the UserOrg, DatumOrg, UserLast and DatumLast
    ''' columns. Named defaults are then attached to all seven columns.
    ''' </summary>
    Private Sub MT_Email(Optional ByVal myConnection As SqlConnection = Nothing)
        Dim fTekst As String = ""
        Dim fSQLCommand As New SqlCommand("", myConnection, mTransaction)
        fSQLCommand.CommandTimeout = 0

        Try
            fTekst = " IF NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.TABLES " & _
                     "WHERE TABLE_NAME = 'MT_Email' )  " & _
                     "CREATE TABLE [dbo].[MT_Email]( " & _
                     "	[MT] [bigint] NOT NULL, " & _
                     "	[EmailAdresa] [nvarchar](100) NOT NULL, " & _
                     "	[VrstaDokumenta] [nvarchar](100) NOT NULL, " & _
                     "	[UserOrg] [nvarchar](255) NOT NULL, " & _
                     "	[DatumOrg] [datetime] NOT NULL, " & _
                     "	[UserLast] [nvarchar](255) NOT NULL, " & _
                     "	[DatumLast] [datetime] NOT NULL, " & _
                     " CONSTRAINT [PK_MT_Email] PRIMARY KEY CLUSTERED  " & _
                     "( " & _
                     "	[MT] ASC, " & _
                     "	[EmailAdresa] ASC " & _
                     ")WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY] " & _
                     ") ON [PRIMARY]"
            fSQLCommand.CommandText = fTekst
            fSQLCommand.ExecuteNonQuery()

            ' VrstaDokumenta is nvarchar, so its default ((1)) is stored as the text '1'. The
            ' datetime defaults ((0)) convert to 1900-01-01 00:00, SQL Server's zero date. Like
            ' the other unguarded default batches, this succeeds once, and later runs error into
            ' the empty Catch.
            fTekst = " ALTER TABLE [dbo].[MT_Email] ADD  CONSTRAINT [DF_MT_Email_MT]  DEFAULT ((0)) FOR [MT]; " & _
                    "ALTER TABLE [dbo].[MT_Email] ADD  CONSTRAINT [DF_MT_Email_EmailAdresa]  DEFAULT ('') FOR [EmailAdresa]; " & _
                    "ALTER TABLE [dbo].[MT_Email] ADD  CONSTRAINT [DF_MT_Email_VrstaDokumenta]  DEFAULT ((1)) FOR [VrstaDokumenta]; " & _
                    "ALTER TABLE [dbo].[MT_Email] ADD  CONSTRAINT [DF_MT_Email_UserOrg]  DEFAULT ('') FOR [UserOrg]; " & _
                    "ALTER TABLE [dbo].[MT_Email] ADD  CONSTRAINT [DF_MT_Email_DatumOrg]  DEFAULT ((0)) FOR [DatumOrg]; " & _
                    "ALTER TABLE [dbo].[MT_Email] ADD  CONSTRAINT [DF_MT_Email_UserLast]  DEFAULT ('') FOR [UserLast]; " & _
                    "ALTER TABLE [dbo].[MT_Email] ADD  CONSTRAINT [DF_MT_Email_DatumLast]  DEFAULT ((0)) FOR [DatumLast]"
            fSQLCommand.CommandText = fTekst
            fSQLCommand.ExecuteNonQuery()

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Converts the Popust column of Narudzbe, RacuniS, MPRStavke, H_Stavke, RacuniG and MPRGlava
    ''' to numeric(18,8) NOT NULL with a default of 0. Each table has its own Try, so a failure on
    ''' one table is shown to the user and the remaining tables are still processed. numeric(18,8)
    ''' keeps 8 decimal places and 10 integer digits, so the largest value is 9999999999.99999999.
    ''' An existing value beyond that makes the ALTER fail for that table.
    ''' </summary>
    Private Sub Popust(Optional ByVal myConnection As SqlConnection = Nothing)
        Dim fTekst As String = ""
        Dim fSQLCommand As New SqlCommand("", myConnection, mTransaction)
        fSQLCommand.CommandTimeout = 0

        Try
            ' SQL Server refuses ALTER COLUMN while a default constraint is bound to the column.
            ' The batch therefore first looks up the constraint's name in sys.default_constraints,
            ' then drops it through dynamic SQL because the name is known only at run time, and
            ' only then changes the type. The change to NOT NULL fails if any row holds NULL in
            ' Popust. Each step repeats the INFORMATION_SCHEMA check, so a table without Popust is
            ' left unaltered.
            fTekst = " IF EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS " & _
                     "WHERE TABLE_NAME = 'Narudzbe' AND COLUMN_NAME = 'Popust')  " & _
                     "declare @default_name varchar(256) " & _
                     "(select @default_name = [name] from sys.default_constraints  " & _
                     "where parent_object_id = object_id('Narudzbe')  " & _
                     "and col_name(parent_object_id, parent_column_id) = 'Popust')  " & _
                     "IF  EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS " & _
                     "WHERE TABLE_NAME = 'Narudzbe' AND COLUMN_NAME = 'Popust')  " & _
                     "exec('alter table Narudzbe drop constraint ' + @default_name)  " & _
                     "IF  EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS " & _
                     "WHERE TABLE_NAME = 'Narudzbe' AND COLUMN_NAME = 'Popust')  " & _
                     "ALTER TABLE Narudzbe ALTER COLUMN Popust numeric(18,8) NOT NULL "
            fSQLCommand.CommandText = fTekst
            fSQLCommand.ExecuteNonQuery()

            ' Re-adds the default under the fixed name DF_Narudzbe_Popust. The batch above drops
            ' whatever default exists, including this one from an earlier run, so the pair can run
            ' again without this ADD colliding. If the batch above threw, this is skipped and the
            ' column stays without a default until the next run.
            fTekst = " IF EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS " & _
                    "WHERE TABLE_NAME = 'Narudzbe' AND COLUMN_NAME = 'Popust') " & _
                    "BEGIN ALTER TABLE Narudzbe ADD  CONSTRAINT [DF_Narudzbe_Popust]  DEFAULT (0) FOR [Popust] END"
            fSQLCommand.CommandText = fTekst
            fSQLCommand.ExecuteNonQuery()
        Catch ex As Exception
            ' Shows the table name and the SQL Server message with an OK button, after which
            ' execution continues with the next table.
            XtraMessageBox.Show("GREŠKA PRI PROMJENI TIPA PODATKA NA KOLONI Popust - TABLICA Narudzbe" & vbNewLine & vbNewLine & "ZOVITE SERVIS !!!" & vbNewLine & vbNewLine & ex.Message, "UPDATE DB", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

        Try
            ' Same drop-default, alter and re-add sequence as for Narudzbe, applied to RacuniS.
            fTekst = " IF EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS " & _
                     "WHERE TABLE_NAME = 'RacuniS' AND COLUMN_NAME = 'Popust')  " & _
                     "declare @default_name varchar(256) " & _
                     "(select @default_name = [name] from sys.default_constraints  " & _
                     "where parent_object_id = object_id('RacuniS')  " & _
                     "and col_name(parent_object_id, parent_column_id) = 'Popust')  " & _
                     "IF  EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS " & _
                     "WHERE TABLE_NAME = 'RacuniS' AND COLUMN_NAME = 'Popust')  " & _
                     "exec('alter table RacuniS drop constraint ' + @default_name)  " & _
                     "IF  EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS " & _
                     "WHERE TABLE_NAME = 'RacuniS' AND COLUMN_NAME = 'Popust')  " & _
                     "ALTER TABLE RacuniS ALTER COLUMN Popust numeric(18,8) NOT NULL "
            fSQLCommand.CommandText = fTekst
            fSQLCommand.ExecuteNonQuery()

            fTekst = " IF EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS " & _
                    "WHERE TABLE_NAME = 'RacuniS' AND COLUMN_NAME = 'Popust') " & _
                    "BEGIN ALTER TABLE RacuniS ADD  CONSTRAINT [DF_RacuniS_Popust]  DEFAULT (0) FOR [Popust] END"
            fSQLCommand.CommandText = fTekst
            fSQLCommand.ExecuteNonQuery()
        Catch ex As Exception
            XtraMessageBox.Show("GREŠKA PRI PROMJENI TIPA PODATKA NA KOLONI Popust - TABLICA RacuniS" & vbNewLine & vbNewLine & "ZOVITE SERVIS !!!" & vbNewLine & vbNewLine & ex.Message, "UPDATE DB", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

        ' MPRStavke follows the same sequence. Its failure message names MPRStavke, so the user
        ' can tell which table was left unconverted.
        Try
            fTekst = " IF EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS " & _
                     "WHERE TABLE_NAME = 'MPRStavke' AND COLUMN_NAME = 'Popust')  " & _
                     "declare @default_name varchar(256) " & _
                     "(select @default_name = [name] from sys.default_constraints  " & _
                     "where parent_object_id = object_id('MPRStavke')  " & _
                     "and col_name(parent_object_id, parent_column_id) = 'Popust')  " & _
                     "IF  EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS " & _
                     "WHERE TABLE_NAME = 'MPRStavke' AND COLUMN_NAME = 'Popust')  " & _
                     "exec('alter table MPRStavke drop constraint ' + @default_name)  " & _
                     "IF  EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS " & _
                     "WHERE TABLE_NAME = 'MPRStavke' AND COLUMN_NAME = 'Popust')  " & _
                     "ALTER TABLE MPRStavke ALTER COLUMN Popust numeric(18,8) NOT NULL "
            fSQLCommand.CommandText = fTekst
            fSQLCommand.ExecuteNonQuery()

            fTekst = " IF EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS " & _
                    "WHERE TABLE_NAME = 'MPRStavke' AND COLUMN_NAME = 'Popust') " & _
                    "BEGIN ALTER TABLE MPRStavke ADD  CONSTRAINT [DF_MPRStavke_Popust]  DEFAULT (0) FOR [Popust] END"
            fSQLCommand.CommandText = fTekst
            fSQLCommand.ExecuteNonQuery()
        Catch ex As Exception
            XtraMessageBox.Show("GREŠKA PRI PROMJENI TIPA PODATKA NA KOLONI Popust - TABLICA MPRStavke" & vbNewLine & vbNewLine & "ZOVITE SERVIS !!!" & vbNewLine & vbNewLine & ex.Message, "UPDATE DB", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try


        ' H_Stavke goes through the same three-step conversion and the same fixed-name re-add.
        Try
            fTekst = " IF EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS " & _
                     "WHERE TABLE_NAME = 'H_Stavke' AND COLUMN_NAME = 'Popust')  " & _
                     "declare @default_name varchar(256) " & _
                     "(select @default_name = [name] from sys.default_constraints  " & _
                     "where parent_object_id = object_id('H_Stavke')  " & _
                     "and col_name(parent_object_id, parent_column_id) = 'Popust')  " & _
                     "IF  EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS " & _
                     "WHERE TABLE_NAME = 'H_Stavke' AND COLUMN_NAME = 'Popust')  " & _
                     "exec('alter table H_Stavke drop constraint ' + @default_name)  " & _
                     "IF  EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS " & _
                     "WHERE TABLE_NAME = 'H_Stavke' AND COLUMN_NAME = 'Popust')  " & _
                     "ALTER TABLE H_Stavke ALTER COLUMN Popust numeric(18,8) NOT NULL "
            fSQLCommand.CommandText = fTekst
            fSQLCommand.ExecuteNonQuery()

            fTekst = " IF EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS " & _
                    "WHERE TABLE_NAME = 'H_Stavke' AND COLUMN_NAME = 'Popust') " & _
                    "BEGIN ALTER TABLE H_Stavke ADD  CONSTRAINT [DF_H_Stavke_Popust]  DEFAULT (0) FOR [Popust] END"
            fSQLCommand.CommandText = fTekst
            fSQLCommand.ExecuteNonQuery()
        Catch ex As Exception
            XtraMessageBox.Show("GREŠKA PRI PROMJENI TIPA PODATKA NA KOLONI Popust - TABLICA H_Stavke" & vbNewLine & vbNewLine & "ZOVITE SERVIS !!!" & vbNewLine & vbNewLine & ex.Message, "UPDATE DB", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

        ' RacuniG is converted the same way. This is independent of the RazlogStorna column that
        ' RazloziStornoRacuna adds to the same table.
        Try
            fTekst = " IF EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS " & _
                     "WHERE TABLE_NAME = 'RacuniG' AND COLUMN_NAME = 'Popust')  " & _
                     "declare @default_name varchar(256) " & _
                     "(select @default_name = [name] from sys.default_constraints  " & _
                     "where parent_object_id = object_id('RacuniG')  " & _
                     "and col_name(parent_object_id, parent_column_id) = 'Popust')  " & _
                     "IF  EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS " & _
                     "WHERE TABLE_NAME = 'RacuniG' AND COLUMN_NAME = 'Popust')  " & _
                     "exec('alter table RacuniG drop constraint ' + @default_name)  " & _
                     "IF  EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS " & _
                     "WHERE TABLE_NAME = 'RacuniG' AND COLUMN_NAME = 'Popust')  " & _
                     "ALTER TABLE RacuniG ALTER COLUMN Popust numeric(18,8) NOT NULL "
            fSQLCommand.CommandText = fTekst
            fSQLCommand.ExecuteNonQuery()

            fTekst = " IF EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS " & _
                    "WHERE TABLE_NAME = 'RacuniG' AND COLUMN_NAME = 'Popust') " & _
                    "BEGIN ALTER TABLE RacuniG ADD  CONSTRAINT [DF_RacuniG_Popust]  DEFAULT (0) FOR [Popust] END"
            fSQLCommand.CommandText = fTekst
            fSQLCommand.ExecuteNonQuery()
        Catch ex As Exception
            XtraMessageBox.Show("GREŠKA PRI PROMJENI TIPA PODATKA NA KOLONI Popust - TABLICA RacuniG" & vbNewLine & vbNewLine & "ZOVITE SERVIS !!!" & vbNewLine & vbNewLine & ex.Message, "UPDATE DB", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

        ' Unlike the other tables, this batch drops the default only when @default_name <> ''. If
        ' the lookup finds no constraint, @default_name stays NULL, the comparison is unknown, and
        ' the drop is skipped, so only the ALTER COLUMN runs.
        Try
            fTekst = " IF EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS " & _
                     "WHERE TABLE_NAME = 'MPRGlava' AND COLUMN_NAME = 'Popust')  " & _
                     "declare @default_name varchar(256) " & _
                     "(select @default_name = [name] from sys.default_constraints  " & _
                     "where parent_object_id = object_id('MPRGlava')  " & _
                     "and col_name(parent_object_id, parent_column_id) = 'Popust')  " & _
                     " if @default_name <> '' " & _
                     " begin " & _
                     " IF  EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS " & _
                     "WHERE TABLE_NAME = 'MPRGlava' AND COLUMN_NAME = 'Popust')  " & _
                     "exec('alter table MPRGlava drop constraint ' + @default_name)  " & _
                     "end  " & _
                     "IF  EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS " & _
                     "WHERE TABLE_NAME = 'MPRGlava' AND COLUMN_NAME = 'Popust')  " & _
                     "ALTER TABLE MPRGlava ALTER COLUMN Popust numeric(18,8) NOT NULL "
            fSQLCommand.CommandText = fTekst
            fSQLCommand.ExecuteNonQuery()

            ' Re-adds DF_MPRGlava_Popust. On a first run where MPRGlava had no default on Popust,
            ' this is where the column gets one.
            fTekst = " IF EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS " & _
                    "WHERE TABLE_NAME = 'MPRGlava' AND COLUMN_NAME = 'Popust') " & _
                    "BEGIN ALTER TABLE MPRGlava ADD  CONSTRAINT [DF_MPRGlava_Popust]  DEFAULT (0) FOR [Popust] END"
            fSQLCommand.CommandText = fTekst
            fSQLCommand.ExecuteNonQuery()
        Catch ex As Exception
            XtraMessageBox.Show("GREŠKA PRI PROMJENI TIPA PODATKA NA KOLONI Popust - TABLICA MPRGlava" & vbNewLine & vbNewLine & "ZOVITE SERVIS !!!" & vbNewLine & vbNewLine & ex.Message, "UPDATE DB", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
       
    End Sub

    ''' <summary>
    ''' Adds the integer columns Min and Max to MenuDesigner. From the defaults, existing rows
    ''' receive Min = 0 and Max = 1.
    ''' </summary>
    Private Sub MenuMinMax(Optional ByVal myConnection As SqlConnection = Nothing)
        Dim fTekst As String = ""
        Dim fSQLCommand As New SqlCommand("", myConnection, mTransaction)
        fSQLCommand.CommandTimeout = 0

        Try
            fTekst = "IF NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'MenuDesigner' AND COLUMN_NAME = 'Min') " & _
                     "ALTER TABLE MenuDesigner ADD Min INT NOT NULL DEFAULT 0"
            fSQLCommand.CommandText = fTekst
            fSQLCommand.ExecuteNonQuery()

            ' Checked separately from Min, so a database that already has Min still gets Max. If
            ' the Min statement throws, this one waits for the next run.
            fTekst = "IF NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'MenuDesigner' AND COLUMN_NAME = 'Max') " & _
                    "ALTER TABLE MenuDesigner ADD Max INT NOT NULL DEFAULT 1"
            fSQLCommand.CommandText = fTekst
            fSQLCommand.ExecuteNonQuery()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Adds the bit column MultiPlusCard to VrstePlacanja with default 0, so every existing row
    ''' reads 0 after the update.
    ''' </summary>
    Private Sub VrstePlacanja_MultiPlusCard(Optional ByVal myConnection As SqlConnection = Nothing)
        Dim fTekst As String = ""
        Dim fSQLCommand As New SqlCommand("", myConnection, mTransaction)
        fSQLCommand.CommandTimeout = 0

        Try
            fTekst = "IF NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'VrstePlacanja' AND COLUMN_NAME = 'MultiPlusCard') " & _
                     "ALTER TABLE VrstePlacanja ADD MultiPlusCard bit NOT NULL DEFAULT 0"
            fSQLCommand.CommandText = fTekst
            fSQLCommand.ExecuteNonQuery()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Creates Sastav_drzave, keyed on (ID, IDDRZAVE). ID is not an identity column and no default
    ''' constraints are added here, so inserting code must supply ID, IDDRZAVE and naziv itself.
    ''' </summary>
    Private Sub SastavDrzave(Optional ByVal myConnection As SqlConnection = Nothing)
        Dim fTekst As String = ""
        Dim fSQLCommand As New SqlCommand("", myConnection, mTransaction)
        fSQLCommand.CommandTimeout = 0

        Try
            fTekst = " IF NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.TABLES " & _
                    "WHERE TABLE_NAME = 'Sastav_drzave' ) " & _
                    "CREATE TABLE [dbo].[Sastav_drzave]( " & _
                    "  [ID] [bigint] NOT NULL,  " & _
                    "  [IDDRZAVE] [int] NOT NULL,  " & _
                    "  [naziv] [nvarchar](255) NOT NULL, " & _
                    "CONSTRAINT [PK_Sastav_drzave] PRIMARY KEY CLUSTERED  " & _
                    "( " & _
                    "	[ID] ASC,  " & _
                    "  [IDDRZAVE] ASC " & _
                    ") WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY] " & _
                    ") ON [PRIMARY]"
            fSQLCommand.CommandText = fTekst
            fSQLCommand.ExecuteNonQuery()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Creates Artikli_naziv_templ with an IDENTITY(1,1) key. The server assigns IDs starting at 1,
    ''' so naziv is the only value an insert has to provide.
    ''' </summary>
    Private Sub ArtikliTemplate(Optional ByVal myConnection As SqlConnection = Nothing)
        Dim fTekst As String = ""
        Dim fSQLCommand As New SqlCommand("", myConnection, mTransaction)
        fSQLCommand.CommandTimeout = 0

        Try
            fTekst = " IF NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.TABLES " & _
                    "WHERE TABLE_NAME = 'Artikli_naziv_templ' ) " & _
                    "CREATE TABLE [dbo].[Artikli_naziv_templ]( " & _
                    "  [ID] [bigint] IDENTITY(1,1) NOT NULL,  " & _
                    "  [naziv] [nvarchar](255) NOT NULL, " & _
                    "CONSTRAINT [PK_Artikli_naziv_templ] PRIMARY KEY CLUSTERED  " & _
                    "( " & _
                    "	[ID] ASC " & _
                    ") WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY] " & _
                    ") ON [PRIMARY]"
            fSQLCommand.CommandText = fTekst
            fSQLCommand.ExecuteNonQuery()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Creates Artikli_naziv_templ_drzave with the same (ID, IDDRZAVE) key shape as Sastav_drzave.
    ''' ID is supplied by the caller, and each ID may appear once per IDDRZAVE: (5, 1) and (5, 2)
    ''' can coexist, but (5, 1) cannot appear twice.
    ''' </summary>
    Private Sub ArtikliTemplate_drzave(Optional ByVal myConnection As SqlConnection = Nothing)
        Dim fTekst As String = ""
        Dim fSQLCommand As New SqlCommand("", myConnection, mTransaction)
        fSQLCommand.CommandTimeout = 0

        Try
            fTekst = " IF NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.TABLES " & _
                    "WHERE TABLE_NAME = 'Artikli_naziv_templ_drzave' ) " & _
                    "CREATE TABLE [dbo].[Artikli_naziv_templ_drzave]( " & _
                    "  [ID] [bigint] NOT NULL,  " & _
                    "  [IDDRZAVE] [int] NOT NULL,  " & _
                    "  [naziv] [nvarchar](255) NOT NULL, " & _
                    "CONSTRAINT [PK_Artikli_naziv_templ_drzave] PRIMARY KEY CLUSTERED  " & _
                    "( " & _
                    "	[ID] ASC,  " & _
                    "  [IDDRZAVE] ASC " & _
                    ") WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY] " & _
                    ") ON [PRIMARY]"
            fSQLCommand.CommandText = fTekst
            fSQLCommand.ExecuteNonQuery()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Creates PoreziPDV_Mapiranje, where the (ID, IDDRZAVE) primary key allows exactly one PDVID
    ''' per pair. Pointing an existing pair at a different PDVID therefore takes an UPDATE rather
    ''' than another INSERT.
    ''' </summary>
    Private Sub PoreziPDV_Mapiranje(Optional ByVal myConnection As SqlConnection = Nothing)
        Dim fTekst As String = ""
        Dim fSQLCommand As New SqlCommand("", myConnection, mTransaction)
        fSQLCommand.CommandTimeout = 0

        Try
            fTekst = " IF NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.TABLES " & _
                    "WHERE TABLE_NAME = 'PoreziPDV_Mapiranje' ) " & _
                    "CREATE TABLE [dbo].[PoreziPDV_Mapiranje]( " & _
                    "  [ID] [int] NOT NULL,  " & _
                    "  [IDDRZAVE] [int] NOT NULL,  " & _
                    "  [PDVID] [int] NOT NULL, " & _
                    "CONSTRAINT [PK_PoreziPDV_Mapiranje] PRIMARY KEY CLUSTERED  " & _
                    "( " & _
                    "	[ID] ASC,  " & _
                    "  [IDDRZAVE] ASC " & _
                    ") WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY] " & _
                    ") ON [PRIMARY]"
            fSQLCommand.CommandText = fTekst
            fSQLCommand.ExecuteNonQuery()
        Catch ex As Exception

        End Try
    End Sub

End Module
