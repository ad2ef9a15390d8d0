' Brings the wholesale invoice tables on SQL Server to their expected shape by running a fixed
' sequence of T-SQL batches over a caller-supplied connection and one reused command. First it
' redeclares existing columns (type, NOT NULL and a default under a fixed name). Next it creates
' the head table VPRGlava and the line tables VPRStavke and VPRStavkeValuta if they are absent,
' and links VPRStavke to VPRGlava with a foreign key. Last it adds or drops single columns. Every
' batch except the foreign key one checks INFORMATION_SCHEMA first, so running the whole sequence
' again on an up-to-date database changes nothing. The column redeclarations run before the CREATE
' TABLE groups, so on a fresh database they find no columns and do nothing, and the tables are
' then created already in the target shape.
Partial Module modUpdateBazeStaro


    ''' <summary>
    ''' Applies the wholesale invoice schema changes over myConnection. Each Try block catches its
    ''' own errors, so a failing group never stops the later groups; the column changes show theirs,
    ''' the other groups swallow them. myConnection must be open: with Nothing or a closed
    ''' connection, every ExecuteNonQuery throws and all work is skipped.
    ''' </summary>
    Private Sub VPRacuni(Optional ByVal myConnection As SqlClient.SqlConnection = Nothing)
        ' Holds the text of one batch at a time; every group assigns it completely before
        ' executing, so nothing from one batch carries into the next.
        Dim sSql As String
        Dim myCommand As SqlClient.SqlCommand

        sSql = ""
        ' A single command object, bound to the caller's connection, runs every batch in the
        ' method; only CommandText changes between ExecuteNonQuery calls.
        myCommand = New SqlClient.SqlCommand("", myConnection)
        ' A timeout of 0 removes the ADO.NET time limit, so a long ALTER on a large table waits
        ' until the server finishes instead of failing after the default 30 seconds.
        myCommand.CommandTimeout = 0

        ' All eight ALTER batches share this one Try. An exception in any of them jumps to the
        ' Catch, so the batches after it in this block are not run, and the error is shown. The
        ' batches can all run again, so a later run picks up the ones skipped.
        Try
            ' VPRGlava - promjena deklaracije napomene
            sSql = " IF EXISTS (SELECT * " & _
            "FROM INFORMATION_SCHEMA.COLUMNS " & _
            "WHERE TABLE_NAME = 'VPRGlava' " & _
            "AND COLUMN_NAME = 'Napomena') " & _
            " declare @default_name varchar(256) " & _
            "(select @default_name = [name] " & _
            "from sys.default_constraints  " & _
            "where parent_object_id = object_id('VPRGlava') " & _
            " and col_name(parent_object_id, parent_column_id) = " & _
            "'Napomena') " & _
            " IF  EXISTS (SELECT * " & _
            "FROM INFORMATION_SCHEMA.COLUMNS " & _
            "WHERE TABLE_NAME = 'VPRGlava' " & _
            "AND COLUMN_NAME = 'Napomena') " & _
            " exec('alter table VPRGlava drop constraint ' + @default_name) " & _
            " IF EXISTS (SELECT * " & _
            "FROM INFORMATION_SCHEMA.COLUMNS " & _
            "WHERE TABLE_NAME = 'VPRGlava' " & _
            "AND COLUMN_NAME = 'Napomena') " & _
            " ALTER TABLE VPRGlava ALTER COLUMN Napomena nvarchar(255) NOT NULL " & _
            " IF EXISTS (SELECT * " & _
            "FROM INFORMATION_SCHEMA.COLUMNS " & _
            "WHERE TABLE_NAME = 'VPRGlava' " & _
            "AND COLUMN_NAME = 'Napomena') " & _
            " ALTER TABLE VPRGlava WITH NOCHECK ADD CONSTRAINT " & _
            "DF_VPRGlava_Napomena DEFAULT ('') FOR Napomena "
            ' The batch looks up the name of whatever default constraint is bound to
            ' VPRGlava.Napomena and drops it through EXEC, because ALTER TABLE cannot take a
            ' constraint name from a variable. It then changes the column and adds a default under
            ' the fixed name DF_VPRGlava_Napomena. The drop has to come first because SQL Server
            ' refuses to alter a column that a default constraint depends on. Every step repeats
            ' the column check, so when the column is missing the batch changes nothing.
            myCommand.CommandText = sSql
            ' If existing rows hold NULL in Napomena, the change to NOT NULL fails. The Catch then
            ' shows the message, and the seven batches after this one are not tried in this run.
            myCommand.ExecuteNonQuery()

            ' VPRStavke - promjena deklaracije napomene
            sSql = " IF EXISTS (SELECT * " & _
            "FROM INFORMATION_SCHEMA.COLUMNS " & _
            "WHERE TABLE_NAME = 'VPRStavke' " & _
            "AND COLUMN_NAME = 'Napomena') " & _
            " declare @default_name varchar(256) " & _
            "(select @default_name = [name] " & _
            "from sys.default_constraints  " & _
            "where parent_object_id = object_id('VPRStavke') " & _
            " and col_name(parent_object_id, parent_column_id) = " & _
            "'Napomena') " & _
            " IF  EXISTS (SELECT * " & _
            "FROM INFORMATION_SCHEMA.COLUMNS " & _
            "WHERE TABLE_NAME = 'VPRStavke' " & _
            "AND COLUMN_NAME = 'Napomena') " & _
            " exec('alter table VPRStavke drop constraint ' + @default_name) " & _
            " IF EXISTS (SELECT * " & _
            "FROM INFORMATION_SCHEMA.COLUMNS " & _
            "WHERE TABLE_NAME = 'VPRStavke' " & _
            "AND COLUMN_NAME = 'Napomena') " & _
            " ALTER TABLE VPRStavke ALTER COLUMN Napomena nvarchar(255) NOT NULL " & _
            " IF EXISTS (SELECT * " & _
            "FROM INFORMATION_SCHEMA.COLUMNS " & _
            "WHERE TABLE_NAME = 'VPRStavke' " & _
            "AND COLUMN_NAME = 'Napomena') " & _
            " ALTER TABLE VPRStavke WITH NOCHECK ADD CONSTRAINT " & _
            "DF_VPRStavke_Napomena DEFAULT ('') FOR Napomena "
            ' When the column has no default yet, @default_name stays NULL, so the concatenated
            ' command text is NULL and EXEC runs nothing. The batch still goes on to the ALTER
            ' COLUMN and then adds the named default.
            myCommand.CommandText = sSql
            myCommand.ExecuteNonQuery()

            ' VPRStavke - promjena Kolicina
            sSql = " IF EXISTS (SELECT * " & _
            "FROM INFORMATION_SCHEMA.COLUMNS " & _
            "WHERE TABLE_NAME = 'VPRStavke' " & _
            "AND COLUMN_NAME = 'Kolicina') " & _
            " declare @default_name varchar(256) " & _
            "(select @default_name = [name] " & _
            "from sys.default_constraints  " & _
            "where parent_object_id = object_id('VPRStavke') " & _
            " and col_name(parent_object_id, parent_column_id) = " & _
            "'Kolicina') " & _
            " IF  EXISTS (SELECT * " & _
            "FROM INFORMATION_SCHEMA.COLUMNS " & _
            "WHERE TABLE_NAME = 'VPRStavke' " & _
            "AND COLUMN_NAME = 'Kolicina') " & _
            " exec('alter table VPRStavke drop constraint ' + @default_name) " & _
            " IF EXISTS (SELECT * " & _
            "FROM INFORMATION_SCHEMA.COLUMNS " & _
            "WHERE TABLE_NAME = 'VPRStavke' " & _
            "AND COLUMN_NAME = 'Kolicina') " & _
            " ALTER TABLE VPRStavke ALTER COLUMN Kolicina numeric(18,3) NOT NULL " & _
            " IF EXISTS (SELECT * " & _
            "FROM INFORMATION_SCHEMA.COLUMNS " & _
            "WHERE TABLE_NAME = 'VPRStavke' " & _
            "AND COLUMN_NAME = 'Kolicina') " & _
            " ALTER TABLE VPRStavke WITH NOCHECK ADD CONSTRAINT " & _
            "DF_VPRStavke_Kolicina DEFAULT ((0)) FOR Kolicina "
            ' numeric(18,3) allows 18 digits in total with 3 after the point, so at most 15 before
            ' it. A stored 12.3456 becomes 12.346, and an existing value with more than 15 integer
            ' digits makes the ALTER fail with an overflow.
            myCommand.CommandText = sSql
            myCommand.ExecuteNonQuery()

            ' VPRStavke - promjena FakturnaCijena
            sSql = " IF EXISTS (SELECT * " & _
            "FROM INFORMATION_SCHEMA.COLUMNS " & _
            "WHERE TABLE_NAME = 'VPRStavke' " & _
            "AND COLUMN_NAME = 'FakturnaCijena') " & _
            " declare @default_name varchar(256) " & _
            "(select @default_name = [name] " & _
            "from sys.default_constraints  " & _
            "where parent_object_id = object_id('VPRStavke') " & _
            " and col_name(parent_object_id, parent_column_id) = " & _
            "'FakturnaCijena') " & _
            " IF  EXISTS (SELECT * " & _
            "FROM INFORMATION_SCHEMA.COLUMNS " & _
            "WHERE TABLE_NAME = 'VPRStavke' " & _
            "AND COLUMN_NAME = 'FakturnaCijena') " & _
            " exec('alter table VPRStavke drop constraint ' + @default_name) " & _
            " IF EXISTS (SELECT * " & _
            "FROM INFORMATION_SCHEMA.COLUMNS " & _
            "WHERE TABLE_NAME = 'VPRStavke' " & _
            "AND COLUMN_NAME = 'FakturnaCijena') " & _
            " ALTER TABLE VPRStavke ALTER COLUMN FakturnaCijena numeric(18,5) NOT NULL " & _
            " IF EXISTS (SELECT * " & _
            "FROM INFORMATION_SCHEMA.COLUMNS " & _
            "WHERE TABLE_NAME = 'VPRStavke' " & _
            "AND COLUMN_NAME = 'FakturnaCijena') " & _
            " ALTER TABLE VPRStavke WITH NOCHECK ADD CONSTRAINT " & _
            "DF_VPRStavke_FakturnaCijena DEFAULT ((0)) FOR FakturnaCijena "
            ' numeric(18,5) keeps five decimals and at most 13 integer digits. For example,
            ' 1.234567 is stored as 1.23457. FakturnaCijena, RabatIznos, PDVIznos and VPC all get
            ' this same shape, matching the VPRStavke CREATE TABLE further down.
            myCommand.CommandText = sSql
            myCommand.ExecuteNonQuery()

            ' VPRStavke - promjena RabatIznos
            sSql = " IF EXISTS (SELECT * " & _
            "FROM INFORMATION_SCHEMA.COLUMNS " & _
            "WHERE TABLE_NAME = 'VPRStavke' " & _
            "AND COLUMN_NAME = 'RabatIznos') " & _
            " declare @default_name varchar(256) " & _
            "(select @default_name = [name] " & _
            "from sys.default_constraints  " & _
            "where parent_object_id = object_id('VPRStavke') " & _
            " and col_name(parent_object_id, parent_column_id) = " & _
            "'RabatIznos') " & _
            " IF  EXISTS (SELECT * " & _
            "FROM INFORMATION_SCHEMA.COLUMNS " & _
            "WHERE TABLE_NAME = 'VPRStavke' " & _
            "AND COLUMN_NAME = 'RabatIznos') " & _
            " exec('alter table VPRStavke drop constraint ' + @default_name) " & _
            " IF EXISTS (SELECT * " & _
            "FROM INFORMATION_SCHEMA.COLUMNS " & _
            "WHERE TABLE_NAME = 'VPRStavke' " & _
            "AND COLUMN_NAME = 'RabatIznos') " & _
            " ALTER TABLE VPRStavke ALTER COLUMN RabatIznos numeric(18,5) NOT NULL " & _
            " IF EXISTS (SELECT * " & _
            "FROM INFORMATION_SCHEMA.COLUMNS " & _
            "WHERE TABLE_NAME = 'VPRStavke' " & _
            "AND COLUMN_NAME = 'RabatIznos') " & _
            " ALTER TABLE VPRStavke WITH NOCHECK ADD CONSTRAINT " & _
            "DF_VPRStavke_RabatIznos DEFAULT ((0)) FOR RabatIznos "
            ' This is the same lookup, drop, alter and re-add sequence as the batches above; only
            ' the column name and the constraint name differ. A change to the pattern therefore
            ' has to be made in every copy.
            myCommand.CommandText = sSql
            myCommand.ExecuteNonQuery()

            ' VPRStavke - promjena PDVIznos
            sSql = " IF EXISTS (SELECT * " & _
            "FROM INFORMATION_SCHEMA.COLUMNS " & _
            "WHERE TABLE_NAME = 'VPRStavke' " & _
            "AND COLUMN_NAME = 'PDVIznos') " & _
            " declare @default_name varchar(256) " & _
            "(select @default_name = [name] " & _
            "from sys.default_constraints  " & _
            "where parent_object_id = object_id('VPRStavke') " & _
            " and col_name(parent_object_id, parent_column_id) = " & _
            "'PDVIznos') " & _
            " IF  EXISTS (SELECT * " & _
            "FROM INFORMATION_SCHEMA.COLUMNS " & _
            "WHERE TABLE_NAME = 'VPRStavke' " & _
            "AND COLUMN_NAME = 'PDVIznos') " & _
            " exec('alter table VPRStavke drop constraint ' + @default_name) " & _
            " IF EXISTS (SELECT * " & _
            "FROM INFORMATION_SCHEMA.COLUMNS " & _
            "WHERE TABLE_NAME = 'VPRStavke' " & _
            "AND COLUMN_NAME = 'PDVIznos') " & _
            " ALTER TABLE VPRStavke ALTER COLUMN PDVIznos numeric(18,5) NOT NULL " & _
            " IF EXISTS (SELECT * " & _
            "FROM INFORMATION_SCHEMA.COLUMNS " & _
            "WHERE TABLE_NAME = 'VPRStavke' " & _
            "AND COLUMN_NAME = 'PDVIznos') " & _
            " ALTER TABLE VPRStavke WITH NOCHECK ADD CONSTRAINT " & _
            "DF_VPRStavke_PDVIznos DEFAULT ((0)) FOR PDVIznos "
            ' PDVIznos gets the same treatment as RabatIznos. If this batch throws, VPC and JMJ
            ' are left as they are until a later run.
            myCommand.CommandText = sSql
            myCommand.ExecuteNonQuery()

            ' VPRStavke - promjena VPC
            sSql = " IF EXISTS (SELECT * " & _
            "FROM INFORMATION_SCHEMA.COLUMNS " & _
            "WHERE TABLE_NAME = 'VPRStavke' " & _
            "AND COLUMN_NAME = 'VPC') " & _
            " declare @default_name varchar(256) " & _
            "(select @default_name = [name] " & _
            "from sys.default_constraints  " & _
            "where parent_object_id = object_id('VPRStavke') " & _
            " and col_name(parent_object_id, parent_column_id) = " & _
            "'VPC') " & _
            " IF  EXISTS (SELECT * " & _
            "FROM INFORMATION_SCHEMA.COLUMNS " & _
            "WHERE TABLE_NAME = 'VPRStavke' " & _
            "AND COLUMN_NAME = 'VPC') " & _
            " exec('alter table VPRStavke drop constraint ' + @default_name) " & _
            " IF EXISTS (SELECT * " & _
            "FROM INFORMATION_SCHEMA.COLUMNS " & _
            "WHERE TABLE_NAME = 'VPRStavke' " & _
            "AND COLUMN_NAME = 'VPC') " & _
            " ALTER TABLE VPRStavke ALTER COLUMN VPC numeric(18,5) NOT NULL " & _
            " IF EXISTS (SELECT * " & _
            "FROM INFORMATION_SCHEMA.COLUMNS " & _
            "WHERE TABLE_NAME = 'VPRStavke' " & _
            "AND COLUMN_NAME = 'VPC') " & _
            " ALTER TABLE VPRStavke WITH NOCHECK ADD CONSTRAINT " & _
            "DF_VPRStavke_VPC DEFAULT ((0)) FOR VPC "
            ' The fixed constraint names matter because the CREATE TABLE below uses the same ones,
            ' such as DF_VPRStavke_VPC. A table created fresh and a table altered here therefore
            ' end up with identical default names.
            myCommand.CommandText = sSql
            myCommand.ExecuteNonQuery()

            ' VPRStavke - promjena JMJ
            sSql = " IF EXISTS (SELECT * " & _
            "FROM INFORMATION_SCHEMA.COLUMNS " & _
            "WHERE TABLE_NAME = 'VPRStavke' " & _
            "AND COLUMN_NAME = 'JMJ') " & _
            " declare @default_name varchar(256) " & _
            "(select @default_name = [name] " & _
            "from sys.default_constraints  " & _
            "where parent_object_id = object_id('VPRStavke') " & _
            " and col_name(parent_object_id, parent_column_id) = " & _
            "'JMJ') " & _
            " IF  EXISTS (SELECT * " & _
            "FROM INFORMATION_SCHEMA.COLUMNS " & _
            "WHERE TABLE_NAME = 'VPRStavke' " & _
            "AND COLUMN_NAME = 'JMJ') " & _
            " exec('alter table VPRStavke drop constraint ' + @default_name) " & _
            " IF EXISTS (SELECT * " & _
            "FROM INFORMATION_SCHEMA.COLUMNS " & _
            "WHERE TABLE_NAME = 'VPRStavke' " & _
            "AND COLUMN_NAME = 'JMJ') " & _
            " ALTER TABLE VPRStavke ALTER COLUMN JMJ nvarchar(50) NOT NULL " & _
            " IF EXISTS (SELECT * " & _
            "FROM INFORMATION_SCHEMA.COLUMNS " & _
            "WHERE TABLE_NAME = 'VPRStavke' " & _
            "AND COLUMN_NAME = 'JMJ') " & _
            " ALTER TABLE VPRStavke WITH NOCHECK ADD CONSTRAINT " & _
            "DF_VPRStavke_JMJ DEFAULT ('') FOR JMJ "
            ' JMJ becomes nvarchar(50) with an empty-string default. If any existing value is
            ' longer than 50 characters, the ALTER fails rather than cutting the text.
            myCommand.CommandText = sSql
            myCommand.ExecuteNonQuery()
        Catch ex As Exception
            ' Shows the SQL Server error text in a modal box, then falls out of the Try. Every
            ' group after this one still runs, because the Catch neither rethrows nor leaves the
            ' method.
            XtraMessageBox.Show("GREŠKA PRI AŽURIRANJU BAZE." & vbCrLf & ex.Message, "UPDATE BAZE", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

       

        ' kreiramo tabelu VPRGlava
        Try
            ' Creates VPRGlava only when INFORMATION_SCHEMA lists no table of that name; on later
            ' runs the IF skips the CREATE and the batch does nothing. ID is an identity starting
            ' at 1 and rising by 1, so each inserted head row gets the next number without the
            ' program supplying one.
            sSql = "IF  NOT EXISTS " & _
                        "(SELECT * FROM INFORMATION_SCHEMA.TABLES WHERE TABLE_NAME = 'VprGlava' ) " & _
                        "CREATE TABLE [dbo].[VPRGlava](" & _
                        "[ID] [bigint] IDENTITY(1,1) NOT NULL," & _
                        "[MT] [bigint] NOT NULL CONSTRAINT [DF_VPRGlava_MT]  DEFAULT ((0))," & _
                        "[Godina] [int] NOT NULL CONSTRAINT [DF_VPRGlava_Godina]  DEFAULT ((0))," & _
                        " [Broj] [bigint] NOT NULL CONSTRAINT [DF_Table_1_BrojPrimke]  DEFAULT ((0))," & _
                        "[Datum] [datetime] NOT NULL CONSTRAINT [DF_VPRGlava_Datum]  DEFAULT ((0))," & _
                        "[Dospijece] [datetime] NOT NULL CONSTRAINT [DF_VPRGlava_Dospijece]  DEFAULT ((0))," & _
                        "[PartnerID] [bigint] NOT NULL CONSTRAINT [DF_VPRGlava_PartnerID]  DEFAULT ((0))," & _
                        "[Otpremnica] [nvarchar](255) NOT NULL CONSTRAINT [DF_VPRGlava_Otpremnica]  DEFAULT ('')," & _
                        "[Racun] [nvarchar](255) NOT NULL CONSTRAINT [DF_VPRGlava_Racun]  DEFAULT (''),"
            ' The CREATE statement is built in several appends. Each column fragment ends in a
            ' comma because the PRIMARY KEY clause closes the list, so a lost comma or space
            ' breaks the whole CREATE, and the empty Catch below hides that.
            sSql = sSql & _
                        "[Zakljuceno] [bit] NOT NULL CONSTRAINT [DF_VPRGlava_Zakljuceno]  DEFAULT ((0))," & _
                        "[Storno] [bit] NOT NULL CONSTRAINT [DF_VPRGlava_Storno]  DEFAULT ((0))," & _
                        "[VrstaSkladista] [char](10) NOT NULL CONSTRAINT [DF_VPRGlava_VrstaSkladista]  DEFAULT (''),"
            sSql = sSql & _
                        "[UserOrg] [nvarchar](255) NOT NULL CONSTRAINT [DF_VPRGlava_UserOrg]  DEFAULT (''),"
            ' A datetime default of 0 converts to 1900-01-01 00:00:00, so a row inserted without
            ' this date stores that value rather than NULL. The same holds for every datetime
            ' column in this table.
            sSql = sSql & _
                        "[DatumOrg] [datetime] NOT NULL CONSTRAINT [DF_VPRGlava_DatumOrg]  DEFAULT ((0)),"
            sSql = sSql & _
                        "[UserLast] [nvarchar](255) NOT NULL CONSTRAINT [DF_VPRGlava_UserLast]  DEFAULT (''),"
            sSql = sSql & _
                        "[DatumLast] [datetime] NOT NULL CONSTRAINT [DF_VPRGlava_DatumLast]  DEFAULT ((0)),"
            sSql = sSql & _
                        "[UserZaklj] [nvarchar](255) NOT NULL CONSTRAINT [DF_VPRGlava_UserZaklj]  DEFAULT (''),"
            sSql = sSql & _
                        "[DatumZaklj] [datetime] NOT NULL CONSTRAINT [DF_VPRGlava_DatumZaklj]  DEFAULT ((0))," & _
                        "[UserStorno] [nvarchar](255) NOT NULL CONSTRAINT [DF_VPRGlava_UserStorno]  DEFAULT (''),"
            sSql = sSql & _
                        "[DatumStorno] [datetime] NOT NULL CONSTRAINT [DF_VPRGlava_DatumStorno]  DEFAULT ((0)),"
            sSql = sSql & _
                        "[ExportZaklj] [bit] NOT NULL CONSTRAINT [DF_VPRGlava_ExportZaklj]  DEFAULT ((0)),"
            sSql = sSql & _
                        "[ExportStorno] [bit] NOT NULL CONSTRAINT [DF_VPRGlava_ExportStorno]  DEFAULT ((0)),"
            ' Z, and the two RealDatum columns after it, follow the same NOT NULL with
            ' zero-default pattern as the rest of the table.
            sSql = sSql & _
                        "[Z] [bigint] NOT NULL CONSTRAINT [DF_VPRGlava_Z]  DEFAULT ((0))," & _
                        "[RealDatumZaklj] [datetime] NOT NULL CONSTRAINT [DF__VPRGlava__RealDa__79BDEDF3]  DEFAULT ((0))," & _
                        "[RealDatumStorno] [datetime] NOT NULL CONSTRAINT [DF__VPRGlava__RealDa__7AB2122C]  DEFAULT ((0))," & _
                        "[Napomena] [nvarchar](255) NOT NULL CONSTRAINT [DF_VPRGlava_Napomena]  DEFAULT (''),"
            ' The clustered primary key on ID alone stores head rows in ID order. Both the index
            ' and the table are placed on the PRIMARY filegroup.
            sSql = sSql & _
                        "CONSTRAINT [PK_VPRGlava] PRIMARY KEY CLUSTERED " & _
                        "( [ID] Asc ) WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY]" & _
                        ") ON [PRIMARY] "
            myCommand.CommandText = sSql
            ' Any error from the CREATE is dropped silently, and the groups below run whether or
            ' not the table now exists.
            myCommand.ExecuteNonQuery()
        Catch ex As Exception
        End Try

       
        ' kreiramo tabelu VPRStavke
        Try
            ' VPRStavke holds invoice lines. Its ID has no identity and defaults to 0; once the
            ' foreign key group below succeeds, each ID must match an existing VPRGlava.ID.
            sSql = "IF  NOT EXISTS " & _
                    "(SELECT * FROM INFORMATION_SCHEMA.TABLES WHERE TABLE_NAME = 'VprStavke' ) " & _
                    "CREATE TABLE [dbo].[VPRStavke](" & _
                    "[ID] [bigint] NOT NULL CONSTRAINT [DF_Table_1_IDGlave]  DEFAULT ((0))," & _
                    " [BrStavke] [int] NOT NULL CONSTRAINT [DF_VPRStavke_BrStavke]  DEFAULT ((0))," & _
                    " [IDArtikla] [bigint] NOT NULL CONSTRAINT [DF_VPRStavke_IDArtikla]  DEFAULT ((0))," & _
                    " [UnesenaKolicina] [numeric](18, 2) NOT NULL CONSTRAINT [DF_VPRStavke_UnesenaKolicina]  DEFAULT ((0))," & _
                    " [UnesenaCijena] [numeric](18, 2) NOT NULL CONSTRAINT [DF_VPRStavke_UnesenaCijena]  DEFAULT ((0))," & _
                    " [UdioJMJ] [numeric](18, 3) NOT NULL CONSTRAINT [DF_VPRStavke_UdioJMJ]  DEFAULT ((0))," & _
                    " [Kolicina] [numeric](18, 3) NOT NULL CONSTRAINT [DF_VPRStavke_Kolicina]  DEFAULT ((0))," & _
                    " [NC] [numeric](18, 5) NOT NULL CONSTRAINT [DF_VPRStavke_NC]  DEFAULT ((0))," & _
                    " [FakturnaCijena] [numeric](18, 5) NOT NULL CONSTRAINT [DF_VPRStavke_FakturnaCijena]  DEFAULT ((0))," & _
                    " [Rabat] [numeric](18, 2) NOT NULL CONSTRAINT [DF_VPRStavke_Rabat]  DEFAULT ((0))," & _
                    " [RabatIznos] [numeric](18, 5) NOT NULL CONSTRAINT [DF_VPRStavke_RabatIznos]  DEFAULT ((0))," & _
                    " [Marza] [numeric](18, 5) NOT NULL CONSTRAINT [DF_VPRStavke_Marza]  DEFAULT ((0))," & _
                    " [MarzaIznos] [numeric](18, 5) NOT NULL CONSTRAINT [DF_VPRStavke_MarzaIznos]  DEFAULT ((0))," & _
                    " [PDVID] [int] NOT NULL CONSTRAINT [DF_VPRStavke_PDVID]  DEFAULT ((0))," & _
                    " [PDVStopa] [numeric](18, 2) NOT NULL CONSTRAINT [DF_VPRStavke_PDVStopa]  DEFAULT ((0))," & _
                    " [PDVIznos] [numeric](18, 5) NOT NULL CONSTRAINT [DF_VPRStavke_PDVIznos]  DEFAULT ((0))," & _
                    " [Ambalaza] [numeric](18, 2) NOT NULL CONSTRAINT [DF_VPRStavke_Ambalaza]  DEFAULT ((0))," & _
                    " [MPC] [numeric](18, 2) NOT NULL CONSTRAINT [DF_VPRStavke_MPC]  DEFAULT ((0))," & _
                    " [VPC] [numeric](18, 5) NOT NULL CONSTRAINT [DF_VPRStavke_VPC]  DEFAULT ((0))," & _
                    " [EAN] [nvarchar](80) NOT NULL CONSTRAINT [DF_VPRStavke_EAN]  DEFAULT (''),"
            sSql = sSql & _
                    " [NazivArtikla] [nvarchar](50) NOT NULL CONSTRAINT [DF_VPRStavke_NazivArtikla]  DEFAULT (''),"
            sSql = sSql & _
                    " [Napomena] [nvarchar](255) NOT NULL CONSTRAINT [DF_VPRStavke_Napomena]  DEFAULT (''),"
            ' Napomena and JMJ are declared here with the same types and constraint names that the
            ' redeclaring batches at the top enforce, so a created table and an altered one agree.
            sSql = sSql & _
                    " [JMJ] [nvarchar](50) NOT NULL CONSTRAINT [DF_VPRStavke_JMJ]  DEFAULT (''),"
            ' The key is the pair (ID, BrStavke). Rows (42,1) and (42,2) can coexist, but a second
            ' (42,1) is rejected, so BrStavke numbers lines within one head.
            sSql = sSql & _
                    "CONSTRAINT [PK_VPRStavke] PRIMARY KEY CLUSTERED " & _
                    " ( [ID] ASC, [BrStavke] Asc )" & _
                    "WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY]" & _
                    " ) ON [PRIMARY] "
            myCommand.CommandText = sSql
            ' As with VPRGlava, a failure is swallowed and the method moves on.
            myCommand.ExecuteNonQuery()
        Catch ex As Exception
        End Try


        ' kreiramo tabelu VPRStavkeValuta
        Try
            ' VPRStavkeValuta repeats the VPRStavke column list and key column for column, with
            ' its own constraint names under the DF_VprStavkeValuta_ prefix. The foreign key group
            ' below covers only VPRStavke, so nothing in this method links this table to VPRGlava.
            sSql = "IF  NOT EXISTS " & _
                    "(SELECT * FROM INFORMATION_SCHEMA.TABLES WHERE TABLE_NAME = 'VPRStavkeValuta' ) " & _
                    "CREATE TABLE [dbo].[VPRStavkeValuta](" & _
                    "[ID] [bigint] NOT NULL CONSTRAINT [DF_VprStavkeValuta_ID]  DEFAULT ((0))," & _
                    " [BrStavke] [int] NOT NULL CONSTRAINT [DF_VprStavkeValuta_BrStavke]  DEFAULT ((0))," & _
                    " [IDArtikla] [bigint] NOT NULL CONSTRAINT [DF_VprStavkeValuta_IDArtikla]  DEFAULT ((0))," & _
                    " [UnesenaKolicina] [numeric](18, 2) NOT NULL CONSTRAINT [DF_VprStavkeValuta_UnesenaKolicina]  DEFAULT ((0))," & _
                    " [UnesenaCijena] [numeric](18, 2) NOT NULL CONSTRAINT [DF_VprStavkeValuta_UnesenaCijena]  DEFAULT ((0))," & _
                    " [UdioJMJ] [numeric](18, 3) NOT NULL CONSTRAINT [DF_VprStavkeValuta_UdioJMJ]  DEFAULT ((0))," & _
                    " [Kolicina] [numeric](18, 3) NOT NULL CONSTRAINT [DF_VprStavkeValuta_Kolicina]  DEFAULT ((0))," & _
                    " [NC] [numeric](18, 5) NOT NULL CONSTRAINT [DF_VprStavkeValuta_NC]  DEFAULT ((0))," & _
                    " [FakturnaCijena] [numeric](18, 5) NOT NULL CONSTRAINT [DF_VprStavkeValuta_FakturnaCijena]  DEFAULT ((0))," & _
                    " [Rabat] [numeric](18, 2) NOT NULL CONSTRAINT [DF_VprStavkeValuta_Rabat]  DEFAULT ((0))," & _
                    " [RabatIznos] [numeric](18, 5) NOT NULL CONSTRAINT [DF_VprStavkeValuta_RabatIznos]  DEFAULT ((0))," & _
                    " [Marza] [numeric](18, 5) NOT NULL CONSTRAINT [DF_VprStavkeValuta_Marza]  DEFAULT ((0))," & _
                    " [MarzaIznos] [numeric](18, 5) NOT NULL CONSTRAINT [DF_VprStavkeValuta_MarzaIznos]  DEFAULT ((0))," & _
                    " [PDVID] [int] NOT NULL CONSTRAINT [DF_VprStavkeValuta_PDVID]  DEFAULT ((0))," & _
                    " [PDVStopa] [numeric](18, 2) NOT NULL CONSTRAINT [DF_VprStavkeValuta_PDVStopa]  DEFAULT ((0))," & _
                    " [PDVIznos] [numeric](18, 5) NOT NULL CONSTRAINT [DF_VprStavkeValuta_PDVIznos]  DEFAULT ((0))," & _
                    " [Ambalaza] [numeric](18, 2) NOT NULL CONSTRAINT [DF_VprStavkeValuta_Ambalaza]  DEFAULT ((0))," & _
                    " [MPC] [numeric](18, 2) NOT NULL CONSTRAINT [DF_VprStavkeValuta_MPC]  DEFAULT ((0))," & _
                    " [VPC] [numeric](18, 5) NOT NULL CONSTRAINT [DF_VprStavkeValuta_VPC]  DEFAULT ((0))," & _
                    " [EAN] [nvarchar](80) NOT NULL CONSTRAINT [DF_VprStavkeValuta_EAN]  DEFAULT (''),"
            sSql = sSql & _
                    " [NazivArtikla] [nvarchar](50) NOT NULL CONSTRAINT [DF_VprStavkeValuta_NazivArtikla]  DEFAULT (''),"
            sSql = sSql & _
                    " [Napomena] [nvarchar](255) NOT NULL CONSTRAINT [DF_VprStavkeValuta_Napomena]  DEFAULT (''),"
            sSql = sSql & _
                    " [JMJ] [nvarchar](50) NOT NULL CONSTRAINT [DF_VprStavkeValuta_JMJ]  DEFAULT (''),"
            ' None of the redeclaring batches at the top touch this table, so a type change made
            ' there for VPRStavke does not reach these columns.
            sSql = sSql & _
                    "CONSTRAINT [PK_VprStavkeValuta] PRIMARY KEY CLUSTERED " & _
                    " ( [ID] ASC, [BrStavke] Asc )" & _
                    "WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY]" & _
                    " ) ON [PRIMARY] "
            myCommand.CommandText = sSql
            myCommand.ExecuteNonQuery()
        Catch ex As Exception
        End Try

       
        ' kreiramo FOREIGN KEY
        Try
            ' There is no existence check, so once FK_VPRStavke_VPRGlava exists, every later run
            ' gets an error here, which the empty Catch absorbs. Adding it also fails while any
            ' VPRStavke.ID has no matching VPRGlava.ID, since a new foreign key checks existing
            ' rows by default.
            sSql = "ALTER TABLE VPRStavke ADD  CONSTRAINT " & _
                        "FK_VPRStavke_VPRGlava " & _
                        "FOREIGN KEY (ID) REFERENCES" & _
                        " VPRGlava ([ID])"
            myCommand.CommandText = sSql
            myCommand.ExecuteNonQuery()
        Catch ex As Exception
        End Try

       
        ' dodajemo fieldove VPRGlava
        Try
            ' Adding a NOT NULL column with a DEFAULT fills every existing row with that default,
            ' so old heads get Valuta 0 without a separate UPDATE. The default here is unnamed, so
            ' SQL Server generates its name.
            sSql = "IF  NOT EXISTS (" & _
                        "SELECT * FROM INFORMATION_SCHEMA.COLUMNS " & _
                        "WHERE TABLE_NAME = 'VPRGlava' " & _
                        "AND COLUMN_NAME = 'Valuta') " & _
                    "ALTER TABLE VPRGlava ADD Valuta int NOT NULL DEFAULT ((0))"
            myCommand.CommandText = sSql
            myCommand.ExecuteNonQuery()

            ' decimal(18,6) keeps six places; a rate of 7.5345 is stored as 7.534500. Because this
            ' add shares a Try with Valuta, it is skipped in any run where the Valuta add throws.
            sSql = "IF  NOT EXISTS (" & _
                        "SELECT * FROM INFORMATION_SCHEMA.COLUMNS " & _
                        "WHERE TABLE_NAME = 'VPRGlava' " & _
                        "AND COLUMN_NAME = 'Tecaj') " & _
                    "ALTER TABLE VPRGlava ADD Tecaj decimal(18,6) NOT NULL DEFAULT ((0))"
            myCommand.CommandText = sSql
            myCommand.ExecuteNonQuery()
        Catch ex As Exception
        End Try

       
        ' dodajemo fieldove VPRGlava
        Try
            ' This group adds, where missing, two VPRGlava columns and three VPRStavke columns. On
            ' tables just created above they already exist, so each IF skips. Their defaults get
            ' system-generated names, but the batches at the top find defaults by column rather
            ' than by name, so a later run replaces them with the fixed DF_ names.
            sSql = "IF  NOT EXISTS (" & _
                        "SELECT * FROM INFORMATION_SCHEMA.COLUMNS " & _
                        "WHERE TABLE_NAME = 'VPRGlava' " & _
                        "AND COLUMN_NAME = 'Napomena') " & _
                    "ALTER TABLE VPRGlava ADD Napomena nvarchar(255) NOT NULL DEFAULT ''"
            myCommand.CommandText = sSql
            myCommand.ExecuteNonQuery()

            ' DEFAULT 0 on a datetime fills existing rows with 1900-01-01 00:00:00.
            sSql = "IF  NOT EXISTS (" & _
                        "SELECT * FROM INFORMATION_SCHEMA.COLUMNS " & _
                        "WHERE TABLE_NAME = 'VPRGlava' " & _
                        "AND COLUMN_NAME = 'Dospijece') " & _
                    "ALTER TABLE VPRGlava ADD Dospijece datetime NOT NULL DEFAULT 0"
            myCommand.CommandText = sSql
            myCommand.ExecuteNonQuery()

            ' The lengths match the CREATE TABLE above (50 for NazivArtikla and JMJ, 255 for
            ' Napomena), so an extended table ends up like a freshly created one.
            sSql = "IF  NOT EXISTS (" & _
                        "SELECT * FROM INFORMATION_SCHEMA.COLUMNS " & _
                        "WHERE TABLE_NAME = 'VPRStavke' " & _
                        "AND COLUMN_NAME = 'NazivArtikla') " & _
                    "ALTER TABLE VPRStavke ADD NazivArtikla nvarchar(50) NOT NULL DEFAULT ''"
            myCommand.CommandText = sSql
            myCommand.ExecuteNonQuery()

            sSql = "IF  NOT EXISTS (" & _
                        "SELECT * FROM INFORMATION_SCHEMA.COLUMNS " & _
                        "WHERE TABLE_NAME = 'VPRStavke' " & _
                        "AND COLUMN_NAME = 'Napomena') " & _
                    "ALTER TABLE VPRStavke ADD Napomena nvarchar(255) NOT NULL DEFAULT ''"
            myCommand.CommandText = sSql
            myCommand.ExecuteNonQuery()

            ' Within this group, a failure in any add skips the adds after it, but only for this
            ' run; the IF NOT EXISTS guards let a later run add them.
            sSql = "IF  NOT EXISTS (" & _
                        "SELECT * FROM INFORMATION_SCHEMA.COLUMNS " & _
                        "WHERE TABLE_NAME = 'VPRStavke' " & _
                        "AND COLUMN_NAME = 'JMJ') " & _
                    "ALTER TABLE VPRStavke ADD JMJ nvarchar(50) NOT NULL DEFAULT ''"
            myCommand.CommandText = sSql
            myCommand.ExecuteNonQuery()
        Catch ex As Exception
        End Try

       
        ' fakturiranje i primanje uplate
        Try
            ' Removes MTVP from VPRGlava if present. Its default is dropped first because SQL
            ' Server will not drop a column that a default constraint is bound to. When the column
            ' is already gone, all three IFs are false and the batch does nothing.
            sSql = " IF  EXISTS (SELECT * " & _
                        "FROM INFORMATION_SCHEMA.COLUMNS " & _
                        "WHERE TABLE_NAME = 'VPRGlava' " & _
                        "AND COLUMN_NAME = 'MTVP') " & _
                    " declare @default_name varchar(256) " & _
                        " (select @default_name = [name] " & _
                        "from sys.default_constraints  " & _
                        "where parent_object_id = object_id('VPRGlava') " & _
                        " and col_name(parent_object_id, parent_column_id) = " & _
                        "'MTVP') " & _
                    " IF  EXISTS (SELECT * " & _
                        "FROM INFORMATION_SCHEMA.COLUMNS " & _
                        "WHERE TABLE_NAME = 'VPRGlava' " & _
                        "AND COLUMN_NAME = 'MTVP') " & _
                    " exec('alter table VPRGlava drop constraint ' + @default_name) " & _
                    " IF  EXISTS (SELECT * " & _
                        "FROM INFORMATION_SCHEMA.COLUMNS " & _
                        "WHERE TABLE_NAME = 'VPRGlava' " & _
                        "AND COLUMN_NAME = 'MTVP') " & _
                    " ALTER TABLE VPRGlava DROP COLUMN MTVP "
            myCommand.CommandText = sSql
            myCommand.ExecuteNonQuery()

            ' From here on, each new column gets a default under a name chosen in the code
            ' (DF_VPRGlava_ plus the column), unlike the unnamed defaults in the group above.
            ' Existing rows receive 0 as their BrojFakture.
            sSql = "IF  NOT EXISTS (" & _
                       "SELECT * FROM INFORMATION_SCHEMA.COLUMNS " & _
                       "WHERE TABLE_NAME = 'VPRGlava' " & _
                       "AND COLUMN_NAME = 'BrojFakture') " & _
                   "ALTER TABLE VPRGlava ADD BrojFakture bigint " & _
                   "NOT NULL CONSTRAINT DF_VPRGlava_BrojFakture DEFAULT ((0))"
            myCommand.CommandText = sSql
            myCommand.ExecuteNonQuery()

            ' Existing heads get 0 here, which a datetime stores as 1900-01-01 00:00:00.
            sSql = "IF  NOT EXISTS (" & _
                      "SELECT * FROM INFORMATION_SCHEMA.COLUMNS " & _
                      "WHERE TABLE_NAME = 'VPRGlava' " & _
                      "AND COLUMN_NAME = 'DatumFakture') " & _
                  "ALTER TABLE VPRGlava ADD DatumFakture datetime " & _
                  "NOT NULL CONSTRAINT DF_VPRGlava_DatumFakture DEFAULT ((0))"
            myCommand.CommandText = sSql
            myCommand.ExecuteNonQuery()

            ' GodinaFakture is an int defaulting to 0, so existing rows show year 0 until the
            ' column is written.
            sSql = "IF  NOT EXISTS (" & _
                      "SELECT * FROM INFORMATION_SCHEMA.COLUMNS " & _
                      "WHERE TABLE_NAME = 'VPRGlava' " & _
                      "AND COLUMN_NAME = 'GodinaFakture') " & _
                  "ALTER TABLE VPRGlava ADD GodinaFakture int " & _
                  "NOT NULL CONSTRAINT DF_VPRGlava_GodinaFakture DEFAULT ((0))"
            myCommand.CommandText = sSql
            myCommand.ExecuteNonQuery()

            ' The user columns default to the empty string, so existing rows hold '' rather than
            ' NULL.
            sSql = "IF  NOT EXISTS (" & _
                      "SELECT * FROM INFORMATION_SCHEMA.COLUMNS " & _
                      "WHERE TABLE_NAME = 'VPRGlava' " & _
                      "AND COLUMN_NAME = 'UserFakture') " & _
                  "ALTER TABLE VPRGlava ADD UserFakture nvarchar(255) " & _
                  "NOT NULL CONSTRAINT DF_VPRGlava_UserFakture DEFAULT ('')"
            myCommand.CommandText = sSql
            myCommand.ExecuteNonQuery()

            sSql = "IF  NOT EXISTS (" & _
                      "SELECT * FROM INFORMATION_SCHEMA.COLUMNS " & _
                      "WHERE TABLE_NAME = 'VPRGlava' " & _
                      "AND COLUMN_NAME = 'UserZakljFakture') " & _
                  "ALTER TABLE VPRGlava ADD UserZakljFakture nvarchar(255) " & _
                  "NOT NULL CONSTRAINT DF_VPRGlava_UserZakljFakture DEFAULT ('')"
            myCommand.CommandText = sSql
            myCommand.ExecuteNonQuery()

            ' Like DatumFakture, this date starts at 1900-01-01 in existing rows.
            sSql = "IF  NOT EXISTS (" & _
                      "SELECT * FROM INFORMATION_SCHEMA.COLUMNS " & _
                      "WHERE TABLE_NAME = 'VPRGlava' " & _
                      "AND COLUMN_NAME = 'DatumZakljFakture') " & _
                  "ALTER TABLE VPRGlava ADD DatumZakljFakture datetime " & _
                  "NOT NULL CONSTRAINT DF_VPRGlava_DatumZakljFakture DEFAULT ((0))"
            myCommand.CommandText = sSql
            myCommand.ExecuteNonQuery()

            sSql = "IF  NOT EXISTS (" & _
                      "SELECT * FROM INFORMATION_SCHEMA.COLUMNS " & _
                      "WHERE TABLE_NAME = 'VPRGlava' " & _
                      "AND COLUMN_NAME = 'UserStornoFakture') " & _
                  "ALTER TABLE VPRGlava ADD UserStornoFakture nvarchar(255) " & _
                  "NOT NULL CONSTRAINT DF_VPRGlava_UserStornoFakture DEFAULT ('')"
            myCommand.CommandText = sSql
            myCommand.ExecuteNonQuery()

            ' This is the last of the eight adds in this group. If the MTVP drop or any earlier
            ' add threw, this statement was not reached, and since each add is guarded, a later
            ' run adds whatever is still missing.
            sSql = "IF  NOT EXISTS (" & _
                     "SELECT * FROM INFORMATION_SCHEMA.COLUMNS " & _
                     "WHERE TABLE_NAME = 'VPRGlava' " & _
                     "AND COLUMN_NAME = 'DatumStornoFakture') " & _
                 "ALTER TABLE VPRGlava ADD DatumStornoFakture datetime " & _
                 "NOT NULL CONSTRAINT DF_VPRGlava_DatumStornoFakture DEFAULT ((0))"
            myCommand.CommandText = sSql
            myCommand.ExecuteNonQuery()
        Catch ex As Exception
        End Try

    End Sub

     
End Module
