' Brings an older SQL Server schema up to the layout the rest of the program expects, through
' three public subs. Each sub takes a connection owned by the caller and runs a fixed series of
' DDL and data statements through one SqlCommand that it reuses. Every ALTER and CREATE is guarded
' by an INFORMATION_SCHEMA check, so most statements do nothing once their target state holds, and
' a partly updated database can be run through again. Each sub catches its own exceptions and
' shows them in a message box instead of rethrowing, so a caller that runs them in sequence goes
' on to the next sub after a failure. The three subs touch different tables and share no state, so
' none of them needs another to have run first.
Partial Module modUpdateBazeStaro

    ''' <summary>
    ''' Adds GodinaFakture to three head tables and fills it on MPRGlava, rebuilds the default on
    ''' each existing Napomena column, drops the four invoice columns from RacuniS and adds them to
    ''' RacuniG, adds any missing Napomena, and finally drops Placeno from RacuniG and MPRGlava. The
    ''' order matters for Napomena: the rebuild batches come before the add batches. On a database
    ''' without Napomena, the column is first created with a system-named default, and that default
    ''' is renamed to DF_&lt;table&gt;_Napomena only on the next run.
    ''' </summary>
    Public Sub Fakturiranje(Optional ByVal myConnection As SqlClient.SqlConnection = Nothing)
        ' One command object serves every statement in this method and only its CommandText
        ' changes, so the connection and timeout set here apply to all of them.
        Dim myCommand_ As SqlClient.SqlCommand

        ' The connection is used as given and is never opened or closed here, so the caller passes
        ' an open connection and keeps ownership. With Nothing, the first ExecuteNonQuery throws,
        ' the Catch shows it, and the schema is left unchanged.
        myCommand_ = New SqlClient.SqlCommand("", myConnection)
        ' A timeout of 0 removes the time limit, so a long ALTER TABLE or the Update on a large
        ' table is not cut off partway.
        myCommand_.CommandTimeout = 0
        ' Any exception ends the method and is shown. Each ExecuteNonQuery commits on its own,
        ' so earlier steps stay applied, and the guards let a later run pick up where this one
        ' stopped.
        Try
            ' Holds each statement's text before it is copied into CommandText. It is overwritten
            ' for every step, so no batch carries text from the one before.
            Dim temp As String

            'Fakturiranje PP
            '---------------------------------------------------
            temp = " IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'MPRGlava' AND COLUMN_NAME = 'GodinaFakture') " & _
                   " ALTER TABLE MPRGlava ADD GodinaFakture int NOT NULL DEFAULT ((0)) "
            '---------------------------------------------------
            myCommand_.CommandText = temp
            ' Adding a NOT NULL column with a DEFAULT fills every existing row with that default,
            ' so each MPRGlava row holds GodinaFakture 0 until the Update below changes it.
            myCommand_.ExecuteNonQuery()
            '---------------------------------------------------
            temp = " IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'RacuniG' AND COLUMN_NAME = 'GodinaFakture') " & _
                   " ALTER TABLE RacuniG ADD GodinaFakture int NOT NULL DEFAULT ((0)) "
            '---------------------------------------------------
            myCommand_.CommandText = temp
            ' RacuniG gets the same column, but nothing in this method fills it, so its existing
            ' rows keep 0.
            myCommand_.ExecuteNonQuery()

            '---------------------------------------------------
            temp = " IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'H_Glava' AND COLUMN_NAME = 'GodinaFakture') " & _
                   " ALTER TABLE H_Glava ADD GodinaFakture int NOT NULL DEFAULT ((0)) "
            '---------------------------------------------------
            myCommand_.CommandText = temp
            ' H_Glava also receives GodinaFakture 0 on every existing row, and no later step in
            ' this method updates it.
            myCommand_.ExecuteNonQuery()

            ' This runs as its own call after the ADD because SQL Server compiles a whole batch
            ' before running it, and an UPDATE naming a column that the same batch creates fails
            ' to compile. Only rows with a nonzero BrojFakture and a GodinaFakture still at 0
            ' change. A row with BrojFakture 12 gets the year part of its DatumFakture, a row with
            ' BrojFakture 0 keeps 0, and a rerun leaves rows that are already filled alone.
            temp = "Update MPRGlava set GodinaFakture = DatePart(yyyy,DatumFakture) where BrojFakture <> 0 and GodinaFakture=0"
            '---------------------------------------------------
            myCommand_.CommandText = temp
            ' If any matching row has a NULL DatumFakture, DatePart returns NULL, which the NOT
            ' NULL GodinaFakture rejects. The whole Update then fails and the Catch shows the
            ' error.
            myCommand_.ExecuteNonQuery()


            '-----------------------------------------------------
            temp = " IF EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'MPRGlava' AND COLUMN_NAME = 'Napomena') " & _
                   " declare @default_name varchar(256)" & _
                   " (select @default_name = [name] from sys.default_constraints " & _
                   " where parent_object_id = object_id('MPRGlava') " & _
                   " and col_name(parent_object_id, parent_column_id) = 'Napomena') " & _
                   " IF  EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'MPRGlava' AND COLUMN_NAME = 'Napomena') " & _
                   " exec('alter table MPRGlava drop constraint ' + @default_name) " & _
                   " IF EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'MPRGlava' AND COLUMN_NAME = 'Napomena') " & _
                   " ALTER TABLE MPRGlava ALTER COLUMN Napomena nvarchar(255) NOT NULL " & _
                   " IF EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'MPRGlava' AND COLUMN_NAME = 'Napomena') " & _
                   " ALTER TABLE MPRGlava WITH NOCHECK ADD CONSTRAINT DF_MPRGlava_Napomena DEFAULT ('') FOR Napomena "
            '---------------------------------------------------
            myCommand_.CommandText = temp
            ' The batch reads the current default's name from sys.default_constraints and drops it
            ' through exec, because DROP CONSTRAINT needs a literal name and an unnamed default
            ' gets a system-generated one. It then changes Napomena to nvarchar(255) NOT NULL,
            ' which SQL Server refuses while a default is bound to the column, and binds a new
            ' default named DF_MPRGlava_Napomena. Every step repeats the column check, so a table
            ' without Napomena is left untouched.
            myCommand_.ExecuteNonQuery()

            '-----------------------------------------------------
            temp = " IF EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'RacuniG' AND COLUMN_NAME = 'Napomena') " & _
                   " declare @default_name varchar(256)" & _
                   " (select @default_name = [name] from sys.default_constraints " & _
                   " where parent_object_id = object_id('RacuniG') " & _
                   " and col_name(parent_object_id, parent_column_id) = 'Napomena') " & _
                   " IF  EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'RacuniG' AND COLUMN_NAME = 'Napomena') " & _
                   " exec('alter table RacuniG drop constraint ' + @default_name) " & _
                   " IF EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'RacuniG' AND COLUMN_NAME = 'Napomena') " & _
                   " ALTER TABLE RacuniG ALTER COLUMN Napomena nvarchar(255) NOT NULL " & _
                   " IF EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'RacuniG' AND COLUMN_NAME = 'Napomena') " & _
                   " ALTER TABLE RacuniG WITH NOCHECK ADD CONSTRAINT DF_RacuniG_Napomena DEFAULT ('') FOR Napomena "

            '---------------------------------------------------
            myCommand_.CommandText = temp
            ' On a rerun the lookup finds DF_RacuniG_Napomena, drops it and binds it again under
            ' the same name, so this batch does real work each time the column exists. The NOT
            ' NULL change needs every existing row to hold a value in Napomena. A NULL stops the
            ' batch with an error that the Catch shows.
            myCommand_.ExecuteNonQuery()

            '-----------------------------------------------------
            temp = " IF EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'MPRStavke' AND COLUMN_NAME = 'Napomena') " & _
                   " declare @default_name varchar(256)" & _
                   " (select @default_name = [name] from sys.default_constraints " & _
                   " where parent_object_id = object_id('MPRStavke') " & _
                   " and col_name(parent_object_id, parent_column_id) = 'Napomena') " & _
                   " IF  EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'MPRStavke' AND COLUMN_NAME = 'Napomena') " & _
                   " exec('alter table MPRStavke drop constraint ' + @default_name) " & _
                   " IF EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'MPRStavke' AND COLUMN_NAME = 'Napomena') " & _
                   " ALTER TABLE MPRStavke ALTER COLUMN Napomena nvarchar(255) NOT NULL " & _
                   " IF EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'MPRStavke' AND COLUMN_NAME = 'Napomena') " & _
                   " ALTER TABLE MPRStavke WITH NOCHECK ADD CONSTRAINT DF_MPRStavke_Napomena DEFAULT ('') FOR Napomena "

            '---------------------------------------------------
            myCommand_.CommandText = temp
            ' WITH NOCHECK changes nothing for existing MPRStavke rows, because a default only
            ' supplies a value to later inserts that leave Napomena out.
            myCommand_.ExecuteNonQuery()

            '-----------------------------------------------------
            temp = " IF EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'RacuniS' AND COLUMN_NAME = 'Napomena') " & _
                   " declare @default_name varchar(256)" & _
                   " (select @default_name = [name] from sys.default_constraints " & _
                   " where parent_object_id = object_id('RacuniS') " & _
                   " and col_name(parent_object_id, parent_column_id) = 'Napomena') " & _
                   " IF  EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'RacuniS' AND COLUMN_NAME = 'Napomena') " & _
                   " exec('alter table RacuniS drop constraint ' + @default_name) " & _
                   " IF EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'RacuniS' AND COLUMN_NAME = 'Napomena') " & _
                   " ALTER TABLE RacuniS ALTER COLUMN Napomena nvarchar(255) NOT NULL " & _
                   " IF EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'RacuniS' AND COLUMN_NAME = 'Napomena') " & _
                   " ALTER TABLE RacuniS WITH NOCHECK ADD CONSTRAINT DF_RacuniS_Napomena DEFAULT ('') FOR Napomena "

            '---------------------------------------------------
            myCommand_.CommandText = temp
            ' This is the last rebuild. The four batches that follow reuse its lookup-and-exec
            ' step, but they end by dropping the column instead of altering it.
            myCommand_.ExecuteNonQuery()


            ' Each of the next four batches looks up the column's default name, drops that
            ' constraint, then drops the column, because SQL Server will not drop a column that
            ' still has a default bound to it. Once the column is gone, every guard is false and
            ' the batch does nothing.
            temp = " IF  EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'RacuniS' AND COLUMN_NAME = 'Fakturirano') " & _
                   " declare @default_name varchar(256) " & _
                   " (select @default_name = [name] from sys.default_constraints " & _
                   " where parent_object_id = object_id('RacuniS') " & _
                   " and col_name(parent_object_id, parent_column_id) = 'Fakturirano') " & _
                   " IF  EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'RacuniS' AND COLUMN_NAME = 'Fakturirano') " & _
                   " exec('alter table RacuniS drop constraint ' + @default_name) " & _
                   " IF  EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'RacuniS' AND COLUMN_NAME = 'Fakturirano') " & _
                   " ALTER TABLE RacuniS DROP COLUMN Fakturirano "

            '---------------------------------------------------
            myCommand_.CommandText = temp
            ' The values held in RacuniS.Fakturirano go with the column. The RacuniG columns added
            ' below start from their defaults, not from these values.
            myCommand_.ExecuteNonQuery()

            '---------------------------------------------------------------

            temp = " IF  EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'RacuniS' AND COLUMN_NAME = 'BrojFakture') " & _
                   " declare @default_name varchar(256) " & _
                   " (select @default_name = [name] from sys.default_constraints " & _
                   " where parent_object_id = object_id('RacuniS') " & _
                   " and col_name(parent_object_id, parent_column_id) = 'BrojFakture') " & _
                   " IF  EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'RacuniS' AND COLUMN_NAME = 'BrojFakture') " & _
                   " exec('alter table RacuniS drop constraint ' + @default_name) " & _
                   " IF  EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'RacuniS' AND COLUMN_NAME = 'BrojFakture') " & _
                   " ALTER TABLE RacuniS DROP COLUMN BrojFakture "

            '---------------------------------------------------
            myCommand_.CommandText = temp
            ' Same drop for BrojFakture, which must precede the RacuniG add below only in that
            ' this method orders it so. The two tables do not conflict by name.
            myCommand_.ExecuteNonQuery()

            '------------------------------------------------------------------------------
            temp = " IF  EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'RacuniS' AND COLUMN_NAME = 'DatumFakture') " & _
                   " declare @default_name varchar(256) " & _
                   " (select @default_name = [name] from sys.default_constraints " & _
                   " where parent_object_id = object_id('RacuniS') " & _
                   " and col_name(parent_object_id, parent_column_id) = 'DatumFakture') " & _
                   " IF  EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'RacuniS' AND COLUMN_NAME = 'DatumFakture') " & _
                   " exec('alter table RacuniS drop constraint ' + @default_name) " & _
                   " IF  EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'RacuniS' AND COLUMN_NAME = 'DatumFakture') " & _
                   " ALTER TABLE RacuniS DROP COLUMN DatumFakture "

            '---------------------------------------------------
            myCommand_.CommandText = temp
            ' DatumFakture leaves RacuniS the same way. A failure here leaves Fakturirano and
            ' BrojFakture already dropped by the calls above.
            myCommand_.ExecuteNonQuery()

            '----------------------------------------------------------------
            temp = " IF  EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'RacuniS' AND COLUMN_NAME = 'UserFakture') " & _
                   " declare @default_name varchar(256) " & _
                   " (select @default_name = [name] from sys.default_constraints " & _
                   " where parent_object_id = object_id('RacuniS') " & _
                   " and col_name(parent_object_id, parent_column_id) = 'UserFakture') " & _
                   " IF  EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'RacuniS' AND COLUMN_NAME = 'UserFakture') " & _
                   " exec('alter table RacuniS drop constraint ' + @default_name) " & _
                   " IF  EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'RacuniS' AND COLUMN_NAME = 'UserFakture') " & _
                   " ALTER TABLE RacuniS DROP COLUMN UserFakture "

            '---------------------------------------------------
            myCommand_.CommandText = temp
            ' UserFakture is the last of the four RacuniS columns removed before the matching
            ' RacuniG columns are created.
            myCommand_.ExecuteNonQuery()

            ''---------------------------------------------------
            temp = " IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'RacuniG' AND COLUMN_NAME = 'Fakturirano') " & _
                   " ALTER TABLE RacuniG ADD Fakturirano bit NOT NULL DEFAULT 0 "
            '---------------------------------------------------
            myCommand_.CommandText = temp
            ' Existing RacuniG rows get Fakturirano 0 from the default, because a NOT NULL column
            ' can only be added to a table with rows when a default supplies the value.
            myCommand_.ExecuteNonQuery()


            '------------------------------------------------------------------------------
            temp = " IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'RacuniG' AND COLUMN_NAME = 'BrojFakture') " & _
                   " ALTER TABLE RacuniG ADD BrojFakture bigint NOT NULL DEFAULT 0 "

            '---------------------------------------------------
            myCommand_.CommandText = temp
            ' BrojFakture is added as bigint with default 0, so existing RacuniG rows read as
            ' numbered 0 until code sets them.
            myCommand_.ExecuteNonQuery()

            '------------------------------------------------------------------------------
            temp = " IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'RacuniG' AND COLUMN_NAME = 'DatumFakture') " & _
                   " ALTER TABLE RacuniG ADD DatumFakture datetime NOT NULL DEFAULT 0 "

            '---------------------------------------------------
            myCommand_.CommandText = temp
            ' DEFAULT 0 on a datetime stores the value that 0 converts to, the type's base value,
            ' so existing rows hold that value in DatumFakture instead of NULL.
            myCommand_.ExecuteNonQuery()

            '----------------------------------------------------------------
            temp = " IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'RacuniG' AND COLUMN_NAME = 'UserFakture') " & _
                   " ALTER TABLE RacuniG ADD UserFakture nvarchar(255) NOT NULL DEFAULT '' "

            '---------------------------------------------------
            myCommand_.CommandText = temp
            ' UserFakture starts as an empty string on existing rows. Its default is unnamed, so
            ' SQL Server assigns the constraint a generated name.
            myCommand_.ExecuteNonQuery()

            '------------------------------------------------------

            temp = " IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'RacuniG' AND COLUMN_NAME = 'Napomena') " & _
                   " ALTER TABLE RacuniG ADD Napomena nvarchar(255) NOT NULL DEFAULT '' "

            '---------------------------------------------------
            myCommand_.CommandText = temp
            ' This add only acts when the rebuild above found no Napomena on RacuniG. The default
            ' it creates is system-named, and the rebuild renames it to DF_RacuniG_Napomena on the
            ' next run of this method.
            myCommand_.ExecuteNonQuery()

            '----------------------------------------------------------------------

            temp = " IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'MPRGlava' AND COLUMN_NAME = 'Napomena') " & _
                   " ALTER TABLE MPRGlava ADD Napomena nvarchar(255) NOT NULL DEFAULT '' "

            '---------------------------------------------------
            myCommand_.CommandText = temp
            ' Same for MPRGlava. A database lacking Napomena ends this first run with the column
            ' present but without the DF_MPRGlava_Napomena name.
            myCommand_.ExecuteNonQuery()

            '-----------------------------------------------------------------------
            temp = " IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'RacuniS' AND COLUMN_NAME = 'Napomena') " & _
                   " ALTER TABLE RacuniS ADD Napomena nvarchar(255) NOT NULL DEFAULT '' "

            '---------------------------------------------------
            myCommand_.CommandText = temp
            ' RacuniS gets Napomena after its four invoice columns are gone. The two steps act on
            ' different columns, so their order does not affect the result.
            myCommand_.ExecuteNonQuery()

            '-----------------------------------------------------------------------
            temp = " IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'MPRStavke' AND COLUMN_NAME = 'Napomena') " & _
                   " ALTER TABLE MPRStavke ADD Napomena nvarchar(255) NOT NULL DEFAULT '' "

            '---------------------------------------------------
            myCommand_.CommandText = temp
            ' MPRStavke is the last Napomena add. Every one of the four tables now has the column
            ' as nvarchar(255) NOT NULL with an empty default.
            myCommand_.ExecuteNonQuery()


            'Fakturiranje RAC
            '-----------------------------------------------------------------------------
            temp = " IF  EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'RacuniG' AND COLUMN_NAME = 'Placeno') " & _
                   " declare @default_name varchar(256) " & _
                   " (select @default_name = [name] from sys.default_constraints " & _
                   " where parent_object_id = object_id('RacuniG') " & _
                   " and col_name(parent_object_id, parent_column_id) = 'Placeno') " & _
                   " IF  EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'RacuniG' AND COLUMN_NAME = 'Placeno') " & _
                   " exec('alter table RacuniG drop constraint ' + @default_name) " & _
                   " IF  EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'RacuniG' AND COLUMN_NAME = 'Placeno') " & _
                   " ALTER TABLE RacuniG DROP COLUMN Placeno "
            '---------------------------------------------------
            myCommand_.CommandText = temp
            ' Drops Placeno from RacuniG with the same lookup-then-exec pattern as the RacuniS
            ' drops. Any values stored in the column are discarded.
            myCommand_.ExecuteNonQuery()

            ' MPRGlava loses Placeno the same way. A failure in the RacuniG batch above skips this
            ' one, and a rerun picks it up.
            temp = " IF  EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'MPRGlava' AND COLUMN_NAME = 'Placeno') " & _
                   " declare @default_name varchar(256) " & _
                   " (select @default_name = [name] from sys.default_constraints " & _
                   " where parent_object_id = object_id('MPRGlava') " & _
                   " and col_name(parent_object_id, parent_column_id) = 'Placeno') " & _
                   " IF  EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'MPRGlava' AND COLUMN_NAME = 'Placeno') " & _
                   " exec('alter table MPRGlava drop constraint ' + @default_name) " & _
                   " IF  EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'MPRGlava' AND COLUMN_NAME = 'Placeno') " & _
                   " ALTER TABLE MPRGlava DROP COLUMN Placeno "
            '---------------------------------------------------
            myCommand_.CommandText = temp
            myCommand_.ExecuteNonQuery()


        Catch ex As Exception
            ' The exception is shown and swallowed, and the sub returns normally, so the caller
            ' cannot tell a failed update from a successful one except through this message box.
            XtraMessageBox.Show("GREŠKA PRI AŽURIRANJU BAZE." & vbCrLf & ex.Message, "UPDATE BAZE", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    ''' <summary>
    ''' Creates Artikli_Pretvorba and adds IDArtiklaUlaz to ProizvodnjaS and MedjusklS. It has its
    ''' own command and Try, so a failure here leaves Fakturiranje's work in place, skips the later
    ''' steps of this method and is shown.
    ''' </summary>
    Public Sub Artikli_Pretvorba(Optional ByVal myConnection As SqlClient.SqlConnection = Nothing)

        ' The command setup follows Fakturiranje. The caller's connection must already be open,
        ' because nothing here opens it.
        Dim myCommand_ As SqlClient.SqlCommand

        myCommand_ = New SqlClient.SqlCommand("", myConnection)
        ' 0 removes the time limit, so creating the table or adding a column to a large table is
        ' not cut off.
        myCommand_.CommandTimeout = 0
        Try
            Dim temp As String

            ' Only the table name is checked, so an existing Artikli_Pretvorba keeps whatever
            ' columns it already has. The clustered key on MT then IDArtiklaUlaz allows one row
            ' per pair. With MT 1 and IDArtiklaUlaz 500 stored, a second insert of that pair fails
            ' because IGNORE_DUP_KEY is OFF, while MT 2 with IDArtiklaUlaz 500 is a separate row.
            ' IDArtikla takes 0 when an insert leaves it out.
            temp = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.TABLES WHERE TABLE_NAME = 'Artikli_Pretvorba' ) " & _
                    " CREATE TABLE Artikli_Pretvorba ( " & _
                    " [MT] [int] NOT NULL, " & _
                    " [IDArtiklaUlaz] bigint NOT NULL , " & _
                    " [IDArtikla] bigint NOT NULL CONSTRAINT [DF_Artikli_pretvorba_IDArtikla]  DEFAULT ((0)), " & _
                    " CONSTRAINT [PK_Artikli_pretvorba] PRIMARY KEY CLUSTERED " & _
                    " (  [MT] ASC , IDArtiklaUlaz Asc  )WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY] " & _
                    " ) ON [PRIMARY] "

            myCommand_.CommandText = temp
            ' If creating the table fails, both column adds below are skipped and the Catch shows
            ' the error.
            myCommand_.ExecuteNonQuery()

            ' The DEFAULT lets a NOT NULL column be added to a ProizvodnjaS that already has rows,
            ' and each of those rows gets IDArtiklaUlaz 0.
            temp = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'ProizvodnjaS' AND COLUMN_NAME = 'IDArtiklaUlaz') ALTER TABLE ProizvodnjaS ADD IDArtiklaUlaz BigInt NOT NULL DEFAULT 0"
            myCommand_.CommandText = temp
            myCommand_.ExecuteNonQuery()

            ' MedjusklS gets the same column and default. This runs only if the ProizvodnjaS step
            ' succeeded, and a rerun adds it later because finished steps are skipped.
            temp = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'MedjusklS' AND COLUMN_NAME = 'IDArtiklaUlaz') ALTER TABLE MedjusklS ADD IDArtiklaUlaz BigInt NOT NULL DEFAULT 0"
            myCommand_.CommandText = temp
            myCommand_.ExecuteNonQuery()

        Catch ex As Exception
            ' As in Fakturiranje, the error is only shown, and the method returns to its caller as
            ' if it had finished.
            XtraMessageBox.Show("GREŠKA PRI AŽURIRANJU BAZE." & vbCrLf & ex.Message, "UPDATE BAZE", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try


    End Sub

    ''' <summary>
    ''' Adds RealDatumZaklj and RealDatumStorno, in pairs, to each stock document head table. An
    ''' error stops the remaining tables and is shown. A rerun completes them, since columns
    ''' already added are skipped.
    ''' </summary>
    Public Sub RealDatum(Optional ByVal myConnection As SqlClient.SqlConnection = Nothing)


        ' Starts empty and is reassigned before each ExecuteNonQuery, so the empty value is never
        ' sent.
        Dim temp As String = ""
        Dim myCommand_ As SqlClient.SqlCommand

        myCommand_ = New SqlClient.SqlCommand("", myConnection)
        ' A timeout of 0 means no time limit for any of the eighteen ALTER statements below.
        myCommand_.CommandTimeout = 0
        Try
            ' Each ADD gives existing rows the datetime value that 0 converts to. Code reading
            ' these columns can tell an unset date from a set one only by comparing with that
            ' value, because NULL never occurs.
            temp = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'PrimkeG' AND COLUMN_NAME = 'RealDatumZaklj') ALTER TABLE PrimkeG ADD RealDatumZaklj DateTime NOT NULL DEFAULT 0"
            myCommand_.CommandText = temp
            myCommand_.ExecuteNonQuery()

            ' RealDatumStorno follows its table's RealDatumZaklj. If the first of a pair fails,
            ' the second and every later table are skipped until a rerun.
            temp = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'PrimkeG' AND COLUMN_NAME = 'RealDatumStorno') ALTER TABLE PrimkeG ADD RealDatumStorno DateTime NOT NULL DEFAULT 0"
            myCommand_.CommandText = temp
            myCommand_.ExecuteNonQuery()

            '-------------------------------------------------------------------------------------------------------------
            temp = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'PovratG' AND COLUMN_NAME = 'RealDatumZaklj') ALTER TABLE PovratG ADD RealDatumZaklj DateTime NOT NULL DEFAULT 0"
            myCommand_.CommandText = temp
            myCommand_.ExecuteNonQuery()

            temp = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'PovratG' AND COLUMN_NAME = 'RealDatumStorno') ALTER TABLE PovratG ADD RealDatumStorno DateTime NOT NULL DEFAULT 0"
            myCommand_.CommandText = temp
            myCommand_.ExecuteNonQuery()

            '-------------------------------------------------------------------------------------------------------------
            temp = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'MedjusklG' AND COLUMN_NAME = 'RealDatumZaklj') ALTER TABLE MedjusklG ADD RealDatumZaklj DateTime NOT NULL DEFAULT 0"
            myCommand_.CommandText = temp
            myCommand_.ExecuteNonQuery()

            temp = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'MedjusklG' AND COLUMN_NAME = 'RealDatumStorno') ALTER TABLE MedjusklG ADD RealDatumStorno DateTime NOT NULL DEFAULT 0"
            myCommand_.CommandText = temp
            myCommand_.ExecuteNonQuery()

            '----------------------------------------------------
            temp = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'OtpisG' AND COLUMN_NAME = 'RealDatumZaklj') ALTER TABLE OtpisG ADD RealDatumZaklj DateTime NOT NULL DEFAULT 0"
            myCommand_.CommandText = temp
            myCommand_.ExecuteNonQuery()

            temp = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'OtpisG' AND COLUMN_NAME = 'RealDatumStorno') ALTER TABLE OtpisG ADD RealDatumStorno DateTime NOT NULL DEFAULT 0"
            myCommand_.CommandText = temp
            myCommand_.ExecuteNonQuery()

            '------------------------------------------------------------
            temp = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'ProizvodnjaG' AND COLUMN_NAME = 'RealDatumZaklj') ALTER TABLE ProizvodnjaG ADD RealDatumZaklj DateTime NOT NULL DEFAULT 0"
            myCommand_.CommandText = temp
            myCommand_.ExecuteNonQuery()

            temp = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'ProizvodnjaG' AND COLUMN_NAME = 'RealDatumStorno') ALTER TABLE ProizvodnjaG ADD RealDatumStorno DateTime NOT NULL DEFAULT 0"
            myCommand_.CommandText = temp
            myCommand_.ExecuteNonQuery()
            '-----------------------------------------------------------
            temp = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'InventuraG' AND COLUMN_NAME = 'RealDatumZaklj') ALTER TABLE InventuraG ADD RealDatumZaklj DateTime NOT NULL DEFAULT 0"
            myCommand_.CommandText = temp
            myCommand_.ExecuteNonQuery()

            temp = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'InventuraG' AND COLUMN_NAME = 'RealDatumStorno') ALTER TABLE InventuraG ADD RealDatumStorno DateTime NOT NULL DEFAULT 0"
            myCommand_.CommandText = temp
            myCommand_.ExecuteNonQuery()
            '---------------------------------------------------------------
            temp = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'KalkulacijeG' AND COLUMN_NAME = 'RealDatumZaklj') ALTER TABLE KalkulacijeG ADD RealDatumZaklj DateTime NOT NULL DEFAULT 0"
            myCommand_.CommandText = temp
            myCommand_.ExecuteNonQuery()

            temp = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'KalkulacijeG' AND COLUMN_NAME = 'RealDatumStorno') ALTER TABLE KalkulacijeG ADD RealDatumStorno DateTime NOT NULL DEFAULT 0"
            myCommand_.CommandText = temp
            myCommand_.ExecuteNonQuery()
            '--------------------------------------------------------------

            temp = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'VprGlava' AND COLUMN_NAME = 'RealDatumZaklj') ALTER TABLE VprGlava ADD RealDatumZaklj DateTime NOT NULL DEFAULT 0"
            myCommand_.CommandText = temp
            myCommand_.ExecuteNonQuery()

            temp = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'VprGlava' AND COLUMN_NAME = 'RealDatumStorno') ALTER TABLE VprGlava ADD RealDatumStorno DateTime NOT NULL DEFAULT 0"
            myCommand_.CommandText = temp
            myCommand_.ExecuteNonQuery()
            '-------------------------------------------------------------------------------

            temp = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'NarucivanjeG' AND COLUMN_NAME = 'RealDatumZaklj') ALTER TABLE NarucivanjeG ADD RealDatumZaklj DateTime NOT NULL DEFAULT 0"
            myCommand_.CommandText = temp
            myCommand_.ExecuteNonQuery()

            temp = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'NarucivanjeG' AND COLUMN_NAME = 'RealDatumStorno') ALTER TABLE NarucivanjeG ADD RealDatumStorno DateTime NOT NULL DEFAULT 0"
            myCommand_.CommandText = temp
            myCommand_.ExecuteNonQuery()


        Catch ex As Exception
            ' The message header is the same in all three methods, so only ex.Message shows which
            ' statement failed.
            XtraMessageBox.Show("GREŠKA PRI AŽURIRANJU BAZE." & vbCrLf & ex.Message, "UPDATE BAZE", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try


    End Sub


End Module
