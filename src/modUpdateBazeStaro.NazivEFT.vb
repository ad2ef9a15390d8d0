' Extends an existing SQL Server schema in place. Each Sub takes a connection, builds one
' SqlCommand with no timeout, and sends DDL that adds missing columns, creates a table and default
' constraints, changes a column's type, or drops obsolete columns. Most steps first check
' INFORMATION_SCHEMA.COLUMNS so they do nothing once applied; the rest depend on the server
' rejecting a duplicate. This lets every Sub be called again safely. Exceptions from each step are
' caught and discarded, so a failed step leaves its part of the schema unchanged. The Subs share
' no state, and the caller must pass a connection that is already open, since none of them opens
' it.
Option Strict Off
Option Explicit On

Imports System.Data.SqlClient
Partial Module modUpdateBazeStaro

    ''' <summary>
    ''' Adds time columns to NarudzbeCook, changes IDRacuna to bigint, and creates
    ''' NarudzbeKolicinaCook with an ID, two numeric(18,3) quantity columns and a datetime. It also
    ''' adds VrijemeKucanja to NarudzbeCook and Narudzbe.
    ''' </summary>
    Sub NarudzbeCook2(Optional ByVal myConnection As SqlConnection = Nothing)
        'RRSF-46
        Dim strSQL As String = ""
        ' If myConnection is left as Nothing, every ExecuteNonQuery throws and every Catch
        ' swallows it, so the call returns having changed nothing and without reporting why.
        Dim command As SqlCommand = New SqlCommand("", myConnection)
        ' Zero removes the command timeout. Adding a NOT NULL column makes the server fill every
        ' existing row, which can take long on a big table and must not be cut off.
        command.CommandTimeout = 0
        ' Both columns share this Try, so if adding VrijemePripreme throws, VrijemeBrisanja is not
        ' attempted in this call. A later call skips the first column if it exists and retries the
        ' second.
        Try
            ' A NOT NULL column can only be added to a table that already has rows if a default
            ' fills them. For datetime, DEFAULT (0) converts to 1900-01-01 00:00:00, so that is
            ' what every existing row receives.
            strSQL = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'NarudzbeCook' AND COLUMN_NAME = 'VrijemePripreme') ALTER TABLE NarudzbeCook ADD VrijemePripreme [datetime] NOT NULL DEFAULT (0)"
            command.CommandText = strSQL
            command.ExecuteNonQuery()

            strSQL = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'NarudzbeCook' AND COLUMN_NAME = 'VrijemeBrisanja') ALTER TABLE NarudzbeCook ADD VrijemeBrisanja [datetime] NOT NULL DEFAULT (0)"
            command.CommandText = strSQL
            command.ExecuteNonQuery()
        Catch ex As Exception
        End Try

        Try
            ' SQL Server will not change a column's type while a default constraint depends on it,
            ' so the constraint is dropped first and recreated with the same name and a default of
            ' 0 after the ALTER COLUMN. The final ADD CONSTRAINT has no IF of its own, so it is
            ' sent even when IDRacuna is absent.
            strSQL = " IF EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'NarudzbeCook' AND COLUMN_NAME = 'IDRacuna') " & _
                     " ALTER TABLE NarudzbeCook DROP CONSTRAINT DF_NarudzbeCook_IDRacuna " & _
                     " IF EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'NarudzbeCook' AND COLUMN_NAME = 'IDRacuna') " & _
                     " ALTER TABLE NarudzbeCook ALTER COLUMN IDRacuna bigint NOT NULL " & _
                     " ALTER TABLE NarudzbeCook WITH NOCHECK ADD CONSTRAINT DF_NarudzbeCook_IDRacuna DEFAULT (0) FOR IDRacuna "
            command.CommandText = strSQL
            command.ExecuteNonQuery()
        Catch ex As Exception
        End Try
        Try
            ' There is no existence check here. Once the table exists, each later call gets an
            ' error from CREATE TABLE that the empty Catch discards, so the table is built only on
            ' the first successful call.
            strSQL = " CREATE TABLE [dbo].[NarudzbeKolicinaCook]( " & _
                     " [ID] [bigint] NOT NULL, " & _
                     " [StaraKolicina] [numeric](18, 3) NOT NULL, " & _
                     " [NovaKolicina] [numeric](18, 3) NOT NULL, " & _
                     " [Vrijeme] [datetime] NOT NULL " & _
                     " ) ON [PRIMARY] "
            command.CommandText = strSQL
            command.ExecuteNonQuery()
        Catch ex As Exception

        End Try
        Try
            ' This Try is separate from CREATE TABLE so it still runs on calls where the table
            ' already exists. The constraint names are fixed, so after the first success a repeat
            ' fails on the duplicate name and is ignored. Rows inserted without Vrijeme get
            ' 1900-01-01.
            strSQL = " ALTER TABLE [dbo].[NarudzbeKolicinaCook] ADD  CONSTRAINT [DF_NarudzbeKolicinaCook_ID]  DEFAULT ((0)) FOR [ID] ; " & _
                     " ALTER TABLE [dbo].[NarudzbeKolicinaCook] ADD  CONSTRAINT [DF_NarudzbeKolicinaCook_StaraKolicina]  DEFAULT ((0)) FOR [StaraKolicina] ; " & _
                     " ALTER TABLE [dbo].[NarudzbeKolicinaCook] ADD  CONSTRAINT [DF_NarudzbeKolicinaCook_NovaKolicina]  DEFAULT ((0)) FOR [NovaKolicina] ; " & _
                     " ALTER TABLE [dbo].[NarudzbeKolicinaCook] ADD  CONSTRAINT [DF_NarudzbeKolicinaCook_Vrijeme]  DEFAULT ((0)) FOR [Vrijeme]"
            command.CommandText = strSQL
            command.ExecuteNonQuery()
        Catch ex As Exception

        End Try
        '-RRSF-46

        'RRSF-122
        Try
            ' VrijemeKucanja goes into NarudzbeCook here and into Narudzbe in the next Try.
            ' Keeping them in separate blocks means a failure on one table does not stop the
            ' other.
            strSQL = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'NarudzbeCook' AND COLUMN_NAME = 'VrijemeKucanja') ALTER TABLE NarudzbeCook ADD VrijemeKucanja [datetime] NOT NULL DEFAULT (0)"
            command.CommandText = strSQL
            command.ExecuteNonQuery()
        Catch ex As Exception
        End Try

        Try
            strSQL = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'Narudzbe' AND COLUMN_NAME = 'VrijemeKucanja') ALTER TABLE Narudzbe ADD VrijemeKucanja [datetime] NOT NULL DEFAULT (0)"
            command.CommandText = strSQL
            command.ExecuteNonQuery()
        Catch ex As Exception
        End Try
        '-RRSF-122
    End Sub

    ''' <summary>
    ''' Adds DatumOtklj and UserOtklj to InventuraG in one Try, so a failure on the first skips the
    ''' second. Existing rows get 1900-01-01 and an empty string.
    ''' </summary>
    Sub OtkljucajInventuru(Optional ByVal myConnection As SqlConnection = Nothing)
        'RRSF-98
        Dim strSQL As String = ""
        Dim command As SqlCommand = New SqlCommand("", myConnection)
        command.CommandTimeout = 0
        Try
            strSQL = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'InventuraG' AND COLUMN_NAME = 'DatumOtklj') ALTER TABLE InventuraG ADD DatumOtklj [datetime] NOT NULL DEFAULT (0)"
            command.CommandText = strSQL
            command.ExecuteNonQuery()

            strSQL = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'InventuraG' AND COLUMN_NAME = 'UserOtklj') ALTER TABLE InventuraG ADD UserOtklj [nvarchar] (255) NOT NULL DEFAULT ('')"
            command.CommandText = strSQL
            command.ExecuteNonQuery()
        Catch ex As Exception
        End Try
        '-RRSF-98
    End Sub

    ''' <summary>
    ''' Adds BrojKalk to Zaliha. Existing rows get an empty string, so code reading it sees ''
    ''' rather than NULL.
    ''' </summary>
    Sub Zaliha_Kalk(Optional ByVal myConnection As SqlConnection = Nothing)
        'RRSF-115
        Dim strSQL As String = ""
        Dim command As SqlCommand = New SqlCommand("", myConnection)
        command.CommandTimeout = 0
        Try
            strSQL = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'Zaliha' AND COLUMN_NAME = 'BrojKalk') ALTER TABLE Zaliha ADD BrojKalk nvarchar (50) NOT NULL DEFAULT ('')"
            command.CommandText = strSQL
            command.ExecuteNonQuery()
        Catch ex As Exception
        End Try
        '-RRSF-115
    End Sub

    ''' <summary>
    ''' Adds NazivEFT to VrstePlacanja, then the same five nvarchar(100) columns to both RacuniP and
    ''' MPRPlacanja. Each column has its own Try, so after a partial failure any subset may exist,
    ''' and a later call adds only the ones still missing.
    ''' </summary>
    Sub NazivEFT(Optional ByVal myConnection As SqlConnection = Nothing)
        'RRSF-91
        Dim strSQL As String = ""
        Dim command As SqlCommand = New SqlCommand("", myConnection)
        command.CommandTimeout = 0
        Try
            ' NazivEFT is limited to 20 characters, unlike the 100-character columns added below.
            strSQL = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'VrstePlacanja' AND COLUMN_NAME = 'NazivEFT') ALTER TABLE VrstePlacanja ADD NazivEFT nvarchar (20) NOT NULL DEFAULT ('')"
            command.CommandText = strSQL
            command.ExecuteNonQuery()
        Catch ex As Exception
        End Try

        ' Because NOT NULL is paired with an empty-string default, existing payment rows read ''
        ' for each of these columns.
        Try
            strSQL = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'RacuniP' AND COLUMN_NAME = 'BrojKartice') ALTER TABLE RacuniP ADD BrojKartice nvarchar (100) NOT NULL DEFAULT ('')"
            command.CommandText = strSQL
            command.ExecuteNonQuery()
        Catch ex As Exception
        End Try
        Try
            strSQL = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'RacuniP' AND COLUMN_NAME = 'BrojPotvrde') ALTER TABLE RacuniP ADD BrojPotvrde nvarchar (100) NOT NULL DEFAULT ('')"
            command.CommandText = strSQL
            command.ExecuteNonQuery()
        Catch ex As Exception
        End Try
        Try
            strSQL = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'RacuniP' AND COLUMN_NAME = 'BrojOdobrenja') ALTER TABLE RacuniP ADD BrojOdobrenja nvarchar (100) NOT NULL DEFAULT ('')"
            command.CommandText = strSQL
            command.ExecuteNonQuery()
        Catch ex As Exception
        End Try
        Try
            strSQL = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'RacuniP' AND COLUMN_NAME = 'BrojRata') ALTER TABLE RacuniP ADD BrojRata nvarchar (100) NOT NULL DEFAULT ('')"
            command.CommandText = strSQL
            command.ExecuteNonQuery()
        Catch ex As Exception
        End Try
        Try
            strSQL = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'RacuniP' AND COLUMN_NAME = 'Odgoda') ALTER TABLE RacuniP ADD Odgoda nvarchar (100) NOT NULL DEFAULT ('')"
            command.CommandText = strSQL
            command.ExecuteNonQuery()
        Catch ex As Exception
        End Try
        ' The MPRPlacanja columns repeat the RacuniP ones in name, type and default. If one set is
        ' changed without the other, the two tables stop matching.
        Try
            strSQL = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'MPRPlacanja' AND COLUMN_NAME = 'BrojKartice') ALTER TABLE MPRPlacanja ADD BrojKartice nvarchar (100) NOT NULL DEFAULT ('')"
            command.CommandText = strSQL
            command.ExecuteNonQuery()
        Catch ex As Exception
        End Try
        Try
            strSQL = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'MPRPlacanja' AND COLUMN_NAME = 'BrojPotvrde') ALTER TABLE MPRPlacanja ADD BrojPotvrde nvarchar (100) NOT NULL DEFAULT ('')"
            command.CommandText = strSQL
            command.ExecuteNonQuery()
        Catch ex As Exception
        End Try
        Try
            strSQL = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'MPRPlacanja' AND COLUMN_NAME = 'BrojOdobrenja') ALTER TABLE MPRPlacanja ADD BrojOdobrenja nvarchar (100) NOT NULL DEFAULT ('')"
            command.CommandText = strSQL
            command.ExecuteNonQuery()
        Catch ex As Exception
        End Try
        Try
            strSQL = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'MPRPlacanja' AND COLUMN_NAME = 'BrojRata') ALTER TABLE MPRPlacanja ADD BrojRata nvarchar (100) NOT NULL DEFAULT ('')"
            command.CommandText = strSQL
            command.ExecuteNonQuery()
        Catch ex As Exception
        End Try
        Try
            strSQL = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'MPRPlacanja' AND COLUMN_NAME = 'Odgoda') ALTER TABLE MPRPlacanja ADD Odgoda nvarchar (100) NOT NULL DEFAULT ('')"
            command.CommandText = strSQL
            command.ExecuteNonQuery()
        Catch ex As Exception
        End Try
        '-RRSF-91
    End Sub

    ''' <summary>
    ''' Adds KonobarZakljucen as a bit to both RacuniG and MPRGlava, each in its own Try. Existing
    ''' rows read 0 (false) in both tables.
    ''' </summary>
    Sub KonobarZaklj(Optional ByVal myConnection As SqlConnection = Nothing)
        'RRSF-139
        Dim strSQL As String = ""
        Dim command As SqlCommand = New SqlCommand("", myConnection)
        command.CommandTimeout = 0
        Try
            strSQL = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'RacuniG' AND COLUMN_NAME = 'KonobarZakljucen') ALTER TABLE RacuniG ADD KonobarZakljucen bit NOT NULL DEFAULT 0"
            command.CommandText = strSQL
            command.ExecuteNonQuery()
        Catch ex As Exception
        End Try

        Try
            strSQL = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'MPRGlava' AND COLUMN_NAME = 'KonobarZakljucen') ALTER TABLE MPRGlava ADD KonobarZakljucen bit NOT NULL DEFAULT 0"
            command.CommandText = strSQL
            command.ExecuteNonQuery()
        Catch ex As Exception
        End Try
        '-RRSF-139
    End Sub

    ''' <summary>
    ''' Adds Drzava to Config as an int. Existing rows get 0.
    ''' </summary>
    Sub Drzava(Optional ByVal myConnection As SqlConnection = Nothing)
        'RRSF-132
        Dim strSQL As String = ""
        Dim command As SqlCommand = New SqlCommand("", myConnection)
        command.CommandTimeout = 0
        Try
            strSQL = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'Config' AND COLUMN_NAME = 'Drzava') ALTER TABLE Config ADD Drzava int NOT NULL DEFAULT (0)"
            command.CommandText = strSQL
            command.ExecuteNonQuery()
        Catch ex As Exception

        End Try
        '-RRSF-132
    End Sub

    'Dodano 06.02.2019.
    Sub Drzave_monete(Optional ByVal myConnection As SqlConnection = Nothing)
        ' Adds Moneta to Drzave and then fills it for the rows with IDs 0 to 4.
        Dim strSQL As String = ""
        Dim command As SqlCommand = New SqlCommand("", myConnection)
        command.CommandTimeout = 0
        Try
            ' The ALTER and the UPDATEs are sent as separate commands. If they were one batch, the
            ' server would compile the UPDATE before the column exists and reject the name Moneta.
            strSQL = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'Drzave' AND COLUMN_NAME = 'Moneta') ALTER TABLE Drzave ADD Moneta nvarchar (10) NOT NULL DEFAULT ('')"
            command.CommandText = strSQL
            command.ExecuteNonQuery()

            ' These UPDATEs are not guarded and run on every call, so any edited Moneta for IDs 0
            ' to 4 is overwritten each time. Rows with other IDs keep ''. A missing ID simply
            ' updates nothing. If the ALTER threw, this step is skipped, because both share one
            ' Try.
            strSQL = "UPDATE Drzave SET Moneta = 'kn' where ID = 0 ;" & _
                "UPDATE Drzave SET Moneta = 'KM' where ID = 1 ;" & _
                "UPDATE Drzave SET Moneta = 'EUR' where ID = 2 ;" & _
                "UPDATE Drzave SET Moneta = 'Din' where ID = 3 ;" & _
                "UPDATE Drzave SET Moneta = 'USD' where ID = 4"
            command.CommandText = strSQL
            command.ExecuteNonQuery()
        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Adds ID to NarudzbeMenu with default 0. Every existing row therefore gets ID 0, so the new
    ''' column does not tell existing rows apart.
    ''' </summary>
    Sub Narudzbe_ID(Optional ByVal myConnection As SqlConnection = Nothing)
        'RRSF-79
        Dim strSQL As String = ""
        Dim command As SqlCommand = New SqlCommand("", myConnection)
        command.CommandTimeout = 0
        Try
            strSQL = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'NarudzbeMenu' AND COLUMN_NAME = 'ID') ALTER TABLE NarudzbeMenu ADD ID bigint NOT NULL DEFAULT 0"
            command.CommandText = strSQL
            command.ExecuteNonQuery()
        Catch ex As Exception

        End Try
        '-RRSF-79
    End Sub

    'Dodano 13.02.2019.
    Sub MT_CjenikLokalno(Optional ByVal myConnection As SqlConnection = Nothing)
        'RRSF-124
        Dim strSQL As String = ""
        ' Adds CjenikLokalno to MT as a bit with default 0, so existing rows read false.
        Dim command As SqlCommand = New SqlCommand("", myConnection)
        command.CommandTimeout = 0
        Try
            strSQL = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'MT' AND COLUMN_NAME = 'CjenikLokalno') ALTER TABLE MT ADD CjenikLokalno bit NOT NULL DEFAULT 0"
            command.CommandText = strSQL
            command.ExecuteNonQuery()
        Catch ex As Exception
        End Try
        '-RRSF-124

    End Sub

    ''' <summary>
    ''' Removes PredefPorukaPLU from Narudzbe and NarudzbeCook, then adds IDVeza with a named
    ''' default to both. All four steps have their own Try.
    ''' </summary>
    Sub NarudzbePredefPLU(Optional ByVal myConnection As SqlConnection = Nothing)
        'RRSF-84
        Dim strSQL As String = ""
        Dim command As SqlCommand = New SqlCommand("", myConnection)
        command.CommandTimeout = 0
        Try
            ' The default constraint's name is not assumed. It is read from
            ' sys.default_constraints into @default_name and dropped through dynamic exec, because
            ' a column cannot be dropped while a default still references it. Every statement
            ' repeats the existence check, so once the column is gone the batch changes nothing.
            strSQL = " IF EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'Narudzbe' AND COLUMN_NAME = 'PredefPorukaPLU') " & _
                     " declare @default_name varchar(256) (select @default_name = [name] from sys.default_constraints " & _
                     " where parent_object_id = object_id('Narudzbe') " & _
                     " and col_name(parent_object_id, parent_column_id) = 'PredefPorukaPLU') " & _
                     " IF  EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'Narudzbe' AND COLUMN_NAME = 'PredefPorukaPLU') " & _
                     " exec('alter table Narudzbe drop constraint ' + @default_name) " & _
                     " IF  EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'Narudzbe' AND COLUMN_NAME = 'PredefPorukaPLU') " & _
                     " ALTER TABLE Narudzbe DROP COLUMN PredefPorukaPLU "
            command.CommandText = strSQL
            command.ExecuteNonQuery()
            '-RRSF-84

            'RRSF-39
        Catch ex As Exception
        End Try

        Try
            ' This is the same lookup, drop and column removal for NarudzbeCook. It sits in its
            ' own Try so a failure on Narudzbe does not prevent it.
            strSQL = " IF EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'NarudzbeCook' AND COLUMN_NAME = 'PredefPorukaPLU') " & _
                     " declare @default_name varchar(256) (select @default_name = [name] from sys.default_constraints " & _
                     " where parent_object_id = object_id('NarudzbeCook') " & _
                     " and col_name(parent_object_id, parent_column_id) = 'PredefPorukaPLU') " & _
                     " IF  EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'NarudzbeCook' AND COLUMN_NAME = 'PredefPorukaPLU') " & _
                     " exec('alter table NarudzbeCook drop constraint ' + @default_name) " & _
                     " IF  EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'NarudzbeCook' AND COLUMN_NAME = 'PredefPorukaPLU') " & _
                     " ALTER TABLE NarudzbeCook DROP COLUMN PredefPorukaPLU "
            command.CommandText = strSQL
            command.ExecuteNonQuery()
        Catch ex As Exception
        End Try

        Try
            ' The default constraint is given an explicit name here, so it could later be dropped
            ' by name without the sys.default_constraints lookup used above.
            strSQL = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'Narudzbe' AND COLUMN_NAME = 'IDVeza') ALTER TABLE Narudzbe ADD IDVeza bigint NOT NULL CONSTRAINT DF_Narudzbe_IDVeza  DEFAULT ((0))"
            command.CommandText = strSQL
            command.ExecuteNonQuery()
        Catch ex As Exception
        End Try
        Try
            ' This mirrors the Narudzbe step above for NarudzbeCook, with its own constraint name
            ' so the two names do not collide.
            strSQL = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'NarudzbeCook' AND COLUMN_NAME = 'IDVeza') ALTER TABLE NarudzbeCook ADD IDVeza bigint NOT NULL CONSTRAINT DF_NarudzbeCook_IDVeza  DEFAULT ((0))"
            command.CommandText = strSQL
            command.ExecuteNonQuery()
        Catch ex As Exception
        End Try
        '-RRSF-39
    End Sub
    ''' <summary>
    ''' Adds PredefPoruka to Artikli as a bit with default 0, so existing articles read false.
    ''' </summary>
    Sub ArtiklKaoPoruka(Optional ByVal myConnection As SqlConnection = Nothing)
        'RRSF-84
        Dim strSQL As String = ""
        Dim command As SqlCommand = New SqlCommand("", myConnection)
        command.CommandTimeout = 0
        Try
            strSQL = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'Artikli' AND COLUMN_NAME = 'PredefPoruka') ALTER TABLE Artikli ADD PredefPoruka bit NOT NULL DEFAULT 0"
            command.CommandText = strSQL
            command.ExecuteNonQuery()
        Catch ex As Exception
        End Try
        '-RRSF-84
    End Sub

    ''' <summary>
    ''' Adds Funk6, Funk7 and Funk8 to Brivovik, each with a named default of 0.
    ''' </summary>
    Sub Funk678(Optional ByVal myConnection As SqlConnection = Nothing)
        'RRSF-101
        Dim strSQL As String = ""
        Dim command As SqlCommand = New SqlCommand("", myConnection)
        command.CommandTimeout = 0
        Try
            ' All three columns share one Try, so a failure on Funk6 stops the other two. Each
            ' later call starts again from Funk6 and adds only the columns still missing.
            strSQL = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'Brivovik' AND COLUMN_NAME = 'Funk6') ALTER TABLE Brivovik ADD Funk6 int NOT NULL CONSTRAINT DF_Brivovik_Funk6  DEFAULT ((0))"
            command.CommandText = strSQL
            command.ExecuteNonQuery()

            strSQL = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'Brivovik' AND COLUMN_NAME = 'Funk7') ALTER TABLE Brivovik ADD Funk7 int NOT NULL CONSTRAINT DF_Brivovik_Funk7  DEFAULT ((0))"
            command.CommandText = strSQL
            command.ExecuteNonQuery()

            strSQL = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'Brivovik' AND COLUMN_NAME = 'Funk8') ALTER TABLE Brivovik ADD Funk8 int NOT NULL CONSTRAINT DF_Brivovik_Funk8  DEFAULT ((0))"
            command.CommandText = strSQL
            command.ExecuteNonQuery()
        Catch ex As Exception
        End Try
        '-RRSF-101
    End Sub

    ''' <summary>
    ''' Adds NoCook to MT as an int with the named default DF_MT_NoCook. Existing rows get 0.
    ''' </summary>
    Sub NoCook(Optional ByVal myConnection As SqlConnection = Nothing)
        'RRSF-65
        Dim strSQL As String = ""
        Dim command As SqlCommand = New SqlCommand("", myConnection)
        command.CommandTimeout = 0
        Try
            strSQL = "IF  NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'MT' AND COLUMN_NAME = 'NoCook') ALTER TABLE MT ADD NoCook int NOT NULL CONSTRAINT DF_MT_NoCook  DEFAULT ((0))"
            command.CommandText = strSQL
            command.ExecuteNonQuery()
        Catch ex As Exception
        End Try
        '-RRSF-65
    End Sub
    ''' <summary>
    ''' Adds VrstaOpcije to GrupeGastroArtikala as an int with an unnamed default of 0. The server
    ''' generates the constraint name.
    ''' </summary>
    Sub GrupeGastroArtikala2(Optional ByVal myConnection As SqlConnection = Nothing)
        'RRSF-88
        Dim strSQL As String = ""
        Dim command As SqlCommand = New SqlCommand("", myConnection)
        command.CommandTimeout = 0
        Try
            strSQL = "IF NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'GrupeGastroArtikala' AND COLUMN_NAME = 'VrstaOpcije') " & _
                     "ALTER TABLE GrupeGastroArtikala ADD VrstaOpcije [int] NOT NULL DEFAULT 0 "
            command.CommandText = strSQL
            command.ExecuteNonQuery()
        Catch ex As Exception
        End Try
        '-RRSF-88
    End Sub

    ''' <summary>
    ''' Adds one column to OrdermanPoruke, guarded by the same existence check as the other Subs.
    ''' </summary>
    Sub OrdermanPoruke(Optional ByVal myConnection As SqlConnection = Nothing)
        'RRSF-145
        Dim strSQL As String = ""
        Dim command As SqlCommand = New SqlCommand("", myConnection)
        command.CommandTimeout = 0

        Try
            ' Unlike the other added columns, Poruka allows NULL and has no default. Existing rows
            ' hold NULL, so code reading it must handle DBNull rather than expect an empty string.
            strSQL = "IF NOT EXISTS (SELECT * FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = 'OrdermanPoruke' AND COLUMN_NAME = 'Poruka') ALTER TABLE OrdermanPoruke ADD Poruka [nvarchar](50) NULL "
            command.CommandText = strSQL
            command.ExecuteNonQuery()
        Catch ex As Exception
        End Try
        '-RRSF-145
    End Sub

End Module
